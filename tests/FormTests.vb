Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FormTests
    <Fact>
    Public Sub StartOpensMainFormWithItsIcon()
        ' Both members used here are non-public on the application object, so reflection reaches
        ' them; calling OnCreateMainForm fills MainForm, which is read back next without running
        ' the application's message loop.
        Dim app As New WindowsApplication1.My.MyApplication()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form As frmmain = app.GetType().GetProperty("MainForm", flags).GetValue(app)
        form.Show()
        Assert.True(form.Visible)
        Assert.Equal("Article Tools", form.Text)
        Assert.NotNull(form.Icon)
        ' The tab captions are compared in order, so reordering or renaming a tab fails this
        ' check.
        Assert.Equal({"Scrapper", "Spinner", "PDF Generator"}, From page As TabPage In form.TabControl1.TabPages Select page.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub SpinPicksOneChoicePerGroup()
        Dim form As New frmmain()
        form.Show()
        form.TabControl1.SelectedTab = form.TabPage2
        ' Two groups of two choices give four possible outputs, and each one is listed below; a
        ' leftover brace or a merged choice matches none of them.
        form.txtbxspinnable.Text = "{Hello|Hi} {world|there}!"
        form.btnspin.PerformClick()
        Assert.Contains(form.txtbxspinned.Text, {"Hello world!", "Hello there!", "Hi world!", "Hi there!"})
        form.Close()
    End Sub
End Class
