Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim NaTexturedButton_Image149 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image150 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image127 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image76 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image122 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image123 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image124 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image125 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image126 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image88 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image89 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image87 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image70 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image71 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image72 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image90 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image73 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image74 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image75 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image121 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image77 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image78 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image120 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image128 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image129 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton_Image130 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Me.plHeader = New System.Windows.Forms.Panel()
        Me.lspeed = New System.Windows.Forms.Label()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.lblLeftSplit = New System.Windows.Forms.Label()
        Me.gtbarSpeed = New gTrackBar.gTrackBar()
        Me.plFoot = New System.Windows.Forms.Panel()
        Me.plMain = New System.Windows.Forms.Panel()
        Me.uploadPanel = New System.Windows.Forms.Panel()
        Me.lblUploadSuccess = New System.Windows.Forms.Label()
        Me.Panelselect = New System.Windows.Forms.Panel()
        Me.PanelVoice = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CMBnetvoice = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CMBlang = New System.Windows.Forms.ComboBox()
        Me.CombLocal = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitDallaRixWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMoreVoicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnfreevoiceselect = New NaTexturedButton()
        Me.btnVoiceSelectOK = New NaTexturedButton()
        Me.btnMaximize = New NaCentButton()
        Me.btnhelp = New NaTexturedButton()
        Me.btnClose = New NaTexturedButton()
        Me.btnMinimize = New NaTexturedButton()
        Me.btnVoiceSelect = New NaIconButton()
        Me.btnSettings = New NaTexturedButton()
        Me.btnPlay = New NaCentButton()
        Me.btnOCR = New NaTexturedButton()
        Me.btnMp3 = New NaTexturedButton()
        Me.btnStop = New NaTexturedButton()
        Me.btnNext = New NaTexturedButton()
        Me.btnPrev = New NaTexturedButton()
        Me.btnSwitch = New NaTexturedButton()
        Me.cloudydocbtn = New NaTexturedButton()
        Me.freebookbtn = New NaTexturedButton()
        Me.docbtn = New NaTexturedButton()
        Me.btnFeedback = New NaTexturedButton()
        Me.btnMiniboard = New NaTexturedButton()
        Me.btnUpgrade = New NaTexturedButton()
        Me.btnLogin = New NaCentButton()
        Me.btnIcon = New NaCentButton()
        Me.btnCloseInUpload = New NaTexturedButton()
        Me.btnOpenInUpload = New NaTexturedButton()
        Me.seebtn = New NaTexturedButton()
        Me.plHeader.SuspendLayout()
        Me.plFoot.SuspendLayout()
        Me.plMain.SuspendLayout()
        Me.uploadPanel.SuspendLayout()
        Me.Panelselect.SuspendLayout()
        Me.PanelVoice.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'plHeader
        '
        Me.plHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.plHeader.Controls.Add(Me.lspeed)
        Me.plHeader.Controls.Add(Me.lblSpeed)
        Me.plHeader.Controls.Add(Me.btnMaximize)
        Me.plHeader.Controls.Add(Me.btnhelp)
        Me.plHeader.Controls.Add(Me.btnClose)
        Me.plHeader.Controls.Add(Me.btnMinimize)
        Me.plHeader.Controls.Add(Me.btnVoiceSelect)
        Me.plHeader.Controls.Add(Me.lblLeftSplit)
        Me.plHeader.Controls.Add(Me.btnSettings)
        Me.plHeader.Controls.Add(Me.btnPlay)
        Me.plHeader.Controls.Add(Me.btnOCR)
        Me.plHeader.Controls.Add(Me.btnMp3)
        Me.plHeader.Controls.Add(Me.btnStop)
        Me.plHeader.Controls.Add(Me.btnNext)
        Me.plHeader.Controls.Add(Me.btnPrev)
        Me.plHeader.Controls.Add(Me.btnSwitch)
        Me.plHeader.Controls.Add(Me.gtbarSpeed)
        Me.plHeader.Location = New System.Drawing.Point(0, 0)
        Me.plHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.plHeader.Name = "plHeader"
        Me.plHeader.Size = New System.Drawing.Size(1024, 80)
        Me.plHeader.TabIndex = 0
        '
        'lspeed
        '
        Me.lspeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lspeed.AutoSize = True
        Me.lspeed.BackColor = System.Drawing.Color.Transparent
        Me.lspeed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lspeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lspeed.Location = New System.Drawing.Point(942, 37)
        Me.lspeed.Name = "lspeed"
        Me.lspeed.Size = New System.Drawing.Size(14, 15)
        Me.lspeed.TabIndex = 47
        Me.lspeed.Text = "0"
        Me.lspeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpeed
        '
        Me.lblSpeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSpeed.Location = New System.Drawing.Point(799, 37)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(43, 15)
        Me.lblSpeed.TabIndex = 12
        Me.lblSpeed.Text = "Speed"
        '
        'lblLeftSplit
        '
        Me.lblLeftSplit.Location = New System.Drawing.Point(300, 0)
        Me.lblLeftSplit.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLeftSplit.Name = "lblLeftSplit"
        Me.lblLeftSplit.Size = New System.Drawing.Size(25, 80)
        Me.lblLeftSplit.TabIndex = 13
        '
        'gtbarSpeed
        '
        Me.gtbarSpeed.AButColorA = System.Drawing.Color.Transparent
        Me.gtbarSpeed.AButColorB = System.Drawing.Color.Transparent
        Me.gtbarSpeed.AButColorBorder = System.Drawing.Color.Transparent
        Me.gtbarSpeed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gtbarSpeed.ArrowColorDown = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ArrowColorHover = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ArrowColorUp = System.Drawing.Color.Transparent
        Me.gtbarSpeed.BackColor = System.Drawing.Color.Transparent
        Me.gtbarSpeed.BorderColor = System.Drawing.Color.Transparent
        Me.gtbarSpeed.BorderShow = False
        Me.gtbarSpeed.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gtbarSpeed.BrushStyle = gTrackBar.gTrackBar.eBrushStyle.Solid_Color
        Me.gtbarSpeed.ChangeLarge = 1
        Me.gtbarSpeed.ChangeSmall = 1
        Me.gtbarSpeed.ColorDown = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorDownBorder = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorDownHiLt = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorHover = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorHoverBorder = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorHoverHiLt = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorUp = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorUpBorder = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ColorUpHiLt = System.Drawing.Color.Transparent
        Me.gtbarSpeed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.gtbarSpeed.FloatValue = False
        Me.gtbarSpeed.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gtbarSpeed.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.gtbarSpeed.Label = Nothing
        Me.gtbarSpeed.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.gtbarSpeed.LabelColor = System.Drawing.Color.MediumBlue
        Me.gtbarSpeed.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gtbarSpeed.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.gtbarSpeed.LabelShow = False
        Me.gtbarSpeed.Location = New System.Drawing.Point(837, 32)
        Me.gtbarSpeed.Margin = New System.Windows.Forms.Padding(0)
        Me.gtbarSpeed.MaxValue = 10
        Me.gtbarSpeed.MinValue = -10
        Me.gtbarSpeed.Name = "gtbarSpeed"
        Me.gtbarSpeed.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.gtbarSpeed.ShowFocus = False
        Me.gtbarSpeed.Size = New System.Drawing.Size(110, 25)
        Me.gtbarSpeed.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.gtbarSpeed.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.gtbarSpeed.SliderColorHigh = System.Drawing.Color.Gray
        Me.gtbarSpeed.SliderColorLow = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.gtbarSpeed.SliderFocalPt = CType(resources.GetObject("gtbarSpeed.SliderFocalPt"), System.Drawing.PointF)
        Me.gtbarSpeed.SliderHighlightPt = CType(resources.GetObject("gtbarSpeed.SliderHighlightPt"), System.Drawing.PointF)
        Me.gtbarSpeed.SliderImage = CType(resources.GetObject("gtbarSpeed.SliderImage"), System.Drawing.Bitmap)
        Me.gtbarSpeed.SliderShape = gTrackBar.gTrackBar.eShape.Circle
        Me.gtbarSpeed.SliderSize = New System.Drawing.Size(18, 18)
        Me.gtbarSpeed.SliderWidthHigh = 7
        Me.gtbarSpeed.SliderWidthLow = 7
        Me.gtbarSpeed.TabIndex = 46
        Me.gtbarSpeed.TickColor = System.Drawing.Color.DarkGray
        Me.gtbarSpeed.TickInterval = 10
        Me.gtbarSpeed.TickType = gTrackBar.gTrackBar.eTickType.None
        Me.gtbarSpeed.TickWidth = 5
        Me.gtbarSpeed.UpDownAutoWidth = True
        Me.gtbarSpeed.UpDownShow = False
        Me.gtbarSpeed.UpDownWidth = 30
        Me.gtbarSpeed.Value = 0
        Me.gtbarSpeed.ValueBox = gTrackBar.gTrackBar.eValueBox.None
        Me.gtbarSpeed.ValueBoxBackColor = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ValueBoxBorder = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gtbarSpeed.ValueBoxFontColor = System.Drawing.Color.Transparent
        Me.gtbarSpeed.ValueBoxShape = gTrackBar.gTrackBar.eShape.Rectangle
        Me.gtbarSpeed.ValueBoxSize = New System.Drawing.Size(1, 1)
        '
        'plFoot
        '
        Me.plFoot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plFoot.BackColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.plFoot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.plFoot.Controls.Add(Me.btnFeedback)
        Me.plFoot.Controls.Add(Me.btnMiniboard)
        Me.plFoot.Controls.Add(Me.btnUpgrade)
        Me.plFoot.Controls.Add(Me.btnLogin)
        Me.plFoot.Controls.Add(Me.btnIcon)
        Me.plFoot.Location = New System.Drawing.Point(0, 718)
        Me.plFoot.Margin = New System.Windows.Forms.Padding(0)
        Me.plFoot.Name = "plFoot"
        Me.plFoot.Size = New System.Drawing.Size(1024, 50)
        Me.plFoot.TabIndex = 1
        '
        'plMain
        '
        Me.plMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plMain.BackColor = System.Drawing.Color.White
        Me.plMain.Controls.Add(Me.uploadPanel)
        Me.plMain.Location = New System.Drawing.Point(0, 80)
        Me.plMain.Margin = New System.Windows.Forms.Padding(0)
        Me.plMain.Name = "plMain"
        Me.plMain.Size = New System.Drawing.Size(1024, 638)
        Me.plMain.TabIndex = 2
        '
        'uploadPanel
        '
        Me.uploadPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uploadPanel.BackColor = System.Drawing.Color.White
        Me.uploadPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.uploadPanel.Controls.Add(Me.lblUploadSuccess)
        Me.uploadPanel.Controls.Add(Me.btnCloseInUpload)
        Me.uploadPanel.Controls.Add(Me.btnOpenInUpload)
        Me.uploadPanel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uploadPanel.Location = New System.Drawing.Point(480, 76)
        Me.uploadPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.uploadPanel.Name = "uploadPanel"
        Me.uploadPanel.Size = New System.Drawing.Size(469, 90)
        Me.uploadPanel.TabIndex = 1
        Me.uploadPanel.Visible = False
        '
        'lblUploadSuccess
        '
        Me.lblUploadSuccess.BackColor = System.Drawing.Color.Transparent
        Me.lblUploadSuccess.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUploadSuccess.ForeColor = System.Drawing.Color.White
        Me.lblUploadSuccess.Location = New System.Drawing.Point(22, 14)
        Me.lblUploadSuccess.Name = "lblUploadSuccess"
        Me.lblUploadSuccess.Size = New System.Drawing.Size(295, 62)
        Me.lblUploadSuccess.TabIndex = 2
        Me.lblUploadSuccess.Text = "The file has been uploaded."
        Me.lblUploadSuccess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panelselect
        '
        Me.Panelselect.BackColor = System.Drawing.Color.White
        Me.Panelselect.Controls.Add(Me.cloudydocbtn)
        Me.Panelselect.Controls.Add(Me.freebookbtn)
        Me.Panelselect.Controls.Add(Me.docbtn)
        Me.Panelselect.Location = New System.Drawing.Point(0, 80)
        Me.Panelselect.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelselect.Name = "Panelselect"
        Me.Panelselect.Size = New System.Drawing.Size(300, 154)
        Me.Panelselect.TabIndex = 3
        Me.Panelselect.Visible = False
        '
        'PanelVoice
        '
        Me.PanelVoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelVoice.BackgroundImage = CType(resources.GetObject("PanelVoice.BackgroundImage"), System.Drawing.Image)
        Me.PanelVoice.Controls.Add(Me.btnfreevoiceselect)
        Me.PanelVoice.Controls.Add(Me.Label6)
        Me.PanelVoice.Controls.Add(Me.Label7)
        Me.PanelVoice.Controls.Add(Me.Label4)
        Me.PanelVoice.Controls.Add(Me.Label2)
        Me.PanelVoice.Controls.Add(Me.btnVoiceSelectOK)
        Me.PanelVoice.Controls.Add(Me.Label5)
        Me.PanelVoice.Controls.Add(Me.CMBnetvoice)
        Me.PanelVoice.Controls.Add(Me.Label10)
        Me.PanelVoice.Controls.Add(Me.CMBlang)
        Me.PanelVoice.Controls.Add(Me.CombLocal)
        Me.PanelVoice.Location = New System.Drawing.Point(211, 73)
        Me.PanelVoice.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelVoice.Name = "PanelVoice"
        Me.PanelVoice.Size = New System.Drawing.Size(659, 302)
        Me.PanelVoice.TabIndex = 4
        Me.PanelVoice.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(347, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 15)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "HD quality Natural Voices:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(102, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 15)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "Free voices are free to use. "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(317, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 250)
        Me.Label4.TabIndex = 85
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(38, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Free Voices:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(347, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Voices:"
        '
        'CMBnetvoice
        '
        Me.CMBnetvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBnetvoice.DropDownWidth = 180
        Me.CMBnetvoice.FormattingEnabled = True
        Me.CMBnetvoice.Location = New System.Drawing.Point(426, 141)
        Me.CMBnetvoice.Name = "CMBnetvoice"
        Me.CMBnetvoice.Size = New System.Drawing.Size(189, 23)
        Me.CMBnetvoice.TabIndex = 69
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(347, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 15)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Languages:"
        '
        'CMBlang
        '
        Me.CMBlang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBlang.DropDownWidth = 180
        Me.CMBlang.FormattingEnabled = True
        Me.CMBlang.Location = New System.Drawing.Point(426, 80)
        Me.CMBlang.Name = "CMBlang"
        Me.CMBlang.Size = New System.Drawing.Size(189, 23)
        Me.CMBlang.TabIndex = 68
        '
        'CombLocal
        '
        Me.CombLocal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombLocal.DropDownWidth = 200
        Me.CombLocal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CombLocal.FormattingEnabled = True
        Me.CombLocal.Location = New System.Drawing.Point(45, 81)
        Me.CombLocal.Name = "CombLocal"
        Me.CombLocal.Size = New System.Drawing.Size(215, 23)
        Me.CombLocal.TabIndex = 74
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpFileToolStripMenuItem, Me.ToolStripMenuItem8, Me.VisitDallaRixWebsiteToolStripMenuItem, Me.AddMoreVoicesToolStripMenuItem, Me.ToolStripSeparator1, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator3, Me.AboutUsToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(241, 148)
        '
        'HelpFileToolStripMenuItem
        '
        Me.HelpFileToolStripMenuItem.Name = "HelpFileToolStripMenuItem"
        Me.HelpFileToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.HelpFileToolStripMenuItem.Text = "Help File"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem8.Text = "FAQ"
        '
        'VisitDallaRixWebsiteToolStripMenuItem
        '
        Me.VisitDallaRixWebsiteToolStripMenuItem.Name = "VisitDallaRixWebsiteToolStripMenuItem"
        Me.VisitDallaRixWebsiteToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.VisitDallaRixWebsiteToolStripMenuItem.Text = "Visit DallaRix Website"
        '
        'AddMoreVoicesToolStripMenuItem
        '
        Me.AddMoreVoicesToolStripMenuItem.Name = "AddMoreVoicesToolStripMenuItem"
        Me.AddMoreVoicesToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AddMoreVoicesToolStripMenuItem.Text = "Add More Voices"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(237, 6)
        '
        'AboutUsToolStripMenuItem
        '
        Me.AboutUsToolStripMenuItem.Name = "AboutUsToolStripMenuItem"
        Me.AboutUsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AboutUsToolStripMenuItem.Text = "About Us"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.seebtn)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 768)
        Me.Panel1.TabIndex = 5
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem6, Me.ToolStripMenuItem5, Me.ToolStripSeparator4, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripSeparator5, Me.ToolStripMenuItem11})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(241, 170)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem7.Text = "New"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem6.Text = "Open"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem5.Text = "Paste as a new document"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(237, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem2.Text = "Help File"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem3.Text = "FAQ"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem4.Text = "Visit DallaRix Website"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(237, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem11.Text = "About Us"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'btnfreevoiceselect
        '
        NaTexturedButton_Image149.DisableImagePath = Nothing
        NaTexturedButton_Image149.DownImagePath = Nothing
        NaTexturedButton_Image149.HoverImagePath = Nothing
        NaTexturedButton_Image149.NormalImagePath = Nothing
        NaTexturedButton_Image149.NotifyImagePath = Nothing
        NaTexturedButton_Image149.SelectedImagePath = Nothing
        Me.btnfreevoiceselect.DefaultImageGroup = NaTexturedButton_Image149
        Me.btnfreevoiceselect.IsNotify = False
        Me.btnfreevoiceselect.IsSelected = False
        Me.btnfreevoiceselect.Location = New System.Drawing.Point(95, 215)
        Me.btnfreevoiceselect.Name = "btnfreevoiceselect"
        Me.btnfreevoiceselect.Size = New System.Drawing.Size(171, 50)
        Me.btnfreevoiceselect.TabIndex = 88
        Me.btnfreevoiceselect.Text = "NaTexturedButton1"
        Me.btnfreevoiceselect.UseVisualStyleBackColor = True
        '
        'btnVoiceSelectOK
        '
        NaTexturedButton_Image150.DisableImagePath = Nothing
        NaTexturedButton_Image150.DownImagePath = Nothing
        NaTexturedButton_Image150.HoverImagePath = Nothing
        NaTexturedButton_Image150.NormalImagePath = Nothing
        NaTexturedButton_Image150.NotifyImagePath = Nothing
        NaTexturedButton_Image150.SelectedImagePath = Nothing
        Me.btnVoiceSelectOK.DefaultImageGroup = NaTexturedButton_Image150
        Me.btnVoiceSelectOK.IsNotify = False
        Me.btnVoiceSelectOK.IsSelected = False
        Me.btnVoiceSelectOK.Location = New System.Drawing.Point(395, 215)
        Me.btnVoiceSelectOK.Name = "btnVoiceSelectOK"
        Me.btnVoiceSelectOK.Size = New System.Drawing.Size(220, 50)
        Me.btnVoiceSelectOK.TabIndex = 83
        Me.btnVoiceSelectOK.Text = "NaTexturedButton1"
        Me.btnVoiceSelectOK.UseVisualStyleBackColor = True
        '
        'btnMaximize
        '
        Me.btnMaximize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        NaTexturedButton_Image127.DisableImagePath = Nothing
        NaTexturedButton_Image127.DownImagePath = Nothing
        NaTexturedButton_Image127.HoverImagePath = Nothing
        NaTexturedButton_Image127.NormalImagePath = Nothing
        NaTexturedButton_Image127.NotifyImagePath = Nothing
        NaTexturedButton_Image127.SelectedImagePath = Nothing
        Me.btnMaximize.DefaultImageGroup = NaTexturedButton_Image127
        Me.btnMaximize.Direction = 0
        Me.btnMaximize.IsNotify = False
        Me.btnMaximize.IsSelected = False
        Me.btnMaximize.Location = New System.Drawing.Point(950, 0)
        Me.btnMaximize.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMaximize.Name = "btnMaximize"
        Me.btnMaximize.Size = New System.Drawing.Size(37, 23)
        Me.btnMaximize.TabIndex = 49
        Me.btnMaximize.Text = "max"
        Me.btnMaximize.UseVisualStyleBackColor = True
        '
        'btnhelp
        '
        Me.btnhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        NaTexturedButton_Image76.DisableImagePath = Nothing
        NaTexturedButton_Image76.DownImagePath = Nothing
        NaTexturedButton_Image76.HoverImagePath = Nothing
        NaTexturedButton_Image76.NormalImagePath = Nothing
        NaTexturedButton_Image76.NotifyImagePath = Nothing
        NaTexturedButton_Image76.SelectedImagePath = Nothing
        Me.btnhelp.DefaultImageGroup = NaTexturedButton_Image76
        Me.btnhelp.IsNotify = False
        Me.btnhelp.IsSelected = False
        Me.btnhelp.Location = New System.Drawing.Point(876, 0)
        Me.btnhelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(37, 23)
        Me.btnhelp.TabIndex = 48
        Me.btnhelp.Text = "NaTexturedButton1"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        NaTexturedButton_Image122.DisableImagePath = Nothing
        NaTexturedButton_Image122.DownImagePath = Nothing
        NaTexturedButton_Image122.HoverImagePath = Nothing
        NaTexturedButton_Image122.NormalImagePath = Nothing
        NaTexturedButton_Image122.NotifyImagePath = Nothing
        NaTexturedButton_Image122.SelectedImagePath = Nothing
        Me.btnClose.DefaultImageGroup = NaTexturedButton_Image122
        Me.btnClose.IsNotify = False
        Me.btnClose.IsSelected = False
        Me.btnClose.Location = New System.Drawing.Point(987, 0)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(37, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnMinimize
        '
        Me.btnMinimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        NaTexturedButton_Image123.DisableImagePath = Nothing
        NaTexturedButton_Image123.DownImagePath = Nothing
        NaTexturedButton_Image123.HoverImagePath = Nothing
        NaTexturedButton_Image123.NormalImagePath = Nothing
        NaTexturedButton_Image123.NotifyImagePath = Nothing
        NaTexturedButton_Image123.SelectedImagePath = Nothing
        Me.btnMinimize.DefaultImageGroup = NaTexturedButton_Image123
        Me.btnMinimize.IsNotify = False
        Me.btnMinimize.IsSelected = False
        Me.btnMinimize.Location = New System.Drawing.Point(913, 0)
        Me.btnMinimize.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMinimize.Name = "btnMinimize"
        Me.btnMinimize.Size = New System.Drawing.Size(37, 23)
        Me.btnMinimize.TabIndex = 8
        Me.btnMinimize.Text = "min"
        Me.btnMinimize.UseVisualStyleBackColor = True
        '
        'btnVoiceSelect
        '
        Me.btnVoiceSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        NaTexturedButton_Image124.DisableImagePath = Nothing
        NaTexturedButton_Image124.DownImagePath = Nothing
        NaTexturedButton_Image124.HoverImagePath = Nothing
        NaTexturedButton_Image124.NormalImagePath = Nothing
        NaTexturedButton_Image124.NotifyImagePath = Nothing
        NaTexturedButton_Image124.SelectedImagePath = Nothing
        Me.btnVoiceSelect.DefaultImageGroup = NaTexturedButton_Image124
        Me.btnVoiceSelect.ForeColor = System.Drawing.Color.White
        Me.btnVoiceSelect.IsNotify = False
        Me.btnVoiceSelect.IsSelected = False
        Me.btnVoiceSelect.Location = New System.Drawing.Point(649, 15)
        Me.btnVoiceSelect.Margin = New System.Windows.Forms.Padding(0)
        Me.btnVoiceSelect.Name = "btnVoiceSelect"
        Me.btnVoiceSelect.Size = New System.Drawing.Size(140, 50)
        Me.btnVoiceSelect.TabIndex = 14
        Me.btnVoiceSelect.Text = "btnVoiceSelect"
        Me.ToolTip1.SetToolTip(Me.btnVoiceSelect, "Change the voices")
        Me.btnVoiceSelect.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        NaTexturedButton_Image125.DisableImagePath = Nothing
        NaTexturedButton_Image125.DownImagePath = Nothing
        NaTexturedButton_Image125.HoverImagePath = Nothing
        NaTexturedButton_Image125.NormalImagePath = Nothing
        NaTexturedButton_Image125.NotifyImagePath = Nothing
        NaTexturedButton_Image125.SelectedImagePath = Nothing
        Me.btnSettings.DefaultImageGroup = NaTexturedButton_Image125
        Me.btnSettings.IsNotify = False
        Me.btnSettings.IsSelected = False
        Me.btnSettings.Location = New System.Drawing.Point(970, 25)
        Me.btnSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(40, 40)
        Me.btnSettings.TabIndex = 7
        Me.btnSettings.Text = "btnSettings"
        Me.ToolTip1.SetToolTip(Me.btnSettings, "Settings")
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnPlay
        '
        NaTexturedButton_Image126.DisableImagePath = Nothing
        NaTexturedButton_Image126.DownImagePath = Nothing
        NaTexturedButton_Image126.HoverImagePath = Nothing
        NaTexturedButton_Image126.NormalImagePath = Nothing
        NaTexturedButton_Image126.NotifyImagePath = Nothing
        NaTexturedButton_Image126.SelectedImagePath = Nothing
        Me.btnPlay.DefaultImageGroup = NaTexturedButton_Image126
        Me.btnPlay.Direction = 0
        Me.btnPlay.IsNotify = False
        Me.btnPlay.IsSelected = False
        Me.btnPlay.Location = New System.Drawing.Point(376, 15)
        Me.btnPlay.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(50, 50)
        Me.btnPlay.TabIndex = 6
        Me.btnPlay.Text = "btnPlay"
        Me.ToolTip1.SetToolTip(Me.btnPlay, "Play")
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'btnOCR
        '
        NaTexturedButton_Image88.DisableImagePath = Nothing
        NaTexturedButton_Image88.DownImagePath = Nothing
        NaTexturedButton_Image88.HoverImagePath = Nothing
        NaTexturedButton_Image88.NormalImagePath = Nothing
        NaTexturedButton_Image88.NotifyImagePath = Nothing
        NaTexturedButton_Image88.SelectedImagePath = Nothing
        Me.btnOCR.DefaultImageGroup = NaTexturedButton_Image88
        Me.btnOCR.IsNotify = False
        Me.btnOCR.IsSelected = False
        Me.btnOCR.Location = New System.Drawing.Point(585, 15)
        Me.btnOCR.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOCR.Name = "btnOCR"
        Me.btnOCR.Size = New System.Drawing.Size(46, 50)
        Me.btnOCR.TabIndex = 5
        Me.btnOCR.Text = "btnOCR"
        Me.ToolTip1.SetToolTip(Me.btnOCR, "OCR")
        Me.btnOCR.UseVisualStyleBackColor = True
        '
        'btnMp3
        '
        NaTexturedButton_Image89.DisableImagePath = Nothing
        NaTexturedButton_Image89.DownImagePath = Nothing
        NaTexturedButton_Image89.HoverImagePath = Nothing
        NaTexturedButton_Image89.NormalImagePath = Nothing
        NaTexturedButton_Image89.NotifyImagePath = Nothing
        NaTexturedButton_Image89.SelectedImagePath = Nothing
        Me.btnMp3.DefaultImageGroup = NaTexturedButton_Image89
        Me.btnMp3.IsNotify = False
        Me.btnMp3.IsSelected = False
        Me.btnMp3.Location = New System.Drawing.Point(534, 15)
        Me.btnMp3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMp3.Name = "btnMp3"
        Me.btnMp3.Size = New System.Drawing.Size(46, 50)
        Me.btnMp3.TabIndex = 4
        Me.btnMp3.Text = "btnMp3"
        Me.ToolTip1.SetToolTip(Me.btnMp3, "To MP3")
        Me.btnMp3.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        NaTexturedButton_Image87.DisableImagePath = Nothing
        NaTexturedButton_Image87.DownImagePath = Nothing
        NaTexturedButton_Image87.HoverImagePath = Nothing
        NaTexturedButton_Image87.NormalImagePath = Nothing
        NaTexturedButton_Image87.NotifyImagePath = Nothing
        NaTexturedButton_Image87.SelectedImagePath = Nothing
        Me.btnStop.DefaultImageGroup = NaTexturedButton_Image87
        Me.btnStop.IsNotify = False
        Me.btnStop.IsSelected = False
        Me.btnStop.Location = New System.Drawing.Point(478, 15)
        Me.btnStop.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(50, 50)
        Me.btnStop.TabIndex = 3
        Me.btnStop.Text = "btnStop"
        Me.ToolTip1.SetToolTip(Me.btnStop, "Stop")
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        NaTexturedButton_Image70.DisableImagePath = Nothing
        NaTexturedButton_Image70.DownImagePath = Nothing
        NaTexturedButton_Image70.HoverImagePath = Nothing
        NaTexturedButton_Image70.NormalImagePath = Nothing
        NaTexturedButton_Image70.NotifyImagePath = Nothing
        NaTexturedButton_Image70.SelectedImagePath = Nothing
        Me.btnNext.DefaultImageGroup = NaTexturedButton_Image70
        Me.btnNext.IsNotify = False
        Me.btnNext.IsSelected = False
        Me.btnNext.Location = New System.Drawing.Point(427, 15)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(50, 50)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "btnNext"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Next Sentence")
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        NaTexturedButton_Image71.DisableImagePath = Nothing
        NaTexturedButton_Image71.DownImagePath = Nothing
        NaTexturedButton_Image71.HoverImagePath = Nothing
        NaTexturedButton_Image71.NormalImagePath = Nothing
        NaTexturedButton_Image71.NotifyImagePath = Nothing
        NaTexturedButton_Image71.SelectedImagePath = Nothing
        Me.btnPrev.DefaultImageGroup = NaTexturedButton_Image71
        Me.btnPrev.IsNotify = False
        Me.btnPrev.IsSelected = False
        Me.btnPrev.Location = New System.Drawing.Point(325, 15)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(50, 50)
        Me.btnPrev.TabIndex = 1
        Me.btnPrev.Text = "btnPrev"
        Me.ToolTip1.SetToolTip(Me.btnPrev, "Preview Sentence")
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnSwitch
        '
        NaTexturedButton_Image72.DisableImagePath = Nothing
        NaTexturedButton_Image72.DownImagePath = Nothing
        NaTexturedButton_Image72.HoverImagePath = Nothing
        NaTexturedButton_Image72.NormalImagePath = Nothing
        NaTexturedButton_Image72.NotifyImagePath = Nothing
        NaTexturedButton_Image72.SelectedImagePath = Nothing
        Me.btnSwitch.DefaultImageGroup = NaTexturedButton_Image72
        Me.btnSwitch.IsNotify = False
        Me.btnSwitch.IsSelected = False
        Me.btnSwitch.Location = New System.Drawing.Point(0, 0)
        Me.btnSwitch.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSwitch.Name = "btnSwitch"
        Me.btnSwitch.Size = New System.Drawing.Size(300, 80)
        Me.btnSwitch.TabIndex = 0
        Me.btnSwitch.Text = "btnSwitch"
        Me.btnSwitch.UseVisualStyleBackColor = True
        '
        'cloudydocbtn
        '
        NaTexturedButton_Image90.DisableImagePath = Nothing
        NaTexturedButton_Image90.DownImagePath = Nothing
        NaTexturedButton_Image90.HoverImagePath = Nothing
        NaTexturedButton_Image90.NormalImagePath = Nothing
        NaTexturedButton_Image90.NotifyImagePath = Nothing
        NaTexturedButton_Image90.SelectedImagePath = Nothing
        Me.cloudydocbtn.DefaultImageGroup = NaTexturedButton_Image90
        Me.cloudydocbtn.IsNotify = False
        Me.cloudydocbtn.IsSelected = False
        Me.cloudydocbtn.Location = New System.Drawing.Point(2, 102)
        Me.cloudydocbtn.Margin = New System.Windows.Forms.Padding(0)
        Me.cloudydocbtn.Name = "cloudydocbtn"
        Me.cloudydocbtn.Size = New System.Drawing.Size(296, 50)
        Me.cloudydocbtn.TabIndex = 2
        Me.cloudydocbtn.Text = "NaTexturedButton1"
        Me.cloudydocbtn.UseVisualStyleBackColor = True
        '
        'freebookbtn
        '
        NaTexturedButton_Image73.DisableImagePath = Nothing
        NaTexturedButton_Image73.DownImagePath = Nothing
        NaTexturedButton_Image73.HoverImagePath = Nothing
        NaTexturedButton_Image73.NormalImagePath = Nothing
        NaTexturedButton_Image73.NotifyImagePath = Nothing
        NaTexturedButton_Image73.SelectedImagePath = Nothing
        Me.freebookbtn.DefaultImageGroup = NaTexturedButton_Image73
        Me.freebookbtn.IsNotify = False
        Me.freebookbtn.IsSelected = False
        Me.freebookbtn.Location = New System.Drawing.Point(2, 52)
        Me.freebookbtn.Margin = New System.Windows.Forms.Padding(0)
        Me.freebookbtn.Name = "freebookbtn"
        Me.freebookbtn.Size = New System.Drawing.Size(296, 50)
        Me.freebookbtn.TabIndex = 1
        Me.freebookbtn.Text = "NaTexturedButton1"
        Me.freebookbtn.UseVisualStyleBackColor = True
        '
        'docbtn
        '
        NaTexturedButton_Image74.DisableImagePath = Nothing
        NaTexturedButton_Image74.DownImagePath = Nothing
        NaTexturedButton_Image74.HoverImagePath = Nothing
        NaTexturedButton_Image74.NormalImagePath = Nothing
        NaTexturedButton_Image74.NotifyImagePath = Nothing
        NaTexturedButton_Image74.SelectedImagePath = Nothing
        Me.docbtn.DefaultImageGroup = NaTexturedButton_Image74
        Me.docbtn.IsNotify = False
        Me.docbtn.IsSelected = False
        Me.docbtn.Location = New System.Drawing.Point(2, 2)
        Me.docbtn.Margin = New System.Windows.Forms.Padding(0)
        Me.docbtn.Name = "docbtn"
        Me.docbtn.Size = New System.Drawing.Size(296, 50)
        Me.docbtn.TabIndex = 0
        Me.docbtn.Text = "NaTexturedButton1"
        Me.docbtn.UseVisualStyleBackColor = True
        '
        'btnFeedback
        '
        NaTexturedButton_Image75.DisableImagePath = Nothing
        NaTexturedButton_Image75.DownImagePath = Nothing
        NaTexturedButton_Image75.HoverImagePath = Nothing
        NaTexturedButton_Image75.NormalImagePath = Nothing
        NaTexturedButton_Image75.NotifyImagePath = Nothing
        NaTexturedButton_Image75.SelectedImagePath = Nothing
        Me.btnFeedback.DefaultImageGroup = NaTexturedButton_Image75
        Me.btnFeedback.IsNotify = False
        Me.btnFeedback.IsSelected = False
        Me.btnFeedback.Location = New System.Drawing.Point(451, 0)
        Me.btnFeedback.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFeedback.Name = "btnFeedback"
        Me.btnFeedback.Size = New System.Drawing.Size(122, 50)
        Me.btnFeedback.TabIndex = 6
        Me.btnFeedback.Text = "btnFeedback"
        Me.btnFeedback.UseVisualStyleBackColor = True
        '
        'btnMiniboard
        '
        Me.btnMiniboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        NaTexturedButton_Image121.DisableImagePath = Nothing
        NaTexturedButton_Image121.DownImagePath = Nothing
        NaTexturedButton_Image121.HoverImagePath = Nothing
        NaTexturedButton_Image121.NormalImagePath = Nothing
        NaTexturedButton_Image121.NotifyImagePath = Nothing
        NaTexturedButton_Image121.SelectedImagePath = Nothing
        Me.btnMiniboard.DefaultImageGroup = NaTexturedButton_Image121
        Me.btnMiniboard.IsNotify = False
        Me.btnMiniboard.IsSelected = False
        Me.btnMiniboard.Location = New System.Drawing.Point(840, 0)
        Me.btnMiniboard.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMiniboard.Name = "btnMiniboard"
        Me.btnMiniboard.Size = New System.Drawing.Size(172, 50)
        Me.btnMiniboard.TabIndex = 3
        Me.btnMiniboard.Text = "NaTexturedButton3"
        Me.btnMiniboard.UseVisualStyleBackColor = True
        '
        'btnUpgrade
        '
        NaTexturedButton_Image77.DisableImagePath = Nothing
        NaTexturedButton_Image77.DownImagePath = Nothing
        NaTexturedButton_Image77.HoverImagePath = Nothing
        NaTexturedButton_Image77.NormalImagePath = Nothing
        NaTexturedButton_Image77.NotifyImagePath = Nothing
        NaTexturedButton_Image77.SelectedImagePath = Nothing
        Me.btnUpgrade.DefaultImageGroup = NaTexturedButton_Image77
        Me.btnUpgrade.IsNotify = False
        Me.btnUpgrade.IsSelected = False
        Me.btnUpgrade.Location = New System.Drawing.Point(325, 0)
        Me.btnUpgrade.Margin = New System.Windows.Forms.Padding(0)
        Me.btnUpgrade.Name = "btnUpgrade"
        Me.btnUpgrade.Size = New System.Drawing.Size(122, 50)
        Me.btnUpgrade.TabIndex = 1
        Me.btnUpgrade.Text = "btnUpgrade"
        Me.btnUpgrade.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        NaTexturedButton_Image78.DisableImagePath = Nothing
        NaTexturedButton_Image78.DownImagePath = Nothing
        NaTexturedButton_Image78.HoverImagePath = Nothing
        NaTexturedButton_Image78.NormalImagePath = Nothing
        NaTexturedButton_Image78.NotifyImagePath = Nothing
        NaTexturedButton_Image78.SelectedImagePath = Nothing
        Me.btnLogin.DefaultImageGroup = NaTexturedButton_Image78
        Me.btnLogin.Direction = 0
        Me.btnLogin.IsNotify = False
        Me.btnLogin.IsSelected = False
        Me.btnLogin.Location = New System.Drawing.Point(219, 0)
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(0)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(80, 50)
        Me.btnLogin.TabIndex = 4
        Me.btnLogin.Text = "Account"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnIcon
        '
        NaTexturedButton_Image120.DisableImagePath = Nothing
        NaTexturedButton_Image120.DownImagePath = Nothing
        NaTexturedButton_Image120.HoverImagePath = Nothing
        NaTexturedButton_Image120.NormalImagePath = Nothing
        NaTexturedButton_Image120.NotifyImagePath = Nothing
        NaTexturedButton_Image120.SelectedImagePath = Nothing
        Me.btnIcon.DefaultImageGroup = NaTexturedButton_Image120
        Me.btnIcon.Direction = 0
        Me.btnIcon.IsNotify = False
        Me.btnIcon.IsSelected = False
        Me.btnIcon.Location = New System.Drawing.Point(0, 0)
        Me.btnIcon.Margin = New System.Windows.Forms.Padding(0)
        Me.btnIcon.Name = "btnIcon"
        Me.btnIcon.Size = New System.Drawing.Size(299, 50)
        Me.btnIcon.TabIndex = 5
        Me.btnIcon.Text = "DallaRix"
        Me.btnIcon.UseVisualStyleBackColor = True
        '
        'btnCloseInUpload
        '
        Me.btnCloseInUpload.BackColor = System.Drawing.Color.Transparent
        NaTexturedButton_Image128.DisableImagePath = Nothing
        NaTexturedButton_Image128.DownImagePath = Nothing
        NaTexturedButton_Image128.HoverImagePath = Nothing
        NaTexturedButton_Image128.NormalImagePath = Nothing
        NaTexturedButton_Image128.NotifyImagePath = Nothing
        NaTexturedButton_Image128.SelectedImagePath = Nothing
        Me.btnCloseInUpload.DefaultImageGroup = NaTexturedButton_Image128
        Me.btnCloseInUpload.IsNotify = False
        Me.btnCloseInUpload.IsSelected = False
        Me.btnCloseInUpload.Location = New System.Drawing.Point(420, 29)
        Me.btnCloseInUpload.Name = "btnCloseInUpload"
        Me.btnCloseInUpload.Size = New System.Drawing.Size(32, 32)
        Me.btnCloseInUpload.TabIndex = 1
        Me.btnCloseInUpload.Text = "NaTexturedButton2"
        Me.btnCloseInUpload.UseVisualStyleBackColor = False
        '
        'btnOpenInUpload
        '
        Me.btnOpenInUpload.BackColor = System.Drawing.Color.Transparent
        NaTexturedButton_Image129.DisableImagePath = Nothing
        NaTexturedButton_Image129.DownImagePath = Nothing
        NaTexturedButton_Image129.HoverImagePath = Nothing
        NaTexturedButton_Image129.NormalImagePath = Nothing
        NaTexturedButton_Image129.NotifyImagePath = Nothing
        NaTexturedButton_Image129.SelectedImagePath = Nothing
        Me.btnOpenInUpload.DefaultImageGroup = NaTexturedButton_Image129
        Me.btnOpenInUpload.IsNotify = False
        Me.btnOpenInUpload.IsSelected = False
        Me.btnOpenInUpload.Location = New System.Drawing.Point(329, 30)
        Me.btnOpenInUpload.Name = "btnOpenInUpload"
        Me.btnOpenInUpload.Size = New System.Drawing.Size(85, 30)
        Me.btnOpenInUpload.TabIndex = 0
        Me.btnOpenInUpload.Text = "NaTexturedButton1"
        Me.btnOpenInUpload.UseVisualStyleBackColor = False
        '
        'seebtn
        '
        NaTexturedButton_Image130.DisableImagePath = Nothing
        NaTexturedButton_Image130.DownImagePath = Nothing
        NaTexturedButton_Image130.HoverImagePath = Nothing
        NaTexturedButton_Image130.NormalImagePath = Nothing
        NaTexturedButton_Image130.NotifyImagePath = Nothing
        NaTexturedButton_Image130.SelectedImagePath = Nothing
        Me.seebtn.DefaultImageGroup = NaTexturedButton_Image130
        Me.seebtn.IsNotify = False
        Me.seebtn.IsSelected = False
        Me.seebtn.Location = New System.Drawing.Point(743, 217)
        Me.seebtn.Name = "seebtn"
        Me.seebtn.Size = New System.Drawing.Size(142, 58)
        Me.seebtn.TabIndex = 0
        Me.seebtn.Text = "NaTexturedButton1"
        Me.seebtn.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.PanelVoice)
        Me.Controls.Add(Me.plHeader)
        Me.Controls.Add(Me.Panelselect)
        Me.Controls.Add(Me.plFoot)
        Me.Controls.Add(Me.plMain)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DallaRix 12"
        Me.plHeader.ResumeLayout(False)
        Me.plHeader.PerformLayout()
        Me.plFoot.ResumeLayout(False)
        Me.plMain.ResumeLayout(False)
        Me.uploadPanel.ResumeLayout(False)
        Me.Panelselect.ResumeLayout(False)
        Me.PanelVoice.ResumeLayout(False)
        Me.PanelVoice.PerformLayout()
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
