<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocsList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim NaTexturedButton3_ImageGroup As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton2_ImageGroup As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaCentButton3_ImageGroup As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaCentButton2_ImageGroup As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaCentButton1_ImageGroup As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaCentButton4_ImageGroup As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Me.headPanel = New System.Windows.Forms.Panel()
        Me.lblDoc = New System.Windows.Forms.Label()
        Me.line_top = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FootPanel = New System.Windows.Forms.Panel()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.line_right = New System.Windows.Forms.Label()
        Me.btnRemove = New NaCentButton()
        Me.btnTimeOutRefresh = New NaTexturedButton()
        Me.btnNext = New NaCentButton()
        Me.btnPrev = New NaCentButton()
        Me.btnRefresh = New NaCentButton()
        Me.btnBack = New NaCentButton()
        Me.headPanel.SuspendLayout()
        Me.FootPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'headPanel
        '
        Me.headPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.headPanel.Controls.Add(Me.lblDoc)
        Me.headPanel.Controls.Add(Me.line_top)
        Me.headPanel.Controls.Add(Me.btnRefresh)
        Me.headPanel.Controls.Add(Me.btnBack)
        Me.headPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.headPanel.Location = New System.Drawing.Point(0, 0)
        Me.headPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.headPanel.Name = "headPanel"
        Me.headPanel.Size = New System.Drawing.Size(300, 53)
        Me.headPanel.TabIndex = 0
        '
        'lblDoc
        '
        Me.lblDoc.AutoSize = True
        Me.lblDoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.lblDoc.Location = New System.Drawing.Point(17, 19)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(61, 15)
        Me.lblDoc.TabIndex = 0
        Me.lblDoc.Text = "Loading..."
        Me.lblDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'line_top
        '
        Me.line_top.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.line_top.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.line_top.Location = New System.Drawing.Point(0, 52)
        Me.line_top.Name = "line_top"
        Me.line_top.Size = New System.Drawing.Size(300, 1)
        Me.line_top.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 53)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(300, 585)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'FootPanel
        '
        Me.FootPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.FootPanel.Controls.Add(Me.btnNext)
        Me.FootPanel.Controls.Add(Me.btnPrev)
        Me.FootPanel.Controls.Add(Me.lblPage)
        Me.FootPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FootPanel.Location = New System.Drawing.Point(0, 593)
        Me.FootPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.FootPanel.Name = "FootPanel"
        Me.FootPanel.Size = New System.Drawing.Size(300, 45)
        Me.FootPanel.TabIndex = 2
        Me.FootPanel.Visible = False
        '
        'lblPage
        '
        Me.lblPage.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblPage.Location = New System.Drawing.Point(81, 3)
        Me.lblPage.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(140, 40)
        Me.lblPage.TabIndex = 0
        Me.lblPage.Text = "3 Articles"
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'line_right
        '
        Me.line_right.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.line_right.Dock = System.Windows.Forms.DockStyle.Right
        Me.line_right.Location = New System.Drawing.Point(300, 0)
        Me.line_right.Margin = New System.Windows.Forms.Padding(0)
        Me.line_right.Name = "line_right"
        Me.line_right.Size = New System.Drawing.Size(1, 638)
        Me.line_right.TabIndex = 3
        Me.line_right.Text = "Label1"
        '
        'btnRemove
        '
        NaCentButton4_ImageGroup.DisableImagePath = Nothing
        NaCentButton4_ImageGroup.DownImagePath = Nothing
        NaCentButton4_ImageGroup.HoverImagePath = Nothing
        NaCentButton4_ImageGroup.NormalImagePath = Nothing
        NaCentButton4_ImageGroup.NotifyImagePath = Nothing
        NaCentButton4_ImageGroup.SelectedImagePath = Nothing
        Me.btnRemove.DefaultImageGroup = NaCentButton4_ImageGroup
        Me.btnRemove.Direction = NaCentButton.DirectionType.Center
        Me.btnRemove.IsNotify = False
        Me.btnRemove.IsSelected = False
        Me.btnRemove.Location = New System.Drawing.Point(133, 599)
        Me.btnRemove.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(35, 35)
        Me.btnRemove.TabIndex = 6
        Me.btnRemove.UseVisualStyleBackColor = True
        Me.btnRemove.Visible = False
        '
        'btnTimeOutRefresh
        '
        NaTexturedButton3_ImageGroup.DisableImagePath = Nothing
        NaTexturedButton3_ImageGroup.DownImagePath = Nothing
        NaTexturedButton3_ImageGroup.HoverImagePath = Nothing
        NaTexturedButton3_ImageGroup.NormalImagePath = Nothing
        NaTexturedButton3_ImageGroup.NotifyImagePath = Nothing
        NaTexturedButton3_ImageGroup.SelectedImagePath = Nothing
        Me.btnTimeOutRefresh.DefaultImageGroup = NaTexturedButton3_ImageGroup
        Me.btnTimeOutRefresh.IsNotify = False
        Me.btnTimeOutRefresh.IsSelected = False
        Me.btnTimeOutRefresh.Location = New System.Drawing.Point(106, 367)
        Me.btnTimeOutRefresh.Name = "btnTimeOutRefresh"
        Me.btnTimeOutRefresh.Size = New System.Drawing.Size(88, 39)
        Me.btnTimeOutRefresh.TabIndex = 5
        Me.btnTimeOutRefresh.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        NaCentButton3_ImageGroup.DisableImagePath = Nothing
        NaCentButton3_ImageGroup.DownImagePath = Nothing
        NaCentButton3_ImageGroup.HoverImagePath = Nothing
        NaCentButton3_ImageGroup.NormalImagePath = Nothing
        NaCentButton3_ImageGroup.NotifyImagePath = Nothing
        NaCentButton3_ImageGroup.SelectedImagePath = Nothing
        Me.btnNext.DefaultImageGroup = NaCentButton3_ImageGroup
        Me.btnNext.Direction = NaCentButton.DirectionType.Center
        Me.btnNext.IsNotify = False
        Me.btnNext.IsSelected = False
        Me.btnNext.Location = New System.Drawing.Point(223, 8)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(60, 30)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "NaCentButton3"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        NaCentButton2_ImageGroup.DisableImagePath = Nothing
        NaCentButton2_ImageGroup.DownImagePath = Nothing
        NaCentButton2_ImageGroup.HoverImagePath = Nothing
        NaCentButton2_ImageGroup.NormalImagePath = Nothing
        NaCentButton2_ImageGroup.NotifyImagePath = Nothing
        NaCentButton2_ImageGroup.SelectedImagePath = Nothing
        Me.btnPrev.DefaultImageGroup = NaCentButton2_ImageGroup
        Me.btnPrev.Direction = NaCentButton.DirectionType.Center
        Me.btnPrev.IsNotify = False
        Me.btnPrev.IsSelected = False
        Me.btnPrev.Location = New System.Drawing.Point(18, 8)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(60, 30)
        Me.btnPrev.TabIndex = 1
        Me.btnPrev.Text = "NaCentButton2"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        NaCentButton1_ImageGroup.DisableImagePath = Nothing
        NaCentButton1_ImageGroup.DownImagePath = Nothing
        NaCentButton1_ImageGroup.HoverImagePath = Nothing
        NaCentButton1_ImageGroup.NormalImagePath = Nothing
        NaCentButton1_ImageGroup.NotifyImagePath = Nothing
        NaCentButton1_ImageGroup.SelectedImagePath = Nothing
        Me.btnRefresh.DefaultImageGroup = NaCentButton1_ImageGroup
        Me.btnRefresh.Direction = NaCentButton.DirectionType.Center
        Me.btnRefresh.IsNotify = False
        Me.btnRefresh.IsSelected = False
        Me.btnRefresh.Location = New System.Drawing.Point(248, 9)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(35, 35)
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Text = "NaCentButton1"
        Me.btnRefresh.UseVisualStyleBackColor = True
        Me.btnRefresh.Visible = False
        '
        'btnBack
        '
        NaTexturedButton2_ImageGroup.DisableImagePath = Nothing
        NaTexturedButton2_ImageGroup.DownImagePath = Nothing
        NaTexturedButton2_ImageGroup.HoverImagePath = Nothing
        NaTexturedButton2_ImageGroup.NormalImagePath = Nothing
        NaTexturedButton2_ImageGroup.NotifyImagePath = Nothing
        NaTexturedButton2_ImageGroup.SelectedImagePath = Nothing
        Me.btnBack.DefaultImageGroup = NaTexturedButton2_ImageGroup
        Me.btnBack.Direction = NaCentButton.DirectionType.Center
        Me.btnBack.IsNotify = False
        Me.btnBack.IsSelected = False
        Me.btnBack.Location = New System.Drawing.Point(18, 9)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(120, 35)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "NaCentButton1"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        '
        'DocsList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnTimeOutRefresh)
        Me.Controls.Add(Me.FootPanel)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.headPanel)
        Me.Controls.Add(Me.line_right)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DocsList"
        Me.Size = New System.Drawing.Size(301, 638)
        Me.headPanel.ResumeLayout(False)
        Me.headPanel.PerformLayout()
        Me.FootPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents headPanel As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As NaCentButton
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FootPanel As System.Windows.Forms.Panel
    Friend WithEvents btnNext As NaCentButton
    Friend WithEvents btnPrev As NaCentButton
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents line_right As System.Windows.Forms.Label
    Friend WithEvents line_top As System.Windows.Forms.Label
    Friend WithEvents btnBack As NaCentButton
    Friend WithEvents btnTimeOutRefresh As NaTexturedButton
    Friend WithEvents btnRemove As NaCentButton

End Class
