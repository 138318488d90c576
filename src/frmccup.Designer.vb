<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmccup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmccup))
        Dim ImageGroup1 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim ImageGroup2 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim ImageGroup3 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.BtnUpgrade = New RalveRel.NaTexturedButton
        Me.BtnVideo = New RalveRel.NaTexturedButton
        Me.closebtn = New RalveRel.NaIconButton
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(8, 3)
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
        Me.Label1.Location = New System.Drawing.Point(17, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 24)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Conversation Control"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(24, 149)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(489, 71)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(182, 315)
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
        Me.Label3.Size = New System.Drawing.Size(490, 50)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Allows voice changes and pauses within a single text by inserting speaker tags an" & _
            "d pause tags. "
        '
        'BtnUpgrade
        '
        ImageGroup1.DisableImagePath = Nothing
        ImageGroup1.DownImagePath = Nothing
        ImageGroup1.HoverImagePath = Nothing
        ImageGroup1.NormalImagePath = Nothing
        ImageGroup1.NotifyImagePath = Nothing
        ImageGroup1.SelectedImagePath = Nothing
        Me.BtnUpgrade.DefaultImageGroup = ImageGroup1
        Me.BtnUpgrade.IsNotify = False
        Me.BtnUpgrade.IsSelected = False
        Me.BtnUpgrade.Location = New System.Drawing.Point(277, 335)
        Me.BtnUpgrade.Name = "BtnUpgrade"
        Me.BtnUpgrade.Size = New System.Drawing.Size(118, 37)
        Me.BtnUpgrade.TabIndex = 25
        Me.BtnUpgrade.Text = "NaTexturedButton1"
        Me.BtnUpgrade.UseVisualStyleBackColor = True
        '
        'BtnVideo
        '
        ImageGroup2.DisableImagePath = Nothing
        ImageGroup2.DownImagePath = Nothing
        ImageGroup2.HoverImagePath = Nothing
        ImageGroup2.NormalImagePath = Nothing
        ImageGroup2.NotifyImagePath = Nothing
        ImageGroup2.SelectedImagePath = Nothing
        Me.BtnVideo.DefaultImageGroup = ImageGroup2
        Me.BtnVideo.IsNotify = False
        Me.BtnVideo.IsSelected = False
        Me.BtnVideo.Location = New System.Drawing.Point(407, 335)
        Me.BtnVideo.Name = "BtnVideo"
        Me.BtnVideo.Size = New System.Drawing.Size(118, 37)
        Me.BtnVideo.TabIndex = 26
        Me.BtnVideo.Text = "NaTexturedButton2"
        Me.BtnVideo.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup3.DisableImagePath = Nothing
        ImageGroup3.DownImagePath = Nothing
        ImageGroup3.HoverImagePath = Nothing
        ImageGroup3.NormalImagePath = Nothing
        ImageGroup3.NotifyImagePath = Nothing
        ImageGroup3.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = ImageGroup3
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(500, 7)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 38
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'frmccup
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
        Me.Name = "frmccup"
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
    Friend WithEvents BtnUpgrade As RalveRel.NaTexturedButton
    Friend WithEvents BtnVideo As RalveRel.NaTexturedButton
    Friend WithEvents closebtn As RalveRel.NaIconButton
End Class
