<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFloatingbarSettings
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
        Dim ImageGroup1 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim ImageGroup2 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim ImageGroup3 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFloatingbarSettings))
        Me.picok = New RalveRel.NaIconButton()
        Me.closebtn = New RalveRel.NaIconButton()
        Me.CMBNetVoice = New System.Windows.Forms.ComboBox()
        Me.piccancel = New RalveRel.NaIconButton()
        Me.CMBLang = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.comselect = New System.Windows.Forms.ComboBox()
        Me.CmbReader = New System.Windows.Forms.ComboBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GTrackBar3 = New gTrackBar.gTrackBar()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picok
        '
        Me.picok.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup1.DisableImagePath = Nothing
        ImageGroup1.DownImagePath = Nothing
        ImageGroup1.HoverImagePath = Nothing
        ImageGroup1.NormalImagePath = Nothing
        ImageGroup1.NotifyImagePath = Nothing
        ImageGroup1.SelectedImagePath = Nothing
        Me.picok.DefaultImageGroup = ImageGroup1
        Me.picok.IsNotify = False
        Me.picok.IsSelected = False
        Me.picok.Location = New System.Drawing.Point(423, 308)
        Me.picok.Name = "picok"
        Me.picok.Size = New System.Drawing.Size(125, 50)
        Me.picok.TabIndex = 55
        Me.picok.UseVisualStyleBackColor = True
        '
        'closebtn
        '
        Me.closebtn.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup2.DisableImagePath = Nothing
        ImageGroup2.DownImagePath = Nothing
        ImageGroup2.HoverImagePath = Nothing
        ImageGroup2.NormalImagePath = Nothing
        ImageGroup2.NotifyImagePath = Nothing
        ImageGroup2.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = ImageGroup2
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(518, 12)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 53
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'CMBNetVoice
        '
        Me.CMBNetVoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBNetVoice.FormattingEnabled = True
        Me.CMBNetVoice.Location = New System.Drawing.Point(353, 135)
        Me.CMBNetVoice.Name = "CMBNetVoice"
        Me.CMBNetVoice.Size = New System.Drawing.Size(170, 23)
        Me.CMBNetVoice.TabIndex = 64
        Me.CMBNetVoice.Visible = False
        '
        'piccancel
        '
        Me.piccancel.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup3.DisableImagePath = Nothing
        ImageGroup3.DownImagePath = Nothing
        ImageGroup3.HoverImagePath = Nothing
        ImageGroup3.NormalImagePath = Nothing
        ImageGroup3.NotifyImagePath = Nothing
        ImageGroup3.SelectedImagePath = Nothing
        Me.piccancel.DefaultImageGroup = ImageGroup3
        Me.piccancel.IsNotify = False
        Me.piccancel.IsSelected = False
        Me.piccancel.Location = New System.Drawing.Point(293, 308)
        Me.piccancel.Name = "piccancel"
        Me.piccancel.Size = New System.Drawing.Size(125, 50)
        Me.piccancel.TabIndex = 54
        Me.piccancel.UseVisualStyleBackColor = True
        Me.piccancel.Visible = False
        '
        'CMBLang
        '
        Me.CMBLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBLang.FormattingEnabled = True
        Me.CMBLang.Location = New System.Drawing.Point(354, 106)
        Me.CMBLang.Name = "CMBLang"
        Me.CMBLang.Size = New System.Drawing.Size(170, 23)
        Me.CMBLang.TabIndex = 63
        Me.CMBLang.Visible = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(321, 134)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(18, 1)
        Me.Label39.TabIndex = 62
        '
        'comselect
        '
        Me.comselect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comselect.FormattingEnabled = True
        Me.comselect.Location = New System.Drawing.Point(185, 121)
        Me.comselect.Name = "comselect"
        Me.comselect.Size = New System.Drawing.Size(123, 23)
        Me.comselect.TabIndex = 61
        '
        'CmbReader
        '
        Me.CmbReader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReader.FormattingEnabled = True
        Me.CmbReader.Location = New System.Drawing.Point(353, 121)
        Me.CmbReader.Name = "CmbReader"
        Me.CmbReader.Size = New System.Drawing.Size(170, 23)
        Me.CmbReader.TabIndex = 60
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(18, 206)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(50, 35)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 59
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(18, 116)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(50, 35)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 58
        Me.PictureBox9.TabStop = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.White
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label57.Location = New System.Drawing.Point(505, 219)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(18, 15)
        Me.Label57.TabIndex = 57
        Me.Label57.Text = "0"
        '
        'GTrackBar3
        '
        Me.GTrackBar3.AButColorA = System.Drawing.Color.Transparent
        Me.GTrackBar3.AButColorB = System.Drawing.Color.Transparent
        Me.GTrackBar3.AButColorBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ArrowColorDown = System.Drawing.Color.Transparent
        Me.GTrackBar3.ArrowColorHover = System.Drawing.Color.Transparent
        Me.GTrackBar3.ArrowColorUp = System.Drawing.Color.Transparent
        Me.GTrackBar3.BackColor = System.Drawing.Color.Transparent
        Me.GTrackBar3.BorderColor = System.Drawing.Color.Transparent
        Me.GTrackBar3.BorderShow = False
        Me.GTrackBar3.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GTrackBar3.BrushStyle = gTrackBar.gTrackBar.eBrushStyle.Solid
        Me.GTrackBar3.ChangeLarge = 1
        Me.GTrackBar3.ChangeSmall = 1
        Me.GTrackBar3.ColorDown = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorDownBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorDownHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorHover = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorHoverBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorHoverHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorUp = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorUpBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorUpHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GTrackBar3.FloatValue = True
        Me.GTrackBar3.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GTrackBar3.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.Label = Nothing
        Me.GTrackBar3.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.GTrackBar3.LabelColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.GTrackBar3.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.GTrackBar3.LabelShow = False
        Me.GTrackBar3.Location = New System.Drawing.Point(161, 214)
        Me.GTrackBar3.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.GTrackBar3.MaxValue = 10
        Me.GTrackBar3.MinValue = -10
        Me.GTrackBar3.Name = "GTrackBar3"
        Me.GTrackBar3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.GTrackBar3.ShowFocus = False
        Me.GTrackBar3.Size = New System.Drawing.Size(339, 24)
        Me.GTrackBar3.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar3.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar3.SliderColorHigh = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.GTrackBar3.SliderColorLow = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.GTrackBar3.SliderFocalPt = CType(resources.GetObject("GTrackBar3.SliderFocalPt"), System.Drawing.PointF)
        Me.GTrackBar3.SliderHighlightPt = CType(resources.GetObject("GTrackBar3.SliderHighlightPt"), System.Drawing.PointF)
        Me.GTrackBar3.SliderImage = CType(resources.GetObject("GTrackBar3.SliderImage"), System.Drawing.Bitmap)
        Me.GTrackBar3.SliderShape = gTrackBar.gTrackBar.eShape.Ellipse
        Me.GTrackBar3.SliderSize = New System.Drawing.Size(18, 18)
        Me.GTrackBar3.SliderWidthHigh = 5
        Me.GTrackBar3.SliderWidthLow = 5
        Me.GTrackBar3.TabIndex = 56
        Me.GTrackBar3.TickColor = System.Drawing.Color.DarkGray
        Me.GTrackBar3.TickInterval = 10
        Me.GTrackBar3.TickType = gTrackBar.gTrackBar.eTickType.None
        Me.GTrackBar3.TickWidth = 5
        Me.GTrackBar3.UpDownAutoWidth = True
        Me.GTrackBar3.UpDownShow = True
        Me.GTrackBar3.UpDownWidth = 30
        Me.GTrackBar3.Value = 0
        Me.GTrackBar3.ValueBox = gTrackBar.gTrackBar.eValueBox.None
        Me.GTrackBar3.ValueBoxBackColor = System.Drawing.Color.White
        Me.GTrackBar3.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.GTrackBar3.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.ValueBoxShape = gTrackBar.gTrackBar.eShape.Rectangle
        Me.GTrackBar3.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.White
        Me.Label55.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(86, 214)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 16)
        Me.Label55.TabIndex = 52
        Me.Label55.Text = "Speed:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.White
        Me.Label54.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(86, 124)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 16)
        Me.Label54.TabIndex = 51
        Me.Label54.Text = "Speaker:"
        '
        'frmminiboardsettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(560, 370)
        Me.Controls.Add(Me.picok)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.CMBNetVoice)
        Me.Controls.Add(Me.piccancel)
        Me.Controls.Add(Me.CMBLang)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.comselect)
        Me.Controls.Add(Me.CmbReader)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.GTrackBar3)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label54)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmminiboardsettings"
        Me.Text = "Settings"
        Me.TopMost = True
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picok As RalveRel.NaIconButton
    Friend WithEvents closebtn As RalveRel.NaIconButton
    Friend WithEvents piccancel As RalveRel.NaIconButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents CMBNetVoice As System.Windows.Forms.ComboBox
    Public WithEvents CMBLang As System.Windows.Forms.ComboBox
    Public WithEvents comselect As System.Windows.Forms.ComboBox
    Public WithEvents CmbReader As System.Windows.Forms.ComboBox
    Public WithEvents GTrackBar3 As gTrackBar.gTrackBar
End Class
