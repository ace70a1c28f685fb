' A form that gathers search-result links and produces spun text and PDFs. A click on the scrape
' button starts six background threads, one per search engine. Each thread pages through results
' for the escaped keyword, keeps the links that pass its own filter, adds a label to the list box
' on the UI thread and adds the link to a parallel list. Selecting a list item opens its link in
' the browser control. Spin replaces each innermost {a|b} group with a random choice; the spin box
' and both PDF buttons use it, and the PDF buttons turn the spun HTML into PDFs with iTextSharp.
Imports System.Text.RegularExpressions
Imports WebWagon
Imports System.Threading
Public Class frmmain

    ''' <summary>
    ''' One loader is shared by all six scraping threads. Each page load and the reads of its hrefs
    ''' and source happen inside SyncLock on this object, so a thread never parses another thread's
    ''' page.
    ''' </summary>
    Private WithEvents SourceLoader As New HTMLPage

    Dim keyword As String
    ''' <summary>
    ''' Holds the hrefs, and its index i matches list box item i. Both are added inside the same
    ''' locked section, and Additem waits until the UI thread has added the item, so the two lists
    ''' stay in step.
    ''' </summary>
    Private data = New ArrayList
    ''' <summary>
    ''' Only the last thread started is kept here; each click reassigns it six times.
    ''' </summary>
    Private scrapeThread As Thread

    ''' <summary>
    ''' Used by Additem to re-enter itself on the UI thread through Invoke.
    ''' </summary>
    Public Delegate Sub StringHandle(ByVal value As String)

    ''' <summary>
    ''' Google pages are loaded with start going 1, 2, 3 and so on. The loop ends at the first page
    ''' where no href passes CorrectCheck, or at the first exception.
    ''' </summary>
    Private Sub GetGoogleHrefs()
        Try
            Dim url As String
            Dim keywords As String = keyword
            ' Each page sets this to True before its links are scanned, and any accepted link sets
            ' it back to False, so a page with no matches ends the loop.
            Dim finished = False
            Dim index = 1
            While Not finished
                url = "http://www.google.com/search?q=" & keywords & "&hl=en&num=10" & "&lr=&start=" & Convert.ToString(index)
                SyncLock SourceLoader
                    SourceLoader.LoadSource(url)
                    Dim content() As String = SourceLoader.GetHRefs
                    Dim source As String = SourceLoader.Source
                    finished = True
                    For i = 0 To content.Length - 1
                        If CorrectCheck(content(i)) Then
                            ' The label is the slice of page source from this link's "href=" to the
                            ' first "target" after it. If either is missing, Substring throws
                            ' and the catch silently ends this engine's scan, keeping items already
                            ' added.
                            Dim bufferindex As Integer = source.LastIndexOf("href=", source.IndexOf(content(i)))
                            Dim buffer As String = source.Substring(bufferindex, source.Length - bufferindex)
                            bufferindex = buffer.IndexOf("href=")
                            Dim bufferindex2 As Integer = buffer.IndexOf("target")
                            ' The buffer begins at "href=", so bufferindex is 0 and the label runs
                            ' from index 1 up to just before "target". For example, with buffer
                            ' 'href="x" target=...', bufferindex2 is 9 and Substring(1, 8) gives
                            ' 'ref="x" '.
                            buffer = buffer.Substring(bufferindex + 1, bufferindex2 - bufferindex - 1)
                            Additem("Google: " & buffer)
                            data.Add(content(i))
                            finished = False
                        End If
                    Next
                End SyncLock
                index += 1
            End While
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like the Google scan, but a link is kept only if it contains "h3 class", and the b
    ''' parameter goes up by one per page.
    ''' </summary>
    Private Sub GetYahooHref()
        Try
            Dim url As String
            Dim keywords As String = keyword
            Dim finished = False
            Dim index = 1
            While Not finished
                url = "http://search.yahoo.com/search?p=" & keywords & "&ei=utf-8" & "&fr=crmas&b=" & index
                SyncLock SourceLoader
                    SourceLoader.LoadSource(url)
                    Dim content() As String = SourceLoader.GetHRefs
                    Dim source As String = SourceLoader.Source
                    finished = True
                    For i = 0 To content.Length - 1
                        If CheckContains("h3 class", content(i)) Then
                            Dim bufferindex As Integer = source.LastIndexOf("href=", source.IndexOf(content(i)))
                            Dim buffer As String = source.Substring(bufferindex, source.Length - bufferindex)
                            bufferindex = buffer.IndexOf("href=")
                            Dim bufferindex2 As Integer = buffer.IndexOf("target")
                            buffer = buffer.Substring(bufferindex + 1, bufferindex2 - bufferindex - 1)
                            Additem("Yahoo: " & buffer)
                            data.Add(content(i))
                            finished = False
                        End If
                    Next
                End SyncLock
                index += 1
            End While
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Works like the Google scan, but a link is kept if it contains "c.bing.". The source is
    ''' searched for the href with its first 24 characters removed.
    ''' </summary>
    Private Sub GetBingHref()
        Try
            Dim url As String
            Dim keywords As String = keyword
            Dim finished = False
            Dim index = 0
            While Not finished
                url = "http://www.bing.com/search?q=" & keywords & "&first=" & index & "&FORM=PERE"
                SyncLock SourceLoader
                    SourceLoader.LoadSource(url)
                    Dim content() As String = SourceLoader.GetHRefs
                    Dim source As String = SourceLoader.Source
                    finished = True
                    For i = 0 To content.Length - 1
                        If CorrectCheckBing(content(i)) Then
                            ' An href shorter than 24 characters makes Substring throw, and this
                            ' ends Bing's scan.
                            Dim temporary As String = content(i).Substring(24, content(i).Length - 24)
                            Dim bufferindex As Integer = source.LastIndexOf("href=", source.IndexOf(temporary))
                            Dim buffer As String = source.Substring(bufferindex, source.Length - bufferindex)
                            bufferindex = buffer.IndexOf("href=")
                            Dim bufferindex2 As Integer = buffer.IndexOf("target")
                            buffer = buffer.Substring(bufferindex + 1, bufferindex2 - bufferindex - 1)
                            Additem("Bing: " & buffer)
                            data.Add(content(i))
                            finished = False
                        End If
                    Next
                End SyncLock
                ' The first parameter grows by 25 per page, starting at 0.
                index += 25
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ask links must contain "/url?sa=t&amp;amp". The page parameter starts at 0 and goes up by
    ''' 10.
    ''' </summary>
    Private Sub GetAskHref()
        Try
            Dim url As String
            Dim keywords As String = keyword
            Dim finished = False
            Dim index = 0
            While Not finished
                url = "http://www.ask.com/web?q=" & keywords & "&page=" & Convert.ToString(index)
                SyncLock SourceLoader
                    SourceLoader.LoadSource(url)
                    Dim content() As String = SourceLoader.GetHRefs
                    Dim source As String = SourceLoader.Source
                    finished = True
                    ' This is reset on each page. It skips an href only when it repeats the one
                    ' just before it, so duplicates that are not next to each other are still
                    ' added.
                    Dim lastcontent As String = String.Empty
                    For i = 0 To content.Length - 1
                        If (CheckContains("/url?sa=t&amp", content(i))) Then
                            ' The label is cut before the duplicate test, so an extraction failure
                            ' ends the scan even for a link that would have been skipped.
                            Dim buffer As String = content(i).Substring(21, content(i).Length - 21)
                            Dim bufferindex As Integer = source.LastIndexOf("href=", source.IndexOf(buffer))
                            buffer = source.Substring(bufferindex, source.Length - bufferindex)
                            bufferindex = buffer.IndexOf("href=")
                            Dim bufferindex2 As Integer = buffer.IndexOf("target")
                            buffer = buffer.Substring(bufferindex + 1, bufferindex2 - bufferindex - 1)
                            If lastcontent <> content(i) Then
                                Additem("Ask: " & buffer)
                                data.Add(content(i))
                            End If
                            lastcontent = content(i)
                            finished = False
                        End If
                    Next
                End SyncLock

                index += 10
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' AOL links must contain "&amp;b=". The source is searched with the first 37 characters of the
    ''' href removed, and the page parameter goes up by one.
    ''' </summary>
    Private Sub Getaolhref()
        Try
            Dim url As String
            Dim keywords As String = keyword
            Dim finished = False
            Dim index = 1
            While Not finished
                url = "http://search.aol.com/aol/search?enabled_terms=&s_it=keyword-history-001&s_chnl=searchbox&q=" & keywords & "&page=" & Convert.ToString(index)
                SyncLock SourceLoader
                    SourceLoader.LoadSource(url)
                    Dim content() As String = SourceLoader.GetHRefs
                    Dim source As String = SourceLoader.Source
                    finished = True
                    For i = 0 To content.Length - 1
                        If CheckContains("&b=", content(i)) Then
                            Dim buffer As String = content(i).Substring(37, content(i).Length - 37)
                            Dim bufferindex As Integer = source.LastIndexOf("href=", source.IndexOf(buffer))
                            buffer = source.Substring(bufferindex, source.Length - bufferindex)
                            bufferindex = buffer.IndexOf("href=")
                            Dim bufferindex2 As Integer = buffer.IndexOf("target")
                            buffer = buffer.Substring(bufferindex + 1, bufferindex2 - bufferindex - 1)
                            Additem("AOL: " & buffer)

                            data.Add(content(i))
                            finished = False
                        End If

                    Next
                End SyncLock
                index += 1
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lycos links must contain "/web/" and must not contain "ref:query". Because this uses And
    ''' rather than AndAlso, both tests always run. The qsi parameter goes up by one per page.
    ''' </summary>
    Private Sub GetLycos()
        Try
            Dim url As String
            Dim keywords As String = keyword
            Dim finished = False
            Dim index = 0
            While Not finished
                url = "http://search.lycos.com/?q=" & keywords & "&qsi=" & Convert.ToString(index)
                SyncLock SourceLoader
                    SourceLoader.LoadSource(url)
                    Dim content() As String = SourceLoader.GetHRefs
                    Dim source As String = SourceLoader.Source
                    finished = True
                    For i = 0 To content.Length - 1
                        If CheckContains("/web/", content(i)) And content(i).IndexOf("ref:query") = -1 Then

                            Dim Bufferindex As Integer = source.LastIndexOf("href=", source.IndexOf(content(i)))
                            Dim Buffer As String = source.Substring(Bufferindex, source.Length - Bufferindex)
                            Bufferindex = Buffer.IndexOf("href=")
                            Dim Bufferindex2 As Integer = Buffer.IndexOf("target")
                            Buffer = Buffer.Substring(Bufferindex + 1, Bufferindex2 - Bufferindex - 1)
                            Additem("Lycos: " & Buffer)
                            data.Add(content(i))
                            finished = False
                        End If
                    Next
                End SyncLock
                index += 1
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' From a worker thread, Invoke calls this method again on the UI thread and blocks until the
    ''' item is added. On the UI thread it adds the item directly.
    ''' </summary>
    Private Sub Additem(ByVal value As String)
        If lstresults.InvokeRequired Then
            Dim d As New StringHandle(AddressOf Additem)
            Me.Invoke(d, New Object() {value})
        Else
            lstresults.Items.Add(value)
        End If
    End Sub
    ''' <summary>
    ''' Returns True when value appears anywhere in href. An empty value also gives True, because
    ''' IndexOf then returns 0.
    ''' </summary>
    Private Function CheckContains(ByVal value As String, href As String) As Boolean
        If href.IndexOf(value) >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function CorrectCheck(ByVal value As String) As Boolean
        If value.Length > 27 Then

            Dim temp As String = value.Substring(27, value.Length - 27)
            Dim index As Integer = temp.IndexOf("http://")
            If index <> -1 Then
                temp = temp.Substring(index + 8, temp.Length - index - 8)
                If temp.Length > 2 And temp.IndexOf(".google.") = -1 And temp.IndexOf("video") = -1 Then
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Accepts any href that contains "c.bing.".
    ''' </summary>
    Private Function CorrectCheckBing(ByVal value As String) As Boolean
        Dim index As Integer = value.IndexOf("c.bing.")
        If index <> -1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Randomize reseeds from the timer on each call. Rnd is at least 0 and below 1, so for Min 0
    ''' the result runs from 0 to Max minus 1. For example, with Max 3 and Rnd 0.9, the value is 2.7
    ''' and Int gives 2.
    ''' </summary>
    Public Function GetRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer
        Randomize()
        Return CInt(Int((Max * Rnd()) + Min))
    End Function
    ''' <summary>
    ''' The pattern matches only brace groups with no braces inside, and it runs one pass. For
    ''' "{x|{a|b}}", only "{a|b}" is replaced. Text with no braces comes back unchanged.
    ''' </summary>
    Public Function Spin(ByRef value As String) As String
        Return Regex.Replace(value, "{([^{}]+)}", New MatchEvaluator(AddressOf SpinEvaluator))
    End Function
    Public Function SpinEvaluator(ByVal match As Match) As String

        Dim matchValue As String = match.ToString()

        If matchValue.Contains("{") Then
            ' Split on "|" keeps the braces on the outer choices, so they are removed after
            ' picking. For example, "{red|green|blue}" splits into "{red", "green" and "blue", and
            ' an index of 0 gives "red".
            Dim choices As String() = matchValue.Split("|")
            Dim returntext As String = choices(GetRandom(0, choices.Length)).Replace("{", String.Empty).Replace("}", String.Empty)
            Return returntext
        End If

        Return matchValue
    End Function
    Private Sub btnspin_Click(sender As Object, e As EventArgs) Handles btnspin.Click
        Me.txtbxspinned.Text = Spin(Me.txtbxspinnable.Text)
    End Sub
    Private Sub btnscrap_Click(sender As Object, e As EventArgs) Handles btnscrap.Click
        ' Escaping turns spaces and reserved characters into percent codes before the keyword is
        ' put into each URL. Each scraper copies this field into a local when it starts.
        keyword = Uri.EscapeDataString(Me.txtkeywords.Text)
        ' The threads are background threads, so they do not keep the process alive after the form
        ' closes. A second click starts six more threads without clearing the list box or data,
        ' and those threads add after the existing entries.
        scrapeThread = New Thread(New ThreadStart(AddressOf GetYahooHref))
        scrapeThread.IsBackground = True
        scrapeThread.Start()
        scrapeThread = New Thread(New ThreadStart(AddressOf GetGoogleHrefs))
        scrapeThread.IsBackground = True
        scrapeThread.Start()
        scrapeThread = New Thread(New ThreadStart(AddressOf GetBingHref))
        scrapeThread.IsBackground = True
        scrapeThread.Start()
        scrapeThread = New Thread(New ThreadStart(AddressOf GetAskHref))
        scrapeThread.IsBackground = True
        scrapeThread.Start()
        scrapeThread = New Thread(New ThreadStart(AddressOf Getaolhref))
        scrapeThread.IsBackground = True
        scrapeThread.Start()
        scrapeThread = New Thread(New ThreadStart(AddressOf GetLycos))
        scrapeThread.IsBackground = True
        scrapeThread.Start()

    End Sub

    Private Sub lstresults_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstresults.SelectedIndexChanged
        ' This relies on data and the list box having the same indexes.
        web.Navigate(data(lstresults.SelectedIndex))
    End Sub

    Private Sub frmmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        web.Navigate("about:blank")
    End Sub

    ''' <summary>
    ''' The spun HTML is written to a fixed file in the working directory, which is replaced on each
    ''' preview, and the file is then opened with the system viewer. Any failure is shown in a
    ''' message box.
    ''' </summary>
    Private Sub btnpreviewpdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpreviewpdf.Click
        Try
            If Me.txtpdfspinner.Text <> String.Empty Then
                Dim spunText As String = Spin(txtpdfspinner.Text)
                ' The four numbers are the left, right, top and bottom margins on an A4 page.
                Dim pdfDocument As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 80, 50, 30, 65)
                Using fs As New IO.FileStream("testPDFToHTML1.pdf", IO.FileMode.Create)
                    ' The writer must be bound to the document and stream before Open, or nothing
                    ' is written to the file.
                    iTextSharp.text.pdf.PdfWriter.GetInstance(pdfDocument, fs)
                    Using hs As New System.IO.StringReader(spunText)
                        Dim elements As List(Of iTextSharp.text.IElement) = iTextSharp.text.html.simpleparser.HTMLWorker.ParseToList(hs, Nothing)
                        pdfDocument.Open()
                        ' Each metadata field is spun on its own, so the title, author, keywords
                        ' and subject vary apart from the body.
                        pdfDocument.AddTitle(Spin(txtpdftitle.Text))
                        pdfDocument.AddAuthor(Spin(txtpdfauthor.Text))
                        pdfDocument.AddKeywords(Spin(txtpdfkeywords.Text))
                        pdfDocument.AddSubject(Spin(txtpdfsubject.Text))
                        For Each element As iTextSharp.text.IElement In elements
                            pdfDocument.Add(element)
                        Next
                        ' Close writes out the PDF while the FileStream is still open; the Using
                        ' blocks dispose the stream after that.
                        pdfDocument.Close()
                    End Using
                End Using
                ' On Unix the file is opened through xdg-open; elsewhere, starting the file path
                ' uses the default program for PDFs.
                If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", "testPDFToHTML1.pdf") Else Process.Start("testPDFToHTML1.pdf")
            Else
                MsgBox("No text available")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a number of PDFs, set by the spins box, into a folder the user picks. Each one has
    ''' its own spin of the body and metadata, so two files may come out the same. Cancelling the
    ''' dialog writes nothing.
    ''' </summary>
    Private Sub svpdfs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles svpdfs.Click
        Try
            If Me.txtpdfspinner.Text <> String.Empty Then

                Dim Path As String
                If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Path = Me.FolderBrowserDialog1.SelectedPath & "\" & Me.txtpdfname.Text

                    ' Text that is not a number throws here, and the catch shows the error. A
                    ' count of 0 or less skips the loop.
                    Dim NumberOfFiles As Integer = Integer.Parse(Me.txtnospins.Text)
                    Dim HtmlText As String = Me.txtpdfspinner.Text
                    For a = 1 To NumberOfFiles
                        Dim spunText As String = Spin(HtmlText)
                        Dim pdfDocument As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 80, 50, 30, 65)
                        ' Files are named from the chosen folder, the name box and the loop
                        ' counter. For example, name "doc" and a count of 3 give doc1.pdf,
                        ' doc2.pdf and doc3.pdf, and existing files are overwritten.
                        Using fs As New IO.FileStream(Path & a.ToString & ".pdf", IO.FileMode.Create)
                            iTextSharp.text.pdf.PdfWriter.GetInstance(pdfDocument, fs)
                            Using hs As New System.IO.StringReader(spunText)
                                Dim elements As List(Of iTextSharp.text.IElement) = iTextSharp.text.html.simpleparser.HTMLWorker.ParseToList(hs, Nothing)
                                pdfDocument.Open()
                                pdfDocument.AddTitle(Spin(txtpdftitle.Text))
                                pdfDocument.AddAuthor(Spin(txtpdfauthor.Text))
                                pdfDocument.AddKeywords(Spin(txtpdfkeywords.Text))
                                pdfDocument.AddSubject(Spin(txtpdfsubject.Text))
                                For Each element As iTextSharp.text.IElement In elements
                                    pdfDocument.Add(element)
                                Next

                                pdfDocument.Close()
                            End Using
                        End Using
                    Next

                End If
            Else
                MsgBox("No text available")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
