<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EbookControl
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.listPanel = New System.Windows.Forms.Panel()
        Me.flowBooks = New System.Windows.Forms.FlowLayoutPanel()
        Me.pagePanel = New System.Windows.Forms.Panel()
        Me.btnPrevPage = New System.Windows.Forms.Button()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.btnNextPage = New System.Windows.Forms.Button()
        Me.rightPanel = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.NaT_download = New NaTexturedButton()
        Me.listPanel.SuspendLayout()
        Me.pagePanel.SuspendLayout()
        Me.rightPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'listPanel
        '
        Me.listPanel.Controls.Add(Me.flowBooks)
        Me.listPanel.Controls.Add(Me.pagePanel)
        Me.listPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.listPanel.Name = "listPanel"
        Me.listPanel.Size = New System.Drawing.Size(460, 638)
        '
        'flowBooks
        '
        Me.flowBooks.AutoScroll = True
        Me.flowBooks.BackColor = System.Drawing.Color.White
        Me.flowBooks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowBooks.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flowBooks.Name = "flowBooks"
        Me.flowBooks.WrapContents = False
        '
        'pagePanel
        '
        Me.pagePanel.Controls.Add(Me.btnPrevPage)
        Me.pagePanel.Controls.Add(Me.lblPage)
        Me.pagePanel.Controls.Add(Me.btnNextPage)
        Me.pagePanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pagePanel.Name = "pagePanel"
        Me.pagePanel.Size = New System.Drawing.Size(460, 36)
        '
        'btnPrevPage
        '
        Me.btnPrevPage.Location = New System.Drawing.Point(10, 6)
        Me.btnPrevPage.Name = "btnPrevPage"
        Me.btnPrevPage.Size = New System.Drawing.Size(70, 24)
        Me.btnPrevPage.Text = "<"
        '
        'lblPage
        '
        Me.lblPage.Location = New System.Drawing.Point(90, 6)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(280, 24)
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNextPage
        '
        Me.btnNextPage.Location = New System.Drawing.Point(380, 6)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(70, 24)
        Me.btnNextPage.Text = ">"
        '
        'rightPanel
        '
        Me.rightPanel.Controls.Add(Me.RichTextBox1)
        Me.rightPanel.Controls.Add(Me.NaT_download)
        Me.rightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rightPanel.Name = "rightPanel"
        Me.rightPanel.Size = New System.Drawing.Size(564, 638)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(30, 80)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(500, 540)
        '
        'NaT_download
        '
        Me.NaT_download.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NaT_download.Location = New System.Drawing.Point(30, 20)
        Me.NaT_download.Name = "NaT_download"
        Me.NaT_download.Size = New System.Drawing.Size(35, 35)
        Me.NaT_download.UseVisualStyleBackColor = True
        '
        'EbookControl
        '
        Me.Controls.Add(Me.rightPanel)
        Me.Controls.Add(Me.listPanel)
        Me.Name = "EbookControl"
        Me.Size = New System.Drawing.Size(1024, 638)
        Me.listPanel.ResumeLayout(False)
        Me.pagePanel.ResumeLayout(False)
        Me.rightPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listPanel As System.Windows.Forms.Panel
    Friend WithEvents flowBooks As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pagePanel As System.Windows.Forms.Panel
    Friend WithEvents btnPrevPage As System.Windows.Forms.Button
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents btnNextPage As System.Windows.Forms.Button
    Friend WithEvents rightPanel As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents NaT_download As NaTexturedButton

End Class
