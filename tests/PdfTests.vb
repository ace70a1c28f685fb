Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports iTextSharp.text.pdf
Imports WindowsApplication1
Imports Xunit

Public Class PdfTests
    ' Clicks the button, answering OK to every dialog or message box that the click opens.
    Private Shared Sub ClickAnsweringDialogs(ByVal form As frmmain, ByVal button As Button)
        ' This is the Windows Forms timer, which ticks on the UI thread, so it still fires while a
        ' modal dialog opened by the click runs its own message loop.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open In Application.OpenForms.Cast(Of Form).ToArray()
                                       ' Setting DialogResult on a modal form closes it; the form
                                       ' under test is skipped so it stays open.
                                       If open IsNot form Then open.DialogResult = DialogResult.OK
                                   Next
                               End Sub
        timer.Start()
        button.PerformClick()
        ' Stopping after the click returns keeps the timer from closing forms that later steps
        ' open.
        timer.Stop()
    End Sub

    Private Shared Function PdfForm(ByVal template As String) As frmmain
        Dim form As New frmmain()
        form.Show()
        form.TabControl1.SelectedTab = form.TabPage3
        form.txtpdfspinner.Text = template
        form.txtpdftitle.Text = "{Our|My} garden"
        Return form
    End Function

    Private Shared Sub AssertOneSpin(ByVal file As String)
        Dim reader As New PdfReader(file)
        ' Only the first page's content stream is read, as ASCII, which is where the spun text is
        ' expected to appear.
        Dim text = Encoding.ASCII.GetString(reader.GetPageContent(1))
        Assert.Contains(reader.Info("Title"), {"Our garden", "My garden"})
        ' Xor requires exactly one choice of each group, so a page holding both choices or neither
        ' fails, and the raw text is shown on failure.
        Assert.True((text.Contains("Spring garden") Xor text.Contains("Summer garden")) AndAlso
                    (text.Contains("Plant roses.") Xor text.Contains("Plant tulips.")), text)
        ' A remaining brace would mean some group was left unspun.
        Assert.DoesNotContain("{", text)
        reader.Close()
    End Sub

    <Fact>
    Public Sub PreviewWritesOneSpinAndHandsItToTheViewer()
        ' A viewer that only writes down what it was given.
        Dim bin = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The script records its first argument in a file named opened, so it stands in the place
        ' of a viewer that the preview is expected to start as xdg-open.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & bin & "/opened""" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        ' Prepending the folder makes this script win the PATH lookup over any system xdg-open.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Deleting first, from the working directory, ensures the file checked below was written
        ' by this click.
        File.Delete("testPDFToHTML1.pdf")
        Dim form = PdfForm("<h1>{Spring|Summer} garden</h1><p>Plant {roses|tulips}.</p>")
        ClickAnsweringDialogs(form, form.btnpreviewpdf)
        AssertOneSpin("testPDFToHTML1.pdf")
        ' The viewer runs as a separate process, so this polls up to 50 times at 100 ms, about
        ' five seconds.
        For wait = 1 To 50
            If File.Exists(Path.Combine(bin, "opened")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Trim drops the newline that echo appends.
        Assert.Equal("testPDFToHTML1.pdf", File.ReadAllText(Path.Combine(bin, "opened")).Trim())
        form.Close()
    End Sub

    <Fact>
    Public Sub SavePdfsWritesEachVariationIntoTheChosenFolder()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim form = PdfForm("<h1>{Spring|Summer} garden</h1><p>Plant {roses|tulips}.</p>")
        form.FolderBrowserDialog1.SelectedPath = folder
        form.txtnospins.Text = "3"
        form.txtpdfname.Text = "art"
        ClickAnsweringDialogs(form, form.svpdfs)
        ' Three spins named art give art1.pdf to art3.pdf; sorting makes the comparison
        ' independent of listing order.
        Assert.Equal({"art1.pdf", "art2.pdf", "art3.pdf"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        For Each file In Directory.GetFiles(folder)
            AssertOneSpin(file)
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub EmptyTemplateWritesNoFile()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.Delete("testPDFToHTML1.pdf")
        Dim form = PdfForm(String.Empty)
        form.FolderBrowserDialog1.SelectedPath = folder
        ' With an empty template neither the preview nor the save button should produce a file.
        ClickAnsweringDialogs(form, form.btnpreviewpdf)
        ClickAnsweringDialogs(form, form.svpdfs)
        Assert.False(File.Exists("testPDFToHTML1.pdf"))
        Assert.Empty(Directory.GetFiles(folder))
        form.Close()
    End Sub
End Class
