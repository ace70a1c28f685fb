<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rteditor = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstresults = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnscrap = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtkeywords = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnspin = New System.Windows.Forms.Button()
        Me.txtbxspinned = New System.Windows.Forms.RichTextBox()
        Me.txtbxspinnable = New System.Windows.Forms.RichTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtpdfkeywords = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtpdfsubject = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtpdfauthor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtpdftitle = New System.Windows.Forms.TextBox()
        Me.txtpdfname = New System.Windows.Forms.TextBox()
        Me.svpdfs = New System.Windows.Forms.Button()
        Me.txtnospins = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnpreviewpdf = New System.Windows.Forms.Button()
        Me.txtpdfspinner = New System.Windows.Forms.RichTextBox()
        Me.web = New System.Windows.Forms.WebBrowser()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.web)
        Me.SplitContainer1.Size = New System.Drawing.Size(1020, 572)
        Me.SplitContainer1.SplitterDistance = 581
        Me.SplitContainer1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(575, 569)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(567, 543)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Scrapper"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rteditor)
        Me.GroupBox4.Location = New System.Drawing.Point(28, 308)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(451, 227)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Texts Found"
        '
        'rteditor
        '
        Me.rteditor.Location = New System.Drawing.Point(14, 19)
        Me.rteditor.Name = "rteditor"
        Me.rteditor.Size = New System.Drawing.Size(418, 202)
        Me.rteditor.TabIndex = 1
        Me.rteditor.Text = String.Empty
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstresults)
        Me.GroupBox2.Location = New System.Drawing.Point(27, 133)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(452, 157)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Results"
        '
        'lstresults
        '
        Me.lstresults.FormattingEnabled = True
        Me.lstresults.HorizontalScrollbar = True
        Me.lstresults.Location = New System.Drawing.Point(23, 19)
        Me.lstresults.Name = "lstresults"
        Me.lstresults.Size = New System.Drawing.Size(410, 121)
        Me.lstresults.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnscrap)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtkeywords)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(451, 73)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search"
        '
        'btnscrap
        '
        Me.btnscrap.Location = New System.Drawing.Point(357, 30)
        Me.btnscrap.Name = "btnscrap"
        Me.btnscrap.Size = New System.Drawing.Size(75, 23)
        Me.btnscrap.TabIndex = 2
        Me.btnscrap.Text = "SEARCH"
        Me.btnscrap.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Keyword"
        '
        'txtkeywords
        '
        Me.txtkeywords.Location = New System.Drawing.Point(73, 34)
        Me.txtkeywords.Name = "txtkeywords"
        Me.txtkeywords.Size = New System.Drawing.Size(257, 20)
        Me.txtkeywords.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnspin)
        Me.TabPage2.Controls.Add(Me.txtbxspinned)
        Me.TabPage2.Controls.Add(Me.txtbxspinnable)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(567, 543)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Spinner"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnspin
        '
        Me.btnspin.Location = New System.Drawing.Point(236, 189)
        Me.btnspin.Name = "btnspin"
        Me.btnspin.Size = New System.Drawing.Size(75, 23)
        Me.btnspin.TabIndex = 2
        Me.btnspin.Text = "SPIN!"
        Me.btnspin.UseVisualStyleBackColor = True
        '
        'txtbxspinned
        '
        Me.txtbxspinned.Location = New System.Drawing.Point(14, 241)
        Me.txtbxspinned.Name = "txtbxspinned"
        Me.txtbxspinned.Size = New System.Drawing.Size(510, 164)
        Me.txtbxspinned.TabIndex = 1
        Me.txtbxspinned.Text = String.Empty
        '
        'txtbxspinnable
        '
        Me.txtbxspinnable.Location = New System.Drawing.Point(14, 14)
        Me.txtbxspinnable.Name = "txtbxspinnable"
        Me.txtbxspinnable.Size = New System.Drawing.Size(511, 151)
        Me.txtbxspinnable.TabIndex = 0
        Me.txtbxspinnable.Text = String.Empty
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.txtpdfkeywords)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.txtpdfsubject)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.txtpdfauthor)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.txtpdftitle)
        Me.TabPage3.Controls.Add(Me.txtpdfname)
        Me.TabPage3.Controls.Add(Me.svpdfs)
        Me.TabPage3.Controls.Add(Me.txtnospins)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.btnpreviewpdf)
        Me.TabPage3.Controls.Add(Me.txtpdfspinner)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(567, 543)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "PDF Generator"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Spinner"
        '
        'txtpdfkeywords
        '
        Me.txtpdfkeywords.Location = New System.Drawing.Point(350, 69)
        Me.txtpdfkeywords.Name = "txtpdfkeywords"
        Me.txtpdfkeywords.Size = New System.Drawing.Size(209, 20)
        Me.txtpdfkeywords.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(288, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Keywords:"
        '
        'txtpdfsubject
        '
        Me.txtpdfsubject.Location = New System.Drawing.Point(62, 69)
        Me.txtpdfsubject.Name = "txtpdfsubject"
        Me.txtpdfsubject.Size = New System.Drawing.Size(209, 20)
        Me.txtpdfsubject.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Subject:"
        '
        'txtpdfauthor
        '
        Me.txtpdfauthor.Location = New System.Drawing.Point(350, 27)
        Me.txtpdfauthor.Name = "txtpdfauthor"
        Me.txtpdfauthor.Size = New System.Drawing.Size(209, 20)
        Me.txtpdfauthor.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(303, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Author:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Title:"
        '
        'txtpdftitle
        '
        Me.txtpdftitle.Location = New System.Drawing.Point(62, 27)
        Me.txtpdftitle.Name = "txtpdftitle"
        Me.txtpdftitle.Size = New System.Drawing.Size(209, 20)
        Me.txtpdftitle.TabIndex = 6
        '
        'txtpdfname
        '
        Me.txtpdfname.Location = New System.Drawing.Point(400, 505)
        Me.txtpdfname.Name = "txtpdfname"
        Me.txtpdfname.Size = New System.Drawing.Size(100, 20)
        Me.txtpdfname.TabIndex = 5
        '
        'svpdfs
        '
        Me.svpdfs.Location = New System.Drawing.Point(191, 502)
        Me.svpdfs.Name = "svpdfs"
        Me.svpdfs.Size = New System.Drawing.Size(75, 23)
        Me.svpdfs.TabIndex = 4
        Me.svpdfs.Text = "Save PDFs"
        Me.svpdfs.UseVisualStyleBackColor = True
        '
        'txtnospins
        '
        Me.txtnospins.Location = New System.Drawing.Point(272, 505)
        Me.txtnospins.Name = "txtnospins"
        Me.txtnospins.Size = New System.Drawing.Size(35, 20)
        Me.txtnospins.TabIndex = 3
        Me.txtnospins.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(313, 507)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "No of variation"
        '
        'btnpreviewpdf
        '
        Me.btnpreviewpdf.Location = New System.Drawing.Point(62, 502)
        Me.btnpreviewpdf.Name = "btnpreviewpdf"
        Me.btnpreviewpdf.Size = New System.Drawing.Size(75, 23)
        Me.btnpreviewpdf.TabIndex = 1
        Me.btnpreviewpdf.Text = "Preview"
        Me.btnpreviewpdf.UseVisualStyleBackColor = True
        '
        'txtpdfspinner
        '
        Me.txtpdfspinner.Location = New System.Drawing.Point(6, 132)
        Me.txtpdfspinner.Name = "txtpdfspinner"
        Me.txtpdfspinner.Size = New System.Drawing.Size(555, 351)
        Me.txtpdfspinner.TabIndex = 0
        Me.txtpdfspinner.Text = String.Empty
        '
        'web
        '
        Me.web.Dock = System.Windows.Forms.DockStyle.Fill
        Me.web.Location = New System.Drawing.Point(0, 0)
        Me.web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web.Name = "web"
        Me.web.Size = New System.Drawing.Size(435, 572)
        Me.web.TabIndex = 0
        Me.web.Url = New System.Uri("", System.UriKind.Relative)
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1020, 572)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmmain"
        Me.Text = "Article Tools"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rteditor As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstresults As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnscrap As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtkeywords As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnspin As System.Windows.Forms.Button
    Friend WithEvents txtbxspinned As System.Windows.Forms.RichTextBox
    Friend WithEvents txtbxspinnable As System.Windows.Forms.RichTextBox
    Friend WithEvents web As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents svpdfs As System.Windows.Forms.Button
    Friend WithEvents txtnospins As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnpreviewpdf As System.Windows.Forms.Button
    Friend WithEvents txtpdfspinner As System.Windows.Forms.RichTextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtpdfname As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtpdfkeywords As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtpdfsubject As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtpdfauthor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtpdftitle As System.Windows.Forms.TextBox

End Class
