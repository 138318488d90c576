<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSignup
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
        Dim DallaRix As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim DallaRix1 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim DallaRix2 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim DallaRix3 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSignup))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CloseBtn = New RalveRel.NaTexturedButton()
        Me.Facebookbtn = New RalveRel.NaTexturedButton()
        Me.SignBtn = New RalveRel.NaTexturedButton()
        Me.kuangbtn = New RalveRel.NaTexturedButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.link_agreement = New System.Windows.Forms.LinkLabel()
        Me.linkLogin = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(123, 246)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(324, 219)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(264, 260)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(169, 21)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(264, 317)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(169, 21)
        Me.TextBox2.TabIndex = 2
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(264, 374)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox3.Size = New System.Drawing.Size(169, 21)
        Me.TextBox3.TabIndex = 3
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(264, 431)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox4.Size = New System.Drawing.Size(169, 21)
        Me.TextBox4.TabIndex = 4
        '
        'CloseBtn
        '
        DallaRix.DisableImagePath = Nothing
        DallaRix.DownImagePath = Nothing
        DallaRix.HoverImagePath = Nothing
        DallaRix.NormalImagePath = Nothing
        DallaRix.NotifyImagePath = Nothing
        DallaRix.SelectedImagePath = Nothing
        Me.CloseBtn.DefaultImageGroup = DallaRix
        Me.CloseBtn.IsNotify = False
        Me.CloseBtn.IsSelected = False
        Me.CloseBtn.Location = New System.Drawing.Point(530, 12)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(30, 30)
        Me.CloseBtn.TabIndex = 15
        Me.CloseBtn.UseVisualStyleBackColor = True
        '
        'Facebookbtn
        '
        DallaRix1.DisableImagePath = Nothing
        DallaRix1.DownImagePath = Nothing
        DallaRix1.HoverImagePath = Nothing
        DallaRix1.NormalImagePath = Nothing
        DallaRix1.NotifyImagePath = Nothing
        DallaRix1.SelectedImagePath = Nothing
        Me.Facebookbtn.DefaultImageGroup = DallaRix1
        Me.Facebookbtn.IsNotify = False
        Me.Facebookbtn.IsSelected = False
        Me.Facebookbtn.Location = New System.Drawing.Point(124, 116)
        Me.Facebookbtn.Name = "Facebookbtn"
        Me.Facebookbtn.Size = New System.Drawing.Size(330, 54)
        Me.Facebookbtn.TabIndex = 9
        Me.Facebookbtn.UseVisualStyleBackColor = True
        '
        'SignBtn
        '
        DallaRix2.DisableImagePath = Nothing
        DallaRix2.DownImagePath = Nothing
        DallaRix2.HoverImagePath = Nothing
        DallaRix2.NormalImagePath = Nothing
        DallaRix2.NotifyImagePath = Nothing
        DallaRix2.SelectedImagePath = Nothing
        Me.SignBtn.DefaultImageGroup = DallaRix2
        Me.SignBtn.IsNotify = False
        Me.SignBtn.IsSelected = False
        Me.SignBtn.Location = New System.Drawing.Point(328, 482)
        Me.SignBtn.Name = "SignBtn"
        Me.SignBtn.Size = New System.Drawing.Size(120, 50)
        Me.SignBtn.TabIndex = 11
        Me.SignBtn.UseVisualStyleBackColor = True
        '
        'kuangbtn
        '
        DallaRix3.DisableImagePath = Nothing
        DallaRix3.DownImagePath = Nothing
        DallaRix3.HoverImagePath = Nothing
        DallaRix3.NormalImagePath = Nothing
        DallaRix3.NotifyImagePath = Nothing
        DallaRix3.SelectedImagePath = Nothing
        Me.kuangbtn.DefaultImageGroup = DallaRix3
        Me.kuangbtn.IsNotify = False
        Me.kuangbtn.IsSelected = False
        Me.kuangbtn.Location = New System.Drawing.Point(123, 499)
        Me.kuangbtn.Name = "kuangbtn"
        Me.kuangbtn.Size = New System.Drawing.Size(21, 21)
        Me.kuangbtn.TabIndex = 10
        Me.kuangbtn.Text = "PicButton1"
        Me.kuangbtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.5!)
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(163, 573)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 20)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Already have an account ? Back to "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.PictureBox5)
        Me.Panel4.Location = New System.Drawing.Point(40, 77)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(493, 522)
        Me.Panel4.TabIndex = 47
        Me.Panel4.Visible = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(29, 244)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(443, 199)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "An activation email has been sent to your email address, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "please check your inbox or junk/spam folder."
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(212, 118)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(63, 62)
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'link_agreement
        '
        Me.link_agreement.AutoSize = True
        Me.link_agreement.BackColor = System.Drawing.Color.Transparent
        Me.link_agreement.Cursor = System.Windows.Forms.Cursors.Hand
        Me.link_agreement.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.link_agreement.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.link_agreement.LinkColor = System.Drawing.Color.DimGray
        Me.link_agreement.Location = New System.Drawing.Point(150, 503)
        Me.link_agreement.Name = "link_agreement"
        Me.link_agreement.Size = New System.Drawing.Size(168, 15)
        Me.link_agreement.TabIndex = 5
        Me.link_agreement.TabStop = True
        Me.link_agreement.Text = "I agree to the terms of service"
        '
        'linkLogin
        '
        Me.linkLogin.AutoSize = True
        Me.linkLogin.BackColor = System.Drawing.Color.Transparent
        Me.linkLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkLogin.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkLogin.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkLogin.LinkColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.linkLogin.Location = New System.Drawing.Point(397, 575)
        Me.linkLogin.Name = "linkLogin"
        Me.linkLogin.Size = New System.Drawing.Size(51, 16)
        Me.linkLogin.TabIndex = 6
        Me.linkLogin.TabStop = True
        Me.linkLogin.Text = "Log in"
        Me.linkLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(135, 263)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 15)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Username"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(135, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 15)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Email"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(135, 377)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Password"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(135, 434)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 15)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Confirm Password"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmSignup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(572, 647)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SignBtn)
        Me.Controls.Add(Me.link_agreement)
        Me.Controls.Add(Me.linkLogin)
        Me.Controls.Add(Me.Facebookbtn)
        Me.Controls.Add(Me.kuangbtn)
        Me.Controls.Add(Me.CloseBtn)
        Me.Controls.Add(Me.PictureBox1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmSignup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sign up"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CloseBtn As RalveRel.NaTexturedButton
    Friend WithEvents Facebookbtn As RalveRel.NaTexturedButton
    Friend WithEvents SignBtn As RalveRel.NaTexturedButton
    Friend WithEvents kuangbtn As RalveRel.NaTexturedButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents link_agreement As System.Windows.Forms.LinkLabel
    Friend WithEvents linkLogin As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
