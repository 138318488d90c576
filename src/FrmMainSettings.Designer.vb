Partial Class FrmMainSettings
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainSettings))
        Dim ImageGroup29 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup13 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup14 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup15 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup16 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup17 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup18 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup19 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup20 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup21 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Me.picHighlight = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.picBackColor = New System.Windows.Forms.Panel()
        Me.picForeColor = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.slblFontStyle = New System.Windows.Forms.Label()
        Me.slblFontName = New System.Windows.Forms.Label()
        Me.slblFontSize = New System.Windows.Forms.Label()
        Me.CmdFormatFont = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.RTB_preview = New System.Windows.Forms.RichTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.LblBitrate = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.FormatCB = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.OptionQalityB = New System.Windows.Forms.RadioButton()
        Me.OptionQalityA = New System.Windows.Forms.RadioButton()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Slider1 = New gTrackBar.gTrackBar()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckAlt6 = New System.Windows.Forms.CheckBox()
        Me.CheckAlt7 = New System.Windows.Forms.CheckBox()
        Me.CheckShift7 = New System.Windows.Forms.CheckBox()
        Me.ChkEnableHotKey = New System.Windows.Forms.CheckBox()
        Me.CheckShift6 = New System.Windows.Forms.CheckBox()
        Me.CheckCtrl6 = New System.Windows.Forms.CheckBox()
        Me.CheckAlt5 = New System.Windows.Forms.CheckBox()
        Me.CheckShift5 = New System.Windows.Forms.CheckBox()
        Me.CheckCtrl5 = New System.Windows.Forms.CheckBox()
        Me.CheckAlt4 = New System.Windows.Forms.CheckBox()
        Me.CheckShift4 = New System.Windows.Forms.CheckBox()
        Me.CheckCtrl4 = New System.Windows.Forms.CheckBox()
        Me.CheckAlt3 = New System.Windows.Forms.CheckBox()
        Me.CheckShift3 = New System.Windows.Forms.CheckBox()
        Me.CheckCtrl3 = New System.Windows.Forms.CheckBox()
        Me.CheckAlt2 = New System.Windows.Forms.CheckBox()
        Me.CheckShift2 = New System.Windows.Forms.CheckBox()
        Me.CheckCtrl2 = New System.Windows.Forms.CheckBox()
        Me.CheckAlt1 = New System.Windows.Forms.CheckBox()
        Me.CheckShift1 = New System.Windows.Forms.CheckBox()
        Me.CheckCtrl1 = New System.Windows.Forms.CheckBox()
        Me.CheckCtrl7 = New System.Windows.Forms.CheckBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GTrackBar3 = New gTrackBar.gTrackBar()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.isIgnoreFileNamesBtn = New System.Windows.Forms.CheckBox()
        Me.isIgnoreRepeatWords = New System.Windows.Forms.CheckBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.isIgnoreMixedDigitWordsBtn = New System.Windows.Forms.CheckBox()
        Me.isIgnoreMixedCapsWordsBtn = New System.Windows.Forms.CheckBox()
        Me.isIgnoreHyphenatedWordsBtn = New System.Windows.Forms.CheckBox()
        Me.isIgnoreHtmlTagsBtn = New System.Windows.Forms.CheckBox()
        Me.isIgnoreInternetAddressesBtn = New System.Windows.Forms.CheckBox()
        Me.isIgnoreFirstCapitalWordsBtn = New System.Windows.Forms.CheckBox()
        Me.isIgnoreAllCapitalWordsBtn = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.CMBNetVoice = New System.Windows.Forms.ComboBox()
        Me.CMBLang = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.comselect = New System.Windows.Forms.ComboBox()
        Me.CmbReader = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChkFireFoxBar = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkIEHighlight = New System.Windows.Forms.CheckBox()
        Me.ChkOutlookbar = New System.Windows.Forms.CheckBox()
        Me.ChkPPTbar = New System.Windows.Forms.CheckBox()
        Me.ChkExcelbar = New System.Windows.Forms.CheckBox()
        Me.ChkWordbar = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkLetter = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ChkSentence = New System.Windows.Forms.CheckBox()
        Me.ChkWord = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.closebtn = New NaIconButton()
        Me.picok = New NaIconButton()
        Me.piccancel = New NaIconButton()
        Me.PicSc = New NaTexturedButton()
        Me.picte = New NaTexturedButton()
        Me.pictoolbar = New NaTexturedButton()
        Me.pichotkey = New NaTexturedButton()
        Me.picdisplay = New NaTexturedButton()
        Me.pictexttomp3 = New NaTexturedButton()
        Me.picgeneral = New NaTexturedButton()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.picHighlight.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picBackColor.SuspendLayout()
        Me.picForeColor.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'picHighlight
        '
        Me.picHighlight.BackColor = System.Drawing.Color.Yellow
        Me.picHighlight.Controls.Add(Me.PictureBox4)
        Me.picHighlight.Location = New System.Drawing.Point(523, 124)
        Me.picHighlight.Name = "picHighlight"
        Me.picHighlight.Size = New System.Drawing.Size(20, 18)
        Me.picHighlight.TabIndex = 31
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 18)
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 18)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'picBackColor
        '
        Me.picBackColor.BackColor = System.Drawing.SystemColors.ControlLight
        Me.picBackColor.Controls.Add(Me.PictureBox3)
        Me.picBackColor.Location = New System.Drawing.Point(523, 88)
        Me.picBackColor.Name = "picBackColor"
        Me.picBackColor.Size = New System.Drawing.Size(20, 18)
        Me.picBackColor.TabIndex = 30
        '
        'picForeColor
        '
        Me.picForeColor.BackColor = System.Drawing.Color.Black
        Me.picForeColor.Controls.Add(Me.PictureBox1)
        Me.picForeColor.Location = New System.Drawing.Point(523, 52)
        Me.picForeColor.Name = "picForeColor"
        Me.picForeColor.Size = New System.Drawing.Size(20, 18)
        Me.picForeColor.TabIndex = 29
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 18)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label60.Location = New System.Drawing.Point(66, 238)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(119, 16)
        Me.Label60.TabIndex = 59
        Me.Label60.Tag = "10041"
        Me.Label60.Text = "Change Speaker:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label61.Location = New System.Drawing.Point(66, 210)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(80, 16)
        Me.Label61.TabIndex = 58
        Me.Label61.Tag = "10040"
        Me.Label61.Text = "Slow Down:"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label62.Location = New System.Drawing.Point(66, 182)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(74, 16)
        Me.Label62.TabIndex = 57
        Me.Label62.Tag = "10039"
        Me.Label62.Text = "Speed Up:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label33.Location = New System.Drawing.Point(66, 98)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(127, 16)
        Me.Label33.TabIndex = 56
        Me.Label33.Text = "Show Floating Bar:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label32.Location = New System.Drawing.Point(66, 69)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(110, 16)
        Me.Label32.TabIndex = 55
        Me.Label32.Text = "Convert to MP3:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label31.Location = New System.Drawing.Point(66, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 16)
        Me.Label31.TabIndex = 54
        Me.Label31.Text = "Play/Stop:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.picHighlight)
        Me.Panel3.Controls.Add(Me.picBackColor)
        Me.Panel3.Controls.Add(Me.picForeColor)
        Me.Panel3.Controls.Add(Me.slblFontStyle)
        Me.Panel3.Controls.Add(Me.slblFontName)
        Me.Panel3.Controls.Add(Me.slblFontSize)
        Me.Panel3.Controls.Add(Me.CmdFormatFont)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Location = New System.Drawing.Point(12, 94)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(765, 263)
        Me.Panel3.TabIndex = 27
        '
        'slblFontStyle
        '
        Me.slblFontStyle.AutoSize = True
        Me.slblFontStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.slblFontStyle.Location = New System.Drawing.Point(168, 89)
        Me.slblFontStyle.Name = "slblFontStyle"
        Me.slblFontStyle.Size = New System.Drawing.Size(48, 15)
        Me.slblFontStyle.TabIndex = 28
        Me.slblFontStyle.Text = "Normal"
        '
        'slblFontName
        '
        Me.slblFontName.AutoSize = True
        Me.slblFontName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.slblFontName.Location = New System.Drawing.Point(168, 55)
        Me.slblFontName.Name = "slblFontName"
        Me.slblFontName.Size = New System.Drawing.Size(113, 15)
        Me.slblFontName.TabIndex = 26
        Me.slblFontName.Text = "Times New Roman"
        '
        'slblFontSize
        '
        Me.slblFontSize.AutoSize = True
        Me.slblFontSize.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.slblFontSize.Location = New System.Drawing.Point(168, 126)
        Me.slblFontSize.Name = "slblFontSize"
        Me.slblFontSize.Size = New System.Drawing.Size(14, 15)
        Me.slblFontSize.TabIndex = 27
        Me.slblFontSize.Text = "8"
        '
        'CmdFormatFont
        '
        Me.CmdFormatFont.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdFormatFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFormatFont.Location = New System.Drawing.Point(171, 151)
        Me.CmdFormatFont.Name = "CmdFormatFont"
        Me.CmdFormatFont.Size = New System.Drawing.Size(89, 24)
        Me.CmdFormatFont.TabIndex = 25
        Me.CmdFormatFont.Tag = "5067"
        Me.CmdFormatFont.Text = "Change Font"
        Me.CmdFormatFont.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.RTB_preview)
        Me.Panel8.Location = New System.Drawing.Point(66, 210)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(496, 42)
        Me.Panel8.TabIndex = 24
        '
        'RTB_preview
        '
        Me.RTB_preview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTB_preview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB_preview.Location = New System.Drawing.Point(0, 0)
        Me.RTB_preview.Name = "RTB_preview"
        Me.RTB_preview.ReadOnly = True
        Me.RTB_preview.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.RTB_preview.Size = New System.Drawing.Size(494, 40)
        Me.RTB_preview.TabIndex = 0
        Me.RTB_preview.Text = "Welcome to DallaRix software."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(20, 179)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 23)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "Preview"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label43.Location = New System.Drawing.Point(66, 89)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(76, 16)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "Font Style:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label42.Location = New System.Drawing.Point(66, 125)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(71, 16)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "Font Size:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label41.Location = New System.Drawing.Point(66, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(81, 16)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "Font Name:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label38.Location = New System.Drawing.Point(394, 125)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(113, 16)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "High Light Color:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label37.Location = New System.Drawing.Point(394, 89)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(81, 16)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "Back Color:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label36.Location = New System.Drawing.Point(394, 53)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 16)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Fore Color:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(339, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 23)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Color"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(20, 20)
        Me.Label34.Margin = New System.Windows.Forms.Padding(0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 23)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Font"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label30.Location = New System.Drawing.Point(66, 127)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 16)
        Me.Label30.TabIndex = 53
        Me.Label30.Text = "Pause:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(369, 238)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(14, 15)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "+"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(371, 98)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 15)
        Me.Label28.TabIndex = 51
        Me.Label28.Text = "+"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(369, 182)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 15)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "+"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(371, 69)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 15)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "+"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(371, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 15)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "+"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(371, 127)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 15)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "+"
        '
        'ComboBox7
        '
        Me.ComboBox7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(388, 123)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox7.TabIndex = 45
        '
        'ComboBox6
        '
        Me.ComboBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(388, 234)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox6.TabIndex = 44
        '
        'ComboBox5
        '
        Me.ComboBox5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(388, 206)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox5.TabIndex = 43
        '
        'ComboBox4
        '
        Me.ComboBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(388, 178)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox4.TabIndex = 42
        '
        'ComboBox3
        '
        Me.ComboBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(388, 94)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox3.TabIndex = 41
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(388, 65)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox2.TabIndex = 40
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(388, 36)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox1.TabIndex = 39
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label22.Location = New System.Drawing.Point(338, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 16)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Alt"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label21.Location = New System.Drawing.Point(280, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 16)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "Shift"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label20.Location = New System.Drawing.Point(228, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 16)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Ctrl"
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(232, 100)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(227, 25)
        Me.ComboBox8.TabIndex = 14
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DarkGray
        Me.Label52.Location = New System.Drawing.Point(239, 201)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(179, 15)
        Me.Label52.TabIndex = 13
        Me.Label52.Text = "Current nominal bitrate 128 kbit"
        Me.Label52.Visible = False
        '
        'LblBitrate
        '
        Me.LblBitrate.AutoSize = True
        Me.LblBitrate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBitrate.ForeColor = System.Drawing.Color.DarkGray
        Me.LblBitrate.Location = New System.Drawing.Point(465, 217)
        Me.LblBitrate.Name = "LblBitrate"
        Me.LblBitrate.Size = New System.Drawing.Size(32, 15)
        Me.LblBitrate.TabIndex = 12
        Me.LblBitrate.Text = "High"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(232, 222)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(227, 10)
        Me.PictureBox6.TabIndex = 10
        Me.PictureBox6.TabStop = False
        '
        'FormatCB
        '
        Me.FormatCB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCB.Enabled = False
        Me.FormatCB.FormattingEnabled = True
        Me.FormatCB.Location = New System.Drawing.Point(232, 175)
        Me.FormatCB.Name = "FormatCB"
        Me.FormatCB.Size = New System.Drawing.Size(227, 25)
        Me.FormatCB.TabIndex = 9
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DarkGray
        Me.Label50.Location = New System.Drawing.Point(111, 216)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(101, 15)
        Me.Label50.TabIndex = 8
        Me.Label50.Text = "Mp3(Ogg) Quality"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DarkGray
        Me.Label49.Location = New System.Drawing.Point(111, 178)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(99, 15)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Output frequency"
        '
        'OptionQalityB
        '
        Me.OptionQalityB.AutoSize = True
        Me.OptionQalityB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionQalityB.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionQalityB.ForeColor = System.Drawing.Color.DarkGray
        Me.OptionQalityB.Location = New System.Drawing.Point(66, 148)
        Me.OptionQalityB.Name = "OptionQalityB"
        Me.OptionQalityB.Size = New System.Drawing.Size(139, 20)
        Me.OptionQalityB.TabIndex = 3
        Me.OptionQalityB.Text = "Advanced Control"
        Me.OptionQalityB.UseVisualStyleBackColor = True
        '
        'OptionQalityA
        '
        Me.OptionQalityA.AutoSize = True
        Me.OptionQalityA.Checked = True
        Me.OptionQalityA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionQalityA.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionQalityA.Location = New System.Drawing.Point(66, 101)
        Me.OptionQalityA.Name = "OptionQalityA"
        Me.OptionQalityA.Size = New System.Drawing.Size(118, 20)
        Me.OptionQalityA.TabIndex = 2
        Me.OptionQalityA.TabStop = True
        Me.OptionQalityA.Text = "Simple Control"
        Me.OptionQalityA.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label47.Location = New System.Drawing.Point(21, 54)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(611, 16)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "You can adjust the quality of audio file here. The higher the quality  is, the la" & _
            "rger the size will be."
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(20, 20)
        Me.Label46.Margin = New System.Windows.Forms.Padding(0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(185, 23)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Quality of Audio File"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Slider1)
        Me.Panel2.Controls.Add(Me.ComboBox8)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Controls.Add(Me.LblBitrate)
        Me.Panel2.Controls.Add(Me.PictureBox6)
        Me.Panel2.Controls.Add(Me.FormatCB)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.OptionQalityB)
        Me.Panel2.Controls.Add(Me.OptionQalityA)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Location = New System.Drawing.Point(12, 94)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(765, 263)
        Me.Panel2.TabIndex = 28
        '
        'Slider1
        '
        Me.Slider1.AButColorA = System.Drawing.Color.Transparent
        Me.Slider1.AButColorB = System.Drawing.Color.Transparent
        Me.Slider1.AButColorBorder = System.Drawing.Color.Transparent
        Me.Slider1.ArrowColorDown = System.Drawing.Color.Transparent
        Me.Slider1.ArrowColorHover = System.Drawing.Color.Transparent
        Me.Slider1.ArrowColorUp = System.Drawing.Color.Transparent
        Me.Slider1.BackColor = System.Drawing.Color.Transparent
        Me.Slider1.BorderColor = System.Drawing.Color.Black
        Me.Slider1.BorderShow = False
        Me.Slider1.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.Slider1.BrushStyle = gTrackBar.gTrackBar.eBrushStyle.Solid
        Me.Slider1.ChangeLarge = 1
        Me.Slider1.ChangeSmall = 1
        Me.Slider1.ColorDown = System.Drawing.Color.CornflowerBlue
        Me.Slider1.ColorDownBorder = System.Drawing.Color.DarkSlateBlue
        Me.Slider1.ColorDownHiLt = System.Drawing.Color.AliceBlue
        Me.Slider1.ColorHover = System.Drawing.Color.RoyalBlue
        Me.Slider1.ColorHoverBorder = System.Drawing.Color.Blue
        Me.Slider1.ColorHoverHiLt = System.Drawing.Color.White
        Me.Slider1.ColorUp = System.Drawing.Color.MediumBlue
        Me.Slider1.ColorUpBorder = System.Drawing.Color.DarkBlue
        Me.Slider1.ColorUpHiLt = System.Drawing.Color.AliceBlue
        Me.Slider1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Slider1.Enabled = False
        Me.Slider1.FloatValue = True
        Me.Slider1.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Slider1.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.Slider1.Label = Nothing
        Me.Slider1.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.Slider1.LabelColor = System.Drawing.Color.MediumBlue
        Me.Slider1.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Slider1.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.Slider1.LabelShow = False
        Me.Slider1.Location = New System.Drawing.Point(207, 228)
        Me.Slider1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Slider1.MaxValue = 13
        Me.Slider1.MinValue = 0
        Me.Slider1.Name = "Slider1"
        Me.Slider1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Slider1.ShowFocus = False
        Me.Slider1.Size = New System.Drawing.Size(264, 26)
        Me.Slider1.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.Slider1.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.Slider1.SliderColorHigh = System.Drawing.Color.Transparent
        Me.Slider1.SliderColorLow = System.Drawing.Color.Transparent
        Me.Slider1.SliderFocalPt = CType(resources.GetObject("Slider1.SliderFocalPt"), System.Drawing.PointF)
        Me.Slider1.SliderHighlightPt = CType(resources.GetObject("Slider1.SliderHighlightPt"), System.Drawing.PointF)
        Me.Slider1.SliderImage = CType(resources.GetObject("Slider1.SliderImage"), System.Drawing.Bitmap)
        Me.Slider1.SliderShape = gTrackBar.gTrackBar.eShape.Ellipse
        Me.Slider1.SliderSize = New System.Drawing.Size(12, 22)
        Me.Slider1.SliderWidthHigh = 6
        Me.Slider1.SliderWidthLow = 6
        Me.Slider1.TabIndex = 15
        Me.Slider1.TickColor = System.Drawing.Color.DarkGray
        Me.Slider1.TickInterval = 10
        Me.Slider1.TickType = gTrackBar.gTrackBar.eTickType.Both
        Me.Slider1.TickWidth = 5
        Me.Slider1.UpDownAutoWidth = True
        Me.Slider1.UpDownShow = True
        Me.Slider1.UpDownWidth = 30
        Me.Slider1.Value = 0
        Me.Slider1.ValueBox = gTrackBar.gTrackBar.eValueBox.Left
        Me.Slider1.ValueBoxBackColor = System.Drawing.Color.White
        Me.Slider1.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.Slider1.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.Slider1.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.Slider1.ValueBoxShape = gTrackBar.gTrackBar.eShape.Ellipse
        Me.Slider1.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(369, 210)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 15)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "+"
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(66, 69)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(50, 35)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 43
        Me.PictureBox9.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.Label60)
        Me.Panel4.Controls.Add(Me.Label61)
        Me.Panel4.Controls.Add(Me.Label62)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.ComboBox7)
        Me.Panel4.Controls.Add(Me.ComboBox6)
        Me.Panel4.Controls.Add(Me.ComboBox5)
        Me.Panel4.Controls.Add(Me.ComboBox4)
        Me.Panel4.Controls.Add(Me.ComboBox3)
        Me.Panel4.Controls.Add(Me.ComboBox2)
        Me.Panel4.Controls.Add(Me.ComboBox1)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.CheckAlt6)
        Me.Panel4.Controls.Add(Me.CheckAlt7)
        Me.Panel4.Controls.Add(Me.CheckShift7)
        Me.Panel4.Controls.Add(Me.ChkEnableHotKey)
        Me.Panel4.Controls.Add(Me.CheckShift6)
        Me.Panel4.Controls.Add(Me.CheckCtrl6)
        Me.Panel4.Controls.Add(Me.CheckAlt5)
        Me.Panel4.Controls.Add(Me.CheckShift5)
        Me.Panel4.Controls.Add(Me.CheckCtrl5)
        Me.Panel4.Controls.Add(Me.CheckAlt4)
        Me.Panel4.Controls.Add(Me.CheckShift4)
        Me.Panel4.Controls.Add(Me.CheckCtrl4)
        Me.Panel4.Controls.Add(Me.CheckAlt3)
        Me.Panel4.Controls.Add(Me.CheckShift3)
        Me.Panel4.Controls.Add(Me.CheckCtrl3)
        Me.Panel4.Controls.Add(Me.CheckAlt2)
        Me.Panel4.Controls.Add(Me.CheckShift2)
        Me.Panel4.Controls.Add(Me.CheckCtrl2)
        Me.Panel4.Controls.Add(Me.CheckAlt1)
        Me.Panel4.Controls.Add(Me.CheckShift1)
        Me.Panel4.Controls.Add(Me.CheckCtrl1)
        Me.Panel4.Controls.Add(Me.CheckCtrl7)
        Me.Panel4.Location = New System.Drawing.Point(12, 94)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(765, 263)
        Me.Panel4.TabIndex = 26
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(321, 238)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 15)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "+"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(320, 182)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 15)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "+"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(262, 210)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 15)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "+"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(320, 210)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 15)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "+"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(262, 238)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 15)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "+"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(262, 182)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 15)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "+"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(319, 98)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 15)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "+"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(263, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 15)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "+"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(319, 69)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 15)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "+"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(263, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 15)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "+"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(319, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 15)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "+"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(263, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 15)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "+"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(319, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 15)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "+"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(263, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "+"
        '
        'CheckAlt6
        '
        Me.CheckAlt6.AutoSize = True
        Me.CheckAlt6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlt6.Location = New System.Drawing.Point(343, 238)
        Me.CheckAlt6.Name = "CheckAlt6"
        Me.CheckAlt6.Size = New System.Drawing.Size(15, 14)
        Me.CheckAlt6.TabIndex = 21
        Me.CheckAlt6.UseVisualStyleBackColor = True
        '
        'CheckAlt7
        '
        Me.CheckAlt7.AutoSize = True
        Me.CheckAlt7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlt7.Location = New System.Drawing.Point(343, 127)
        Me.CheckAlt7.Name = "CheckAlt7"
        Me.CheckAlt7.Size = New System.Drawing.Size(15, 14)
        Me.CheckAlt7.TabIndex = 20
        Me.CheckAlt7.UseVisualStyleBackColor = True
        '
        'CheckShift7
        '
        Me.CheckShift7.AutoSize = True
        Me.CheckShift7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckShift7.Location = New System.Drawing.Point(288, 127)
        Me.CheckShift7.Name = "CheckShift7"
        Me.CheckShift7.Size = New System.Drawing.Size(15, 14)
        Me.CheckShift7.TabIndex = 19
        Me.CheckShift7.UseVisualStyleBackColor = True
        '
        'ChkEnableHotKey
        '
        Me.ChkEnableHotKey.AutoSize = True
        Me.ChkEnableHotKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkEnableHotKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkEnableHotKey.ForeColor = System.Drawing.Color.Blue
        Me.ChkEnableHotKey.Location = New System.Drawing.Point(66, 155)
        Me.ChkEnableHotKey.Name = "ChkEnableHotKey"
        Me.ChkEnableHotKey.Size = New System.Drawing.Size(135, 19)
        Me.ChkEnableHotKey.TabIndex = 18
        Me.ChkEnableHotKey.Text = "Enable more hotkey"
        Me.ChkEnableHotKey.UseVisualStyleBackColor = True
        '
        'CheckShift6
        '
        Me.CheckShift6.AutoSize = True
        Me.CheckShift6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckShift6.Location = New System.Drawing.Point(288, 238)
        Me.CheckShift6.Name = "CheckShift6"
        Me.CheckShift6.Size = New System.Drawing.Size(15, 14)
        Me.CheckShift6.TabIndex = 17
        Me.CheckShift6.UseVisualStyleBackColor = True
        '
        'CheckCtrl6
        '
        Me.CheckCtrl6.AutoSize = True
        Me.CheckCtrl6.Checked = True
        Me.CheckCtrl6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCtrl6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCtrl6.Location = New System.Drawing.Point(234, 238)
        Me.CheckCtrl6.Name = "CheckCtrl6"
        Me.CheckCtrl6.Size = New System.Drawing.Size(15, 14)
        Me.CheckCtrl6.TabIndex = 16
        Me.CheckCtrl6.UseVisualStyleBackColor = True
        '
        'CheckAlt5
        '
        Me.CheckAlt5.AutoSize = True
        Me.CheckAlt5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlt5.Location = New System.Drawing.Point(343, 210)
        Me.CheckAlt5.Name = "CheckAlt5"
        Me.CheckAlt5.Size = New System.Drawing.Size(15, 14)
        Me.CheckAlt5.TabIndex = 15
        Me.CheckAlt5.UseVisualStyleBackColor = True
        '
        'CheckShift5
        '
        Me.CheckShift5.AutoSize = True
        Me.CheckShift5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckShift5.Location = New System.Drawing.Point(288, 210)
        Me.CheckShift5.Name = "CheckShift5"
        Me.CheckShift5.Size = New System.Drawing.Size(15, 14)
        Me.CheckShift5.TabIndex = 14
        Me.CheckShift5.UseVisualStyleBackColor = True
        '
        'CheckCtrl5
        '
        Me.CheckCtrl5.AutoSize = True
        Me.CheckCtrl5.Checked = True
        Me.CheckCtrl5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCtrl5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCtrl5.Location = New System.Drawing.Point(234, 210)
        Me.CheckCtrl5.Name = "CheckCtrl5"
        Me.CheckCtrl5.Size = New System.Drawing.Size(15, 14)
        Me.CheckCtrl5.TabIndex = 13
        Me.CheckCtrl5.UseVisualStyleBackColor = True
        '
        'CheckAlt4
        '
        Me.CheckAlt4.AutoSize = True
        Me.CheckAlt4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlt4.Location = New System.Drawing.Point(343, 182)
        Me.CheckAlt4.Name = "CheckAlt4"
        Me.CheckAlt4.Size = New System.Drawing.Size(15, 14)
        Me.CheckAlt4.TabIndex = 12
        Me.CheckAlt4.UseVisualStyleBackColor = True
        '
        'CheckShift4
        '
        Me.CheckShift4.AutoSize = True
        Me.CheckShift4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckShift4.Location = New System.Drawing.Point(288, 182)
        Me.CheckShift4.Name = "CheckShift4"
        Me.CheckShift4.Size = New System.Drawing.Size(15, 14)
        Me.CheckShift4.TabIndex = 11
        Me.CheckShift4.UseVisualStyleBackColor = True
        '
        'CheckCtrl4
        '
        Me.CheckCtrl4.AutoSize = True
        Me.CheckCtrl4.Checked = True
        Me.CheckCtrl4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCtrl4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCtrl4.Location = New System.Drawing.Point(234, 182)
        Me.CheckCtrl4.Name = "CheckCtrl4"
        Me.CheckCtrl4.Size = New System.Drawing.Size(15, 14)
        Me.CheckCtrl4.TabIndex = 10
        Me.CheckCtrl4.UseVisualStyleBackColor = True
        '
        'CheckAlt3
        '
        Me.CheckAlt3.AutoSize = True
        Me.CheckAlt3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlt3.Location = New System.Drawing.Point(343, 98)
        Me.CheckAlt3.Name = "CheckAlt3"
        Me.CheckAlt3.Size = New System.Drawing.Size(15, 14)
        Me.CheckAlt3.TabIndex = 9
        Me.CheckAlt3.UseVisualStyleBackColor = True
        '
        'CheckShift3
        '
        Me.CheckShift3.AutoSize = True
        Me.CheckShift3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckShift3.Location = New System.Drawing.Point(288, 98)
        Me.CheckShift3.Name = "CheckShift3"
        Me.CheckShift3.Size = New System.Drawing.Size(15, 14)
        Me.CheckShift3.TabIndex = 8
        Me.CheckShift3.UseVisualStyleBackColor = True
        '
        'CheckCtrl3
        '
        Me.CheckCtrl3.AutoSize = True
        Me.CheckCtrl3.Checked = True
        Me.CheckCtrl3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCtrl3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCtrl3.Location = New System.Drawing.Point(235, 98)
        Me.CheckCtrl3.Name = "CheckCtrl3"
        Me.CheckCtrl3.Size = New System.Drawing.Size(15, 14)
        Me.CheckCtrl3.TabIndex = 7
        Me.CheckCtrl3.UseVisualStyleBackColor = True
        '
        'CheckAlt2
        '
        Me.CheckAlt2.AutoSize = True
        Me.CheckAlt2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlt2.Location = New System.Drawing.Point(343, 69)
        Me.CheckAlt2.Name = "CheckAlt2"
        Me.CheckAlt2.Size = New System.Drawing.Size(15, 14)
        Me.CheckAlt2.TabIndex = 6
        Me.CheckAlt2.UseVisualStyleBackColor = True
        '
        'CheckShift2
        '
        Me.CheckShift2.AutoSize = True
        Me.CheckShift2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckShift2.Location = New System.Drawing.Point(288, 69)
        Me.CheckShift2.Name = "CheckShift2"
        Me.CheckShift2.Size = New System.Drawing.Size(15, 14)
        Me.CheckShift2.TabIndex = 5
        Me.CheckShift2.UseVisualStyleBackColor = True
        '
        'CheckCtrl2
        '
        Me.CheckCtrl2.AutoSize = True
        Me.CheckCtrl2.Checked = True
        Me.CheckCtrl2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCtrl2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCtrl2.Location = New System.Drawing.Point(234, 69)
        Me.CheckCtrl2.Name = "CheckCtrl2"
        Me.CheckCtrl2.Size = New System.Drawing.Size(15, 14)
        Me.CheckCtrl2.TabIndex = 4
        Me.CheckCtrl2.UseVisualStyleBackColor = True
        '
        'CheckAlt1
        '
        Me.CheckAlt1.AutoSize = True
        Me.CheckAlt1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAlt1.Location = New System.Drawing.Point(343, 40)
        Me.CheckAlt1.Name = "CheckAlt1"
        Me.CheckAlt1.Size = New System.Drawing.Size(15, 14)
        Me.CheckAlt1.TabIndex = 3
        Me.CheckAlt1.UseVisualStyleBackColor = True
        '
        'CheckShift1
        '
        Me.CheckShift1.AutoSize = True
        Me.CheckShift1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckShift1.Location = New System.Drawing.Point(288, 40)
        Me.CheckShift1.Name = "CheckShift1"
        Me.CheckShift1.Size = New System.Drawing.Size(15, 14)
        Me.CheckShift1.TabIndex = 2
        Me.CheckShift1.UseVisualStyleBackColor = True
        '
        'CheckCtrl1
        '
        Me.CheckCtrl1.AutoSize = True
        Me.CheckCtrl1.Checked = True
        Me.CheckCtrl1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCtrl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCtrl1.Location = New System.Drawing.Point(234, 40)
        Me.CheckCtrl1.Name = "CheckCtrl1"
        Me.CheckCtrl1.Size = New System.Drawing.Size(15, 14)
        Me.CheckCtrl1.TabIndex = 1
        Me.CheckCtrl1.UseVisualStyleBackColor = True
        '
        'CheckCtrl7
        '
        Me.CheckCtrl7.AutoSize = True
        Me.CheckCtrl7.Checked = True
        Me.CheckCtrl7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCtrl7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCtrl7.Location = New System.Drawing.Point(234, 127)
        Me.CheckCtrl7.Name = "CheckCtrl7"
        Me.CheckCtrl7.Size = New System.Drawing.Size(15, 14)
        Me.CheckCtrl7.TabIndex = 0
        Me.CheckCtrl7.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label57.Location = New System.Drawing.Point(401, 128)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(18, 15)
        Me.Label57.TabIndex = 42
        Me.Label57.Text = "-1"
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
        Me.GTrackBar3.Location = New System.Drawing.Point(205, 127)
        Me.GTrackBar3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GTrackBar3.MaxValue = 10
        Me.GTrackBar3.MinValue = -10
        Me.GTrackBar3.Name = "GTrackBar3"
        Me.GTrackBar3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.GTrackBar3.ShowFocus = False
        Me.GTrackBar3.Size = New System.Drawing.Size(196, 19)
        Me.GTrackBar3.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar3.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar3.SliderColorHigh = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.GTrackBar3.SliderColorLow = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.GTrackBar3.SliderFocalPt = CType(resources.GetObject("GTrackBar3.SliderFocalPt"), System.Drawing.PointF)
        Me.GTrackBar3.SliderHighlightPt = CType(resources.GetObject("GTrackBar3.SliderHighlightPt"), System.Drawing.PointF)
        Me.GTrackBar3.SliderImage = CType(resources.GetObject("GTrackBar3.SliderImage"), System.Drawing.Bitmap)
        Me.GTrackBar3.SliderShape = gTrackBar.gTrackBar.eShape.Rectangle
        Me.GTrackBar3.SliderSize = New System.Drawing.Size(18, 18)
        Me.GTrackBar3.SliderWidthHigh = 5
        Me.GTrackBar3.SliderWidthLow = 5
        Me.GTrackBar3.TabIndex = 41
        Me.GTrackBar3.TickColor = System.Drawing.Color.DarkGray
        Me.GTrackBar3.TickInterval = 10
        Me.GTrackBar3.TickType = gTrackBar.gTrackBar.eTickType.Both
        Me.GTrackBar3.TickWidth = 5
        Me.GTrackBar3.UpDownAutoWidth = True
        Me.GTrackBar3.UpDownShow = True
        Me.GTrackBar3.UpDownWidth = 30
        Me.GTrackBar3.Value = 0
        Me.GTrackBar3.ValueBox = gTrackBar.gTrackBar.eValueBox.Left
        Me.GTrackBar3.ValueBoxBackColor = System.Drawing.Color.White
        Me.GTrackBar3.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.GTrackBar3.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.ValueBoxShape = gTrackBar.gTrackBar.eShape.Ellipse
        Me.GTrackBar3.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(66, 117)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(50, 35)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 44
        Me.PictureBox10.TabStop = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton4.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.RadioButton4.Location = New System.Drawing.Point(233, 209)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(93, 20)
        Me.RadioButton4.TabIndex = 6
        Me.RadioButton4.Text = "Paragraph"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton3.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.RadioButton3.Location = New System.Drawing.Point(233, 174)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(84, 20)
        Me.RadioButton3.TabIndex = 5
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "sentence"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(122, 176)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(65, 16)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Read by:"
        '
        'isIgnoreFileNamesBtn
        '
        Me.isIgnoreFileNamesBtn.AutoSize = True
        Me.isIgnoreFileNamesBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreFileNamesBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreFileNamesBtn.Location = New System.Drawing.Point(309, 198)
        Me.isIgnoreFileNamesBtn.Name = "isIgnoreFileNamesBtn"
        Me.isIgnoreFileNamesBtn.Size = New System.Drawing.Size(123, 19)
        Me.isIgnoreFileNamesBtn.TabIndex = 8
        Me.isIgnoreFileNamesBtn.Text = "Ignore Filenames"
        Me.isIgnoreFileNamesBtn.UseVisualStyleBackColor = True
        '
        'isIgnoreRepeatWords
        '
        Me.isIgnoreRepeatWords.AutoSize = True
        Me.isIgnoreRepeatWords.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreRepeatWords.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreRepeatWords.Location = New System.Drawing.Point(560, 69)
        Me.isIgnoreRepeatWords.Name = "isIgnoreRepeatWords"
        Me.isIgnoreRepeatWords.Size = New System.Drawing.Size(143, 19)
        Me.isIgnoreRepeatWords.TabIndex = 9
        Me.isIgnoreRepeatWords.Text = "Ignore Repeat Words"
        Me.isIgnoreRepeatWords.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(122, 128)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 16)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "Speed:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(122, 78)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 16)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Speaker:"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.isIgnoreRepeatWords)
        Me.Panel7.Controls.Add(Me.isIgnoreFileNamesBtn)
        Me.Panel7.Controls.Add(Me.isIgnoreMixedDigitWordsBtn)
        Me.Panel7.Controls.Add(Me.isIgnoreMixedCapsWordsBtn)
        Me.Panel7.Controls.Add(Me.isIgnoreHyphenatedWordsBtn)
        Me.Panel7.Controls.Add(Me.isIgnoreHtmlTagsBtn)
        Me.Panel7.Controls.Add(Me.isIgnoreInternetAddressesBtn)
        Me.Panel7.Controls.Add(Me.isIgnoreFirstCapitalWordsBtn)
        Me.Panel7.Controls.Add(Me.isIgnoreAllCapitalWordsBtn)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Location = New System.Drawing.Point(12, 94)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(765, 263)
        Me.Panel7.TabIndex = 23
        '
        'isIgnoreMixedDigitWordsBtn
        '
        Me.isIgnoreMixedDigitWordsBtn.AutoSize = True
        Me.isIgnoreMixedDigitWordsBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreMixedDigitWordsBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreMixedDigitWordsBtn.Location = New System.Drawing.Point(309, 155)
        Me.isIgnoreMixedDigitWordsBtn.Name = "isIgnoreMixedDigitWordsBtn"
        Me.isIgnoreMixedDigitWordsBtn.Size = New System.Drawing.Size(161, 19)
        Me.isIgnoreMixedDigitWordsBtn.TabIndex = 7
        Me.isIgnoreMixedDigitWordsBtn.Text = "Ignore Mixed-digit Words" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.isIgnoreMixedDigitWordsBtn.UseVisualStyleBackColor = True
        '
        'isIgnoreMixedCapsWordsBtn
        '
        Me.isIgnoreMixedCapsWordsBtn.AutoSize = True
        Me.isIgnoreMixedCapsWordsBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreMixedCapsWordsBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreMixedCapsWordsBtn.Location = New System.Drawing.Point(309, 112)
        Me.isIgnoreMixedCapsWordsBtn.Name = "isIgnoreMixedCapsWordsBtn"
        Me.isIgnoreMixedCapsWordsBtn.Size = New System.Drawing.Size(165, 19)
        Me.isIgnoreMixedCapsWordsBtn.TabIndex = 6
        Me.isIgnoreMixedCapsWordsBtn.Text = "Ignore Mixed-caps Words"
        Me.isIgnoreMixedCapsWordsBtn.UseVisualStyleBackColor = True
        '
        'isIgnoreHyphenatedWordsBtn
        '
        Me.isIgnoreHyphenatedWordsBtn.AutoSize = True
        Me.isIgnoreHyphenatedWordsBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreHyphenatedWordsBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreHyphenatedWordsBtn.Location = New System.Drawing.Point(309, 69)
        Me.isIgnoreHyphenatedWordsBtn.Name = "isIgnoreHyphenatedWordsBtn"
        Me.isIgnoreHyphenatedWordsBtn.Size = New System.Drawing.Size(169, 19)
        Me.isIgnoreHyphenatedWordsBtn.TabIndex = 5
        Me.isIgnoreHyphenatedWordsBtn.Text = "Ignore Hyphenated Words"
        Me.isIgnoreHyphenatedWordsBtn.UseVisualStyleBackColor = True
        '
        'isIgnoreHtmlTagsBtn
        '
        Me.isIgnoreHtmlTagsBtn.AutoSize = True
        Me.isIgnoreHtmlTagsBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreHtmlTagsBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreHtmlTagsBtn.Location = New System.Drawing.Point(66, 201)
        Me.isIgnoreHtmlTagsBtn.Name = "isIgnoreHtmlTagsBtn"
        Me.isIgnoreHtmlTagsBtn.Size = New System.Drawing.Size(123, 19)
        Me.isIgnoreHtmlTagsBtn.TabIndex = 4
        Me.isIgnoreHtmlTagsBtn.Text = "Ignore HTML tags"
        Me.isIgnoreHtmlTagsBtn.UseVisualStyleBackColor = True
        '
        'isIgnoreInternetAddressesBtn
        '
        Me.isIgnoreInternetAddressesBtn.AutoSize = True
        Me.isIgnoreInternetAddressesBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreInternetAddressesBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreInternetAddressesBtn.Location = New System.Drawing.Point(66, 157)
        Me.isIgnoreInternetAddressesBtn.Name = "isIgnoreInternetAddressesBtn"
        Me.isIgnoreInternetAddressesBtn.Size = New System.Drawing.Size(167, 19)
        Me.isIgnoreInternetAddressesBtn.TabIndex = 3
        Me.isIgnoreInternetAddressesBtn.Text = "Ignore Internet Addresses"
        Me.isIgnoreInternetAddressesBtn.UseVisualStyleBackColor = True
        '
        'isIgnoreFirstCapitalWordsBtn
        '
        Me.isIgnoreFirstCapitalWordsBtn.AutoSize = True
        Me.isIgnoreFirstCapitalWordsBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreFirstCapitalWordsBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreFirstCapitalWordsBtn.Location = New System.Drawing.Point(66, 113)
        Me.isIgnoreFirstCapitalWordsBtn.Name = "isIgnoreFirstCapitalWordsBtn"
        Me.isIgnoreFirstCapitalWordsBtn.Size = New System.Drawing.Size(170, 19)
        Me.isIgnoreFirstCapitalWordsBtn.TabIndex = 2
        Me.isIgnoreFirstCapitalWordsBtn.Text = "Ignore First-Capital Words"
        Me.isIgnoreFirstCapitalWordsBtn.UseVisualStyleBackColor = True
        '
        'isIgnoreAllCapitalWordsBtn
        '
        Me.isIgnoreAllCapitalWordsBtn.AutoSize = True
        Me.isIgnoreAllCapitalWordsBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.isIgnoreAllCapitalWordsBtn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isIgnoreAllCapitalWordsBtn.Location = New System.Drawing.Point(66, 69)
        Me.isIgnoreAllCapitalWordsBtn.Name = "isIgnoreAllCapitalWordsBtn"
        Me.isIgnoreAllCapitalWordsBtn.Size = New System.Drawing.Size(161, 19)
        Me.isIgnoreAllCapitalWordsBtn.TabIndex = 1
        Me.isIgnoreAllCapitalWordsBtn.Text = "Ignore All-Capital  Words"
        Me.isIgnoreAllCapitalWordsBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(207, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SpellingCheck Options"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(20, 20)
        Me.Label53.Margin = New System.Windows.Forms.Padding(0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(262, 23)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Basic text to speech settings"
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(66, 169)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(50, 35)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 45
        Me.PictureBox11.TabStop = False
        '
        'CMBNetVoice
        '
        Me.CMBNetVoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBNetVoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMBNetVoice.FormattingEnabled = True
        Me.CMBNetVoice.Location = New System.Drawing.Point(401, 88)
        Me.CMBNetVoice.Name = "CMBNetVoice"
        Me.CMBNetVoice.Size = New System.Drawing.Size(180, 23)
        Me.CMBNetVoice.TabIndex = 50
        Me.CMBNetVoice.Visible = False
        '
        'CMBLang
        '
        Me.CMBLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBLang.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMBLang.FormattingEnabled = True
        Me.CMBLang.Location = New System.Drawing.Point(401, 59)
        Me.CMBLang.Name = "CMBLang"
        Me.CMBLang.Size = New System.Drawing.Size(180, 23)
        Me.CMBLang.TabIndex = 49
        Me.CMBLang.Visible = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(369, 87)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(18, 1)
        Me.Label39.TabIndex = 48
        '
        'comselect
        '
        Me.comselect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comselect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comselect.FormattingEnabled = True
        Me.comselect.Location = New System.Drawing.Point(233, 74)
        Me.comselect.Name = "comselect"
        Me.comselect.Size = New System.Drawing.Size(123, 23)
        Me.comselect.TabIndex = 47
        '
        'CmbReader
        '
        Me.CmbReader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReader.DropDownWidth = 200
        Me.CmbReader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbReader.FormattingEnabled = True
        Me.CmbReader.Location = New System.Drawing.Point(401, 74)
        Me.CmbReader.Name = "CmbReader"
        Me.CmbReader.Size = New System.Drawing.Size(180, 23)
        Me.CmbReader.TabIndex = 46
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.CMBNetVoice)
        Me.Panel1.Controls.Add(Me.CMBLang)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.comselect)
        Me.Panel1.Controls.Add(Me.CmbReader)
        Me.Panel1.Controls.Add(Me.PictureBox11)
        Me.Panel1.Controls.Add(Me.PictureBox10)
        Me.Panel1.Controls.Add(Me.PictureBox9)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.GTrackBar3)
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Location = New System.Drawing.Point(12, 94)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(765, 263)
        Me.Panel1.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(506, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "(How to uninstall firefox totally)"
        Me.Label5.Visible = False
        '
        'ChkFireFoxBar
        '
        Me.ChkFireFoxBar.AutoSize = True
        Me.ChkFireFoxBar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkFireFoxBar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFireFoxBar.Location = New System.Drawing.Point(343, 113)
        Me.ChkFireFoxBar.Name = "ChkFireFoxBar"
        Me.ChkFireFoxBar.Size = New System.Drawing.Size(140, 19)
        Me.ChkFireFoxBar.TabIndex = 7
        Me.ChkFireFoxBar.Text = "Show Firefox Toolbar"
        Me.ChkFireFoxBar.UseVisualStyleBackColor = True
        Me.ChkFireFoxBar.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.ChkFireFoxBar)
        Me.Panel5.Controls.Add(Me.chkIEHighlight)
        Me.Panel5.Controls.Add(Me.ChkOutlookbar)
        Me.Panel5.Controls.Add(Me.ChkPPTbar)
        Me.Panel5.Controls.Add(Me.ChkExcelbar)
        Me.Panel5.Controls.Add(Me.ChkWordbar)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(12, 94)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(765, 263)
        Me.Panel5.TabIndex = 25
        '
        'chkIEHighlight
        '
        Me.chkIEHighlight.AutoSize = True
        Me.chkIEHighlight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIEHighlight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIEHighlight.Location = New System.Drawing.Point(343, 69)
        Me.chkIEHighlight.Name = "chkIEHighlight"
        Me.chkIEHighlight.Size = New System.Drawing.Size(176, 19)
        Me.chkIEHighlight.TabIndex = 6
        Me.chkIEHighlight.Text = "Enable IE Highlight Feature"
        Me.chkIEHighlight.UseVisualStyleBackColor = True
        Me.chkIEHighlight.Visible = False
        '
        'ChkOutlookbar
        '
        Me.ChkOutlookbar.AutoSize = True
        Me.ChkOutlookbar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkOutlookbar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOutlookbar.Location = New System.Drawing.Point(66, 157)
        Me.ChkOutlookbar.Name = "ChkOutlookbar"
        Me.ChkOutlookbar.Size = New System.Drawing.Size(166, 19)
        Me.ChkOutlookbar.TabIndex = 5
        Me.ChkOutlookbar.Text = "Show MS Outlook Toolbar"
        Me.ChkOutlookbar.UseVisualStyleBackColor = True
        '
        'ChkPPTbar
        '
        Me.ChkPPTbar.AutoSize = True
        Me.ChkPPTbar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkPPTbar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPPTbar.Location = New System.Drawing.Point(66, 113)
        Me.ChkPPTbar.Name = "ChkPPTbar"
        Me.ChkPPTbar.Size = New System.Drawing.Size(187, 19)
        Me.ChkPPTbar.TabIndex = 4
        Me.ChkPPTbar.Text = "Show MS PowerPoint Toolbar"
        Me.ChkPPTbar.UseVisualStyleBackColor = True
        '
        'ChkExcelbar
        '
        Me.ChkExcelbar.AutoSize = True
        Me.ChkExcelbar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkExcelbar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkExcelbar.Location = New System.Drawing.Point(66, 201)
        Me.ChkExcelbar.Name = "ChkExcelbar"
        Me.ChkExcelbar.Size = New System.Drawing.Size(153, 19)
        Me.ChkExcelbar.TabIndex = 3
        Me.ChkExcelbar.Text = "Show MS Excel Toolbar"
        Me.ChkExcelbar.UseVisualStyleBackColor = True
        Me.ChkExcelbar.Visible = False
        '
        'ChkWordbar
        '
        Me.ChkWordbar.AutoSize = True
        Me.ChkWordbar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkWordbar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkWordbar.Location = New System.Drawing.Point(66, 69)
        Me.ChkWordbar.Name = "ChkWordbar"
        Me.ChkWordbar.Size = New System.Drawing.Size(153, 19)
        Me.ChkWordbar.TabIndex = 2
        Me.ChkWordbar.Text = "Show MS Word Toolbar"
        Me.ChkWordbar.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(182, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(289, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Note: The toolbars are only available in paid version"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(149, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Toolbar settings"
        '
        'ChkLetter
        '
        Me.ChkLetter.AutoSize = True
        Me.ChkLetter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkLetter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkLetter.Location = New System.Drawing.Point(66, 69)
        Me.ChkLetter.Name = "ChkLetter"
        Me.ChkLetter.Size = New System.Drawing.Size(286, 19)
        Me.ChkLetter.TabIndex = 1
        Me.ChkLetter.Text = "By Letter: Read aloud when every letter pressed"
        Me.ChkLetter.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Typing Echo Settings"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.ChkSentence)
        Me.Panel6.Controls.Add(Me.ChkWord)
        Me.Panel6.Controls.Add(Me.ChkLetter)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Location = New System.Drawing.Point(12, 94)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(765, 263)
        Me.Panel6.TabIndex = 24
        '
        'ChkSentence
        '
        Me.ChkSentence.AutoSize = True
        Me.ChkSentence.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkSentence.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSentence.Location = New System.Drawing.Point(66, 163)
        Me.ChkSentence.Name = "ChkSentence"
        Me.ChkSentence.Size = New System.Drawing.Size(328, 19)
        Me.ChkSentence.TabIndex = 3
        Me.ChkSentence.Text = "By sentence: Read aloud when every sentence finished"
        Me.ChkSentence.UseVisualStyleBackColor = True
        '
        'ChkWord
        '
        Me.ChkWord.AutoSize = True
        Me.ChkWord.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChkWord.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkWord.Location = New System.Drawing.Point(66, 116)
        Me.ChkWord.Name = "ChkWord"
        Me.ChkWord.Size = New System.Drawing.Size(282, 19)
        Me.ChkWord.TabIndex = 2
        Me.ChkWord.Text = "By Word: Read aloud when every word finished" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ChkWord.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Controls.Add(Me.closebtn)
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(799, 53)
        Me.Panel9.TabIndex = 39
        '
        'closebtn
        '
        Me.closebtn.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup29.DisableImagePath = Nothing
        ImageGroup29.DownImagePath = Nothing
        ImageGroup29.HoverImagePath = Nothing
        ImageGroup29.NormalImagePath = Nothing
        ImageGroup29.NotifyImagePath = Nothing
        ImageGroup29.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = ImageGroup29
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(752, 11)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 36
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'picok
        '
        Me.picok.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup13.DisableImagePath = Nothing
        ImageGroup13.DownImagePath = Nothing
        ImageGroup13.HoverImagePath = Nothing
        ImageGroup13.NormalImagePath = Nothing
        ImageGroup13.NotifyImagePath = Nothing
        ImageGroup13.SelectedImagePath = Nothing
        Me.picok.DefaultImageGroup = ImageGroup13
        Me.picok.IsNotify = False
        Me.picok.IsSelected = False
        Me.picok.Location = New System.Drawing.Point(651, 363)
        Me.picok.Name = "picok"
        Me.picok.Size = New System.Drawing.Size(125, 50)
        Me.picok.TabIndex = 38
        Me.picok.UseVisualStyleBackColor = True
        '
        'piccancel
        '
        Me.piccancel.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup14.DisableImagePath = Nothing
        ImageGroup14.DownImagePath = Nothing
        ImageGroup14.HoverImagePath = Nothing
        ImageGroup14.NormalImagePath = Nothing
        ImageGroup14.NotifyImagePath = Nothing
        ImageGroup14.SelectedImagePath = Nothing
        Me.piccancel.DefaultImageGroup = ImageGroup14
        Me.piccancel.IsNotify = False
        Me.piccancel.IsSelected = False
        Me.piccancel.Location = New System.Drawing.Point(521, 363)
        Me.piccancel.Name = "piccancel"
        Me.piccancel.Size = New System.Drawing.Size(125, 50)
        Me.piccancel.TabIndex = 37
        Me.piccancel.UseVisualStyleBackColor = True
        Me.piccancel.Visible = False
        '
        'PicSc
        '
        Me.PicSc.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup15.DisableImagePath = Nothing
        ImageGroup15.DownImagePath = Nothing
        ImageGroup15.HoverImagePath = Nothing
        ImageGroup15.NormalImagePath = Nothing
        ImageGroup15.NotifyImagePath = Nothing
        ImageGroup15.SelectedImagePath = Nothing
        Me.PicSc.DefaultImageGroup = ImageGroup15
        Me.PicSc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.PicSc.IsNotify = False
        Me.PicSc.IsSelected = False
        Me.PicSc.Location = New System.Drawing.Point(636, 54)
        Me.PicSc.Name = "PicSc"
        Me.PicSc.Size = New System.Drawing.Size(130, 35)
        Me.PicSc.TabIndex = 35
        Me.PicSc.Text = "NaTexturedButton1"
        Me.PicSc.UseVisualStyleBackColor = True
        '
        'picte
        '
        Me.picte.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup16.DisableImagePath = Nothing
        ImageGroup16.DownImagePath = Nothing
        ImageGroup16.HoverImagePath = Nothing
        ImageGroup16.NormalImagePath = Nothing
        ImageGroup16.NotifyImagePath = Nothing
        ImageGroup16.SelectedImagePath = Nothing
        Me.picte.DefaultImageGroup = ImageGroup16
        Me.picte.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.picte.IsNotify = False
        Me.picte.IsSelected = False
        Me.picte.Location = New System.Drawing.Point(532, 54)
        Me.picte.Name = "picte"
        Me.picte.Size = New System.Drawing.Size(100, 35)
        Me.picte.TabIndex = 34
        Me.picte.Text = "NaTexturedButton1"
        Me.picte.UseVisualStyleBackColor = True
        '
        'pictoolbar
        '
        Me.pictoolbar.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup17.DisableImagePath = Nothing
        ImageGroup17.DownImagePath = Nothing
        ImageGroup17.HoverImagePath = Nothing
        ImageGroup17.NormalImagePath = Nothing
        ImageGroup17.NotifyImagePath = Nothing
        ImageGroup17.SelectedImagePath = Nothing
        Me.pictoolbar.DefaultImageGroup = ImageGroup17
        Me.pictoolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.pictoolbar.IsNotify = False
        Me.pictoolbar.IsSelected = False
        Me.pictoolbar.Location = New System.Drawing.Point(428, 54)
        Me.pictoolbar.Name = "pictoolbar"
        Me.pictoolbar.Size = New System.Drawing.Size(100, 35)
        Me.pictoolbar.TabIndex = 33
        Me.pictoolbar.Text = "NaTexturedButton1"
        Me.pictoolbar.UseVisualStyleBackColor = True
        '
        'pichotkey
        '
        Me.pichotkey.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup18.DisableImagePath = Nothing
        ImageGroup18.DownImagePath = Nothing
        ImageGroup18.HoverImagePath = Nothing
        ImageGroup18.NormalImagePath = Nothing
        ImageGroup18.NotifyImagePath = Nothing
        ImageGroup18.SelectedImagePath = Nothing
        Me.pichotkey.DefaultImageGroup = ImageGroup18
        Me.pichotkey.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.pichotkey.IsNotify = False
        Me.pichotkey.IsSelected = False
        Me.pichotkey.Location = New System.Drawing.Point(324, 54)
        Me.pichotkey.Name = "pichotkey"
        Me.pichotkey.Size = New System.Drawing.Size(100, 35)
        Me.pichotkey.TabIndex = 32
        Me.pichotkey.Text = "NaTexturedButton1"
        Me.pichotkey.UseVisualStyleBackColor = True
        '
        'picdisplay
        '
        Me.picdisplay.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup19.DisableImagePath = Nothing
        ImageGroup19.DownImagePath = Nothing
        ImageGroup19.HoverImagePath = Nothing
        ImageGroup19.NormalImagePath = Nothing
        ImageGroup19.NotifyImagePath = Nothing
        ImageGroup19.SelectedImagePath = Nothing
        Me.picdisplay.DefaultImageGroup = ImageGroup19
        Me.picdisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.picdisplay.IsNotify = False
        Me.picdisplay.IsSelected = False
        Me.picdisplay.Location = New System.Drawing.Point(220, 54)
        Me.picdisplay.Name = "picdisplay"
        Me.picdisplay.Size = New System.Drawing.Size(100, 35)
        Me.picdisplay.TabIndex = 31
        Me.picdisplay.Text = "NaTexturedButton1"
        Me.picdisplay.UseVisualStyleBackColor = True
        '
        'pictexttomp3
        '
        Me.pictexttomp3.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup20.DisableImagePath = Nothing
        ImageGroup20.DownImagePath = Nothing
        ImageGroup20.HoverImagePath = Nothing
        ImageGroup20.NormalImagePath = Nothing
        ImageGroup20.NotifyImagePath = Nothing
        ImageGroup20.SelectedImagePath = Nothing
        Me.pictexttomp3.DefaultImageGroup = ImageGroup20
        Me.pictexttomp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.pictexttomp3.IsNotify = False
        Me.pictexttomp3.IsSelected = False
        Me.pictexttomp3.Location = New System.Drawing.Point(116, 54)
        Me.pictexttomp3.Name = "pictexttomp3"
        Me.pictexttomp3.Size = New System.Drawing.Size(100, 35)
        Me.pictexttomp3.TabIndex = 30
        Me.pictexttomp3.Text = "NaTexturedButton1"
        Me.pictexttomp3.UseVisualStyleBackColor = True
        '
        'picgeneral
        '
        Me.picgeneral.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup21.DisableImagePath = Nothing
        ImageGroup21.DownImagePath = Nothing
        ImageGroup21.HoverImagePath = Nothing
        ImageGroup21.NormalImagePath = Nothing
        ImageGroup21.NotifyImagePath = Nothing
        ImageGroup21.SelectedImagePath = Nothing
        Me.picgeneral.DefaultImageGroup = ImageGroup21
        Me.picgeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.picgeneral.IsNotify = False
        Me.picgeneral.IsSelected = False
        Me.picgeneral.Location = New System.Drawing.Point(12, 54)
        Me.picgeneral.Name = "picgeneral"
        Me.picgeneral.Size = New System.Drawing.Size(100, 35)
        Me.picgeneral.TabIndex = 29
        Me.picgeneral.Text = "NaTexturedButton1"
        Me.picgeneral.UseVisualStyleBackColor = True
        '
        'FrmMainSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(800, 420)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.picok)
        Me.Controls.Add(Me.piccancel)
        Me.Controls.Add(Me.PicSc)
        Me.Controls.Add(Me.picte)
        Me.Controls.Add(Me.pictoolbar)
        Me.Controls.Add(Me.pichotkey)
        Me.Controls.Add(Me.picdisplay)
        Me.Controls.Add(Me.pictexttomp3)
        Me.Controls.Add(Me.picgeneral)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMainSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.picHighlight.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picBackColor.ResumeLayout(False)
        Me.picForeColor.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
