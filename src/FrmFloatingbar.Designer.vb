<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFloatingbar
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
        Me.components = New System.ComponentModel.Container()
        Dim ImageGroup1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup2 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup3 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup4 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup5 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup6 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup7 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup8 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup9 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFloatingbar))
        Me.RTBMini = New System.Windows.Forms.RichTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.mainbtn = New RalveRel.NaTexturedButton()
        Me.settingbtn = New RalveRel.NaTexturedButton()
        Me.screenocr = New RalveRel.NaTexturedButton()
        Me.PlayBtn = New RalveRel.NaCentButton()
        Me.mp3btn = New RalveRel.NaTexturedButton()
        Me.StopBtn = New RalveRel.NaTexturedButton()
        Me.DownBtn = New RalveRel.NaTexturedButton()
        Me.closebtn = New RalveRel.NaTexturedButton()
        Me.minbtn = New RalveRel.NaTexturedButton()
        Me.SuspendLayout()
        '
        'RTBMini
        '
        Me.RTBMini.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTBMini.HideSelection = False
        Me.RTBMini.Location = New System.Drawing.Point(6, 116)
        Me.RTBMini.Name = "RTBMini"
        Me.RTBMini.Size = New System.Drawing.Size(347, 185)
        Me.RTBMini.TabIndex = 4
        Me.RTBMini.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Timer2
        '
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1000
        '
        'Timer4
        '
        '
        'mainbtn
        '
        ImageGroup1.DisableImagePath = Nothing
        ImageGroup1.DownImagePath = Nothing
        ImageGroup1.HoverImagePath = Nothing
        ImageGroup1.NormalImagePath = Nothing
        ImageGroup1.NotifyImagePath = Nothing
        ImageGroup1.SelectedImagePath = Nothing
        Me.mainbtn.DefaultImageGroup = ImageGroup1
        Me.mainbtn.IsNotify = False
        Me.mainbtn.IsSelected = False
        Me.mainbtn.Location = New System.Drawing.Point(277, 41)
        Me.mainbtn.Margin = New System.Windows.Forms.Padding(0)
        Me.mainbtn.Name = "mainbtn"
        Me.mainbtn.Size = New System.Drawing.Size(40, 45)
        Me.mainbtn.TabIndex = 2
        Me.mainbtn.Text = "Main"
        Me.mainbtn.UseVisualStyleBackColor = True
        '
        'settingbtn
        '
        ImageGroup2.DisableImagePath = Nothing
        ImageGroup2.DownImagePath = Nothing
        ImageGroup2.HoverImagePath = Nothing
        ImageGroup2.NormalImagePath = Nothing
        ImageGroup2.NotifyImagePath = Nothing
        ImageGroup2.SelectedImagePath = Nothing
        Me.settingbtn.DefaultImageGroup = ImageGroup2
        Me.settingbtn.IsNotify = False
        Me.settingbtn.IsSelected = False
        Me.settingbtn.Location = New System.Drawing.Point(233, 41)
        Me.settingbtn.Margin = New System.Windows.Forms.Padding(0)
        Me.settingbtn.Name = "settingbtn"
        Me.settingbtn.Size = New System.Drawing.Size(40, 45)
        Me.settingbtn.TabIndex = 8
        Me.settingbtn.Text = "Settings"
        Me.settingbtn.UseVisualStyleBackColor = True
        '
        'screenocr
        '
        ImageGroup3.DisableImagePath = Nothing
        ImageGroup3.DownImagePath = Nothing
        ImageGroup3.HoverImagePath = Nothing
        ImageGroup3.NormalImagePath = Nothing
        ImageGroup3.NotifyImagePath = Nothing
        ImageGroup3.SelectedImagePath = Nothing
        Me.screenocr.DefaultImageGroup = ImageGroup3
        Me.screenocr.IsNotify = False
        Me.screenocr.IsSelected = False
        Me.screenocr.Location = New System.Drawing.Point(184, 41)
        Me.screenocr.Margin = New System.Windows.Forms.Padding(0)
        Me.screenocr.Name = "screenocr"
        Me.screenocr.Size = New System.Drawing.Size(45, 45)
        Me.screenocr.TabIndex = 10
        Me.screenocr.Text = "OCR"
        Me.screenocr.UseVisualStyleBackColor = True
        '
        'PlayBtn
        '
        ImageGroup4.DisableImagePath = Nothing
        ImageGroup4.DownImagePath = Nothing
        ImageGroup4.HoverImagePath = Nothing
        ImageGroup4.NormalImagePath = Nothing
        ImageGroup4.NotifyImagePath = Nothing
        ImageGroup4.SelectedImagePath = Nothing
        Me.PlayBtn.DefaultImageGroup = ImageGroup4
        Me.PlayBtn.Direction = 0
        Me.PlayBtn.IsNotify = False
        Me.PlayBtn.IsSelected = False
        Me.PlayBtn.Location = New System.Drawing.Point(12, 28)
        Me.PlayBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.PlayBtn.Name = "PlayBtn"
        Me.PlayBtn.Size = New System.Drawing.Size(70, 70)
        Me.PlayBtn.TabIndex = 9
        Me.PlayBtn.Text = "Play"
        Me.PlayBtn.UseVisualStyleBackColor = True
        '
        'mp3btn
        '
        ImageGroup5.DisableImagePath = Nothing
        ImageGroup5.DownImagePath = Nothing
        ImageGroup5.HoverImagePath = Nothing
        ImageGroup5.NormalImagePath = Nothing
        ImageGroup5.NotifyImagePath = Nothing
        ImageGroup5.SelectedImagePath = Nothing
        Me.mp3btn.DefaultImageGroup = ImageGroup5
        Me.mp3btn.IsNotify = False
        Me.mp3btn.IsSelected = False
        Me.mp3btn.Location = New System.Drawing.Point(135, 41)
        Me.mp3btn.Margin = New System.Windows.Forms.Padding(0)
        Me.mp3btn.Name = "mp3btn"
        Me.mp3btn.Size = New System.Drawing.Size(45, 45)
        Me.mp3btn.TabIndex = 7
        Me.mp3btn.Text = "MP3"
        Me.mp3btn.UseVisualStyleBackColor = True
        '
        'StopBtn
        '
        ImageGroup6.DisableImagePath = Nothing
        ImageGroup6.DownImagePath = Nothing
        ImageGroup6.HoverImagePath = Nothing
        ImageGroup6.NormalImagePath = Nothing
        ImageGroup6.NotifyImagePath = Nothing
        ImageGroup6.SelectedImagePath = Nothing
        Me.StopBtn.DefaultImageGroup = ImageGroup6
        Me.StopBtn.IsNotify = False
        Me.StopBtn.IsSelected = False
        Me.StopBtn.Location = New System.Drawing.Point(87, 41)
        Me.StopBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(45, 45)
        Me.StopBtn.TabIndex = 6
        Me.StopBtn.Text = "Stop"
        Me.StopBtn.UseVisualStyleBackColor = True
        '
        'DownBtn
        '
        ImageGroup7.DisableImagePath = Nothing
        ImageGroup7.DownImagePath = Nothing
        ImageGroup7.HoverImagePath = Nothing
        ImageGroup7.NormalImagePath = Nothing
        ImageGroup7.NotifyImagePath = Nothing
        ImageGroup7.SelectedImagePath = Nothing
        Me.DownBtn.DefaultImageGroup = ImageGroup7
        Me.DownBtn.IsNotify = False
        Me.DownBtn.IsSelected = False
        Me.DownBtn.Location = New System.Drawing.Point(299, 81)
        Me.DownBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.DownBtn.Name = "DownBtn"
        Me.DownBtn.Size = New System.Drawing.Size(61, 27)
        Me.DownBtn.TabIndex = 3
        Me.DownBtn.Text = "NaTexturedButton1"
        Me.DownBtn.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        ImageGroup8.DisableImagePath = Nothing
        ImageGroup8.DownImagePath = Nothing
        ImageGroup8.HoverImagePath = Nothing
        ImageGroup8.NormalImagePath = Nothing
        ImageGroup8.NotifyImagePath = Nothing
        ImageGroup8.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = ImageGroup8
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(323, 0)
        Me.closebtn.Margin = New System.Windows.Forms.Padding(0)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(37, 23)
        Me.closebtn.TabIndex = 1
        Me.closebtn.Text = "NaTexturedButton2"
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'minbtn
        '
        ImageGroup9.DisableImagePath = Nothing
        ImageGroup9.DownImagePath = Nothing
        ImageGroup9.HoverImagePath = Nothing
        ImageGroup9.NormalImagePath = Nothing
        ImageGroup9.NotifyImagePath = Nothing
        ImageGroup9.SelectedImagePath = Nothing
        Me.minbtn.DefaultImageGroup = ImageGroup9
        Me.minbtn.IsNotify = False
        Me.minbtn.IsSelected = False
        Me.minbtn.Location = New System.Drawing.Point(285, 0)
        Me.minbtn.Margin = New System.Windows.Forms.Padding(0)
        Me.minbtn.Name = "minbtn"
        Me.minbtn.Size = New System.Drawing.Size(37, 23)
        Me.minbtn.TabIndex = 0
        Me.minbtn.Text = "NaTexturedButton1"
        Me.minbtn.UseVisualStyleBackColor = True
        '
        'FrmFloatingbar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(360, 310)
        Me.Controls.Add(Me.mainbtn)
        Me.Controls.Add(Me.settingbtn)
        Me.Controls.Add(Me.screenocr)
        Me.Controls.Add(Me.PlayBtn)
        Me.Controls.Add(Me.mp3btn)
        Me.Controls.Add(Me.StopBtn)
        Me.Controls.Add(Me.RTBMini)
        Me.Controls.Add(Me.DownBtn)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.minbtn)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmFloatingbar"
        Me.Text = "FloatingBar"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents minbtn As RalveRel.NaTexturedButton
    Friend WithEvents closebtn As RalveRel.NaTexturedButton
    Friend WithEvents mainbtn As RalveRel.NaTexturedButton
    Friend WithEvents DownBtn As RalveRel.NaTexturedButton
    Friend WithEvents RTBMini As System.Windows.Forms.RichTextBox
    Friend WithEvents StopBtn As RalveRel.NaTexturedButton
    Friend WithEvents mp3btn As RalveRel.NaTexturedButton
    Friend WithEvents settingbtn As RalveRel.NaTexturedButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents PlayBtn As RalveRel.NaCentButton
    Friend WithEvents screenocr As NaTexturedButton
End Class
