<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmp3update
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmp3update))
        Dim NaTexturedButton_ImageGroup1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_ImageGroup2 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_ImageGroup3 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnVideo = New NaTexturedButton()
        Me.BtnUpgrade = New NaTexturedButton()
        Me.closebtn = New NaIconButton()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(7, 3)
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
        Me.Label1.Size = New System.Drawing.Size(75, 24)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "To Mp3"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(37, 174)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(463, 111)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(182, 314)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(302, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Upgrade to the paid version to get the function"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(315, 20)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "This function is only available in paid version"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(19, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(202, 17)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Our paid version allows you to:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(18, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(338, 17)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "1. Convert text into MP3, WAV and OGG audio files. "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(18, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(382, 17)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "2. Convert large text file (up to 4 million letters) to audio file."
        '
        'BtnVideo
        '
        NaTexturedButton_ImageGroup1.DisableImagePath = Nothing
        NaTexturedButton_ImageGroup1.DownImagePath = Nothing
        NaTexturedButton_ImageGroup1.HoverImagePath = Nothing
        NaTexturedButton_ImageGroup1.NormalImagePath = Nothing
        NaTexturedButton_ImageGroup1.NotifyImagePath = Nothing
        NaTexturedButton_ImageGroup1.SelectedImagePath = Nothing
        Me.BtnVideo.DefaultImageGroup = NaTexturedButton_ImageGroup1
        Me.BtnVideo.IsNotify = False
        Me.BtnVideo.IsSelected = False
        Me.BtnVideo.Location = New System.Drawing.Point(410, 339)
        Me.BtnVideo.Name = "BtnVideo"
        Me.BtnVideo.Size = New System.Drawing.Size(118, 37)
        Me.BtnVideo.TabIndex = 29
        Me.BtnVideo.Text = "NaTexturedButton2"
        Me.BtnVideo.UseVisualStyleBackColor = True
        '
        'BtnUpgrade
        '
        NaTexturedButton_ImageGroup2.DisableImagePath = Nothing
        NaTexturedButton_ImageGroup2.DownImagePath = Nothing
        NaTexturedButton_ImageGroup2.HoverImagePath = Nothing
        NaTexturedButton_ImageGroup2.NormalImagePath = Nothing
        NaTexturedButton_ImageGroup2.NotifyImagePath = Nothing
        NaTexturedButton_ImageGroup2.SelectedImagePath = Nothing
        Me.BtnUpgrade.DefaultImageGroup = NaTexturedButton_ImageGroup2
        Me.BtnUpgrade.IsNotify = False
        Me.BtnUpgrade.IsSelected = False
        Me.BtnUpgrade.Location = New System.Drawing.Point(282, 339)
        Me.BtnUpgrade.Name = "BtnUpgrade"
        Me.BtnUpgrade.Size = New System.Drawing.Size(118, 37)
        Me.BtnUpgrade.TabIndex = 28
        Me.BtnUpgrade.Text = "NaTexturedButton1"
        Me.BtnUpgrade.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.Cursor = System.Windows.Forms.Cursors.Hand
        NaTexturedButton_ImageGroup3.DisableImagePath = Nothing
        NaTexturedButton_ImageGroup3.DownImagePath = Nothing
        NaTexturedButton_ImageGroup3.HoverImagePath = Nothing
        NaTexturedButton_ImageGroup3.NormalImagePath = Nothing
        NaTexturedButton_ImageGroup3.NotifyImagePath = Nothing
        NaTexturedButton_ImageGroup3.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = NaTexturedButton_ImageGroup3
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(498, 7)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 39
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'frmmp3update
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(540, 388)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.BtnVideo)
        Me.Controls.Add(Me.BtnUpgrade)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label44)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmmp3update"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label44 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents BtnVideo As NaTexturedButton
    Friend WithEvents BtnUpgrade As NaTexturedButton
    Friend WithEvents closebtn As NaIconButton
End Class
