<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpeup
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpeup))
        Dim NaTexturedButton1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton2 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaIconButton1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnVideo = New NaTexturedButton()
        Me.BtnUpgrade = New NaTexturedButton()
        Me.closebtn = New NaIconButton()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(6, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(522, 44)
        Me.Label44.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(17, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 24)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Pronunciation Editor"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(102, 143)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(330, 104)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(182, 312)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(302, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Upgrade to the paid version to get the function"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(490, 49)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "It can change the pronunciation of words and allows you to add new abbreviations " & _
    "easily."
        '
        'BtnVideo
        '
        NaTexturedButton1.DisableImagePath = Nothing
        NaTexturedButton1.DownImagePath = Nothing
        NaTexturedButton1.HoverImagePath = Nothing
        NaTexturedButton1.NormalImagePath = Nothing
        NaTexturedButton1.NotifyImagePath = Nothing
        NaTexturedButton1.SelectedImagePath = Nothing
        Me.BtnVideo.DefaultImageGroup = NaTexturedButton1
        Me.BtnVideo.IsNotify = False
        Me.BtnVideo.IsSelected = False
        Me.BtnVideo.Location = New System.Drawing.Point(410, 339)
        Me.BtnVideo.Name = "BtnVideo"
        Me.BtnVideo.Size = New System.Drawing.Size(118, 37)
        Me.BtnVideo.TabIndex = 31
        Me.BtnVideo.Text = "NaTexturedButton2"
        Me.BtnVideo.UseVisualStyleBackColor = True
        '
        'BtnUpgrade
        '
        NaTexturedButton2.DisableImagePath = Nothing
        NaTexturedButton2.DownImagePath = Nothing
        NaTexturedButton2.HoverImagePath = Nothing
        NaTexturedButton2.NormalImagePath = Nothing
        NaTexturedButton2.NotifyImagePath = Nothing
        NaTexturedButton2.SelectedImagePath = Nothing
        Me.BtnUpgrade.DefaultImageGroup = NaTexturedButton2
        Me.BtnUpgrade.IsNotify = False
        Me.BtnUpgrade.IsSelected = False
        Me.BtnUpgrade.Location = New System.Drawing.Point(282, 339)
        Me.BtnUpgrade.Name = "BtnUpgrade"
        Me.BtnUpgrade.Size = New System.Drawing.Size(118, 37)
        Me.BtnUpgrade.TabIndex = 30
        Me.BtnUpgrade.Text = "NaTexturedButton1"
        Me.BtnUpgrade.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.Cursor = System.Windows.Forms.Cursors.Hand
        NaIconButton1.DisableImagePath = Nothing
        NaIconButton1.DownImagePath = Nothing
        NaIconButton1.HoverImagePath = Nothing
        NaIconButton1.NormalImagePath = Nothing
        NaIconButton1.NotifyImagePath = Nothing
        NaIconButton1.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = NaIconButton1
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(498, 7)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 40
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'frmpeup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(540, 388)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.BtnVideo)
        Me.Controls.Add(Me.BtnUpgrade)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label44)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmpeup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnVideo As NaTexturedButton
    Friend WithEvents BtnUpgrade As NaTexturedButton
    Friend WithEvents closebtn As NaIconButton
End Class
