Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

Public Class SearchTests
    Private Shared ReadOnly Engines As String() = {"Yahoo", "Google", "Bing", "Ask", "AOL", "Lycos"}

    ''' <summary>
    ''' The shared constructor runs once before this class's first test; the background thread keeps
    ''' the endless server loop from holding the process open.
    ''' </summary>
    Shared Sub New()
        Dim server As New Thread(Sub() Program.Main({"8089"}))
        server.IsBackground = True
        server.Start()
        ' Every WebRequest and WebClient without its own proxy now goes through the local server
        ' on port 8089.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:8089")
        ' The server starts asynchronously, so requests are retried up to 50 times, 100 ms apart,
        ' until one is answered instead of refused.
        For attempt = 1 To 50
            Try
                Call New WebClient().DownloadString("http://www.google.com/search?q=&start=1")
                Exit For
            Catch ex As WebException
                Thread.Sleep(100)
            End Try
        Next
    End Sub

    ' Pumps the form's messages until the list has stopped growing for two seconds, or for a minute at most.
    Private Shared Sub WaitForScans(ByVal form As frmmain)
        ' Starting at -1 makes the first reading count as a change.
        Dim count = -1
        Dim stableSince = DateTime.Now
        Dim deadline = DateTime.Now.AddMinutes(1)
        While DateTime.Now - stableSince < TimeSpan.FromSeconds(2) AndAlso DateTime.Now < deadline
            ' DoEvents processes pending messages on this thread so the form can act while the
            ' test waits.
            Application.DoEvents()
            Thread.Sleep(20)
            If form.lstresults.Items.Count <> count Then
                count = form.lstresults.Items.Count
                stableSince = DateTime.Now
            End If
        End While
    End Sub

    <Fact>
    Public Sub SearchListsEveryMatchOnceForEachEngineWithItsLink()
        Dim form As New frmmain()
        form.Show()
        form.txtkeywords.Text = "garden"
        form.btnscrap.PerformClick()
        WaitForScans(form)
        ' The private data list is read by reflection; its entries line up by index with
        ' lstresults.
        Dim data As ArrayList = GetType(frmmain).GetField("data", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
        Dim docs = {"roses", "tulips", "compost", "herbs", "lawn"}
        ' Six engines times five matching documents gives 30 entries, so a missing or repeated
        ' result changes the count.
        Assert.Equal(Engines.Length * docs.Length, form.lstresults.Items.Count)
        Assert.Equal(form.lstresults.Items.Count, data.Count)
        For Each engine In Engines
            For Each doc In docs
                ' Single throws on zero or several hits, so each engine must list each document
                ' exactly once.
                Dim i = Enumerable.Range(0, data.Count).Single(Function(k) form.lstresults.Items(k).StartsWith(engine & ": ") AndAlso data(k).EndsWith("=http://garden.example/" & doc))
                ' The label is sliced from the result's own link: "href=" up to its "target".
                Assert.Equal(engine & ": ref=""" & data(i) & """ ", form.lstresults.Items(i))
                Assert.Contains(engine.ToLower() & ".com/", data(i))
            Next
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub SearchWithNoMatchListsNothingAndEveryScanEnds()
        Dim form As New frmmain()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' The keyword field is set directly rather than through the text box, with a word no
        ' result is expected to contain.
        GetType(frmmain).GetField("keyword", flags).SetValue(form, "zebra")
        For Each scan In {"GetYahooHref", "GetGoogleHrefs", "GetBingHref", "GetAskHref", "Getaolhref", "GetLycos"}
            ' Each scan runs synchronously through Invoke, so the test only continues once that
            ' scan has returned.
            GetType(frmmain).GetMethod(scan, flags).Invoke(form, Nothing)
        Next
        Assert.Empty(form.lstresults.Items)
        form.Close()
    End Sub
End Class
