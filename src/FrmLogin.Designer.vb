<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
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
        Dim ImageGroup1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim ImageGroup2 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim ImageGroup3 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLogin))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.closebtn = New RalveRel.NaTexturedButton
        Me.facebookbtn = New RalveRel.NaTexturedButton
        Me.LoginBtn = New RalveRel.NaTexturedButton
        Me.linkForgot = New System.Windows.Forms.LinkLabel
        Me.linkSignUp = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(121, 246)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(325, 104)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(232, 259)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 21)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(232, 317)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(200, 21)
        Me.TextBox2.TabIndex = 2
        '
        'closebtn
        '
        ImageGroup1.DisableImagePath = Nothing
        ImageGroup1.DownImagePath = Nothing
        ImageGroup1.HoverImagePath = Nothing
        ImageGroup1.NormalImagePath = Nothing
        ImageGroup1.NotifyImagePath = Nothing
        ImageGroup1.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = ImageGroup1
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(530, 12)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 3
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'facebookbtn
        '
        Me.facebookbtn.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup2.DisableImagePath = Nothing
        ImageGroup2.DownImagePath = Nothing
        ImageGroup2.HoverImagePath = Nothing
        ImageGroup2.NormalImagePath = Nothing
        ImageGroup2.NotifyImagePath = Nothing
        ImageGroup2.SelectedImagePath = Nothing
        Me.facebookbtn.DefaultImageGroup = ImageGroup2
        Me.facebookbtn.IsNotify = False
        Me.facebookbtn.IsSelected = False
        Me.facebookbtn.Location = New System.Drawing.Point(116, 98)
        Me.facebookbtn.Name = "facebookbtn"
        Me.facebookbtn.Size = New System.Drawing.Size(330, 54)
        Me.facebookbtn.TabIndex = 4
        Me.facebookbtn.UseVisualStyleBackColor = True
        '
        'LoginBtn
        '
        Me.LoginBtn.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup3.DisableImagePath = Nothing
        ImageGroup3.DownImagePath = Nothing
        ImageGroup3.HoverImagePath = Nothing
        ImageGroup3.NormalImagePath = Nothing
        ImageGroup3.NotifyImagePath = Nothing
        ImageGroup3.SelectedImagePath = Nothing
        Me.LoginBtn.DefaultImageGroup = ImageGroup3
        Me.LoginBtn.IsNotify = False
        Me.LoginBtn.IsSelected = False
        Me.LoginBtn.Location = New System.Drawing.Point(326, 367)
        Me.LoginBtn.Name = "LoginBtn"
        Me.LoginBtn.Size = New System.Drawing.Size(120, 50)
        Me.LoginBtn.TabIndex = 7
        Me.LoginBtn.UseVisualStyleBackColor = True
        '
        'linkForgot
        '
        Me.linkForgot.AutoSize = True
        Me.linkForgot.BackColor = System.Drawing.Color.Transparent
        Me.linkForgot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkForgot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkForgot.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkForgot.LinkColor = System.Drawing.Color.DimGray
        Me.linkForgot.Location = New System.Drawing.Point(122, 387)
        Me.linkForgot.Name = "linkForgot"
        Me.linkForgot.Size = New System.Drawing.Size(134, 15)
        Me.linkForgot.TabIndex = 8
        Me.linkForgot.TabStop = True
        Me.linkForgot.Text = "Forgot your Password?"
        '
        'linkSignUp
        '
        Me.linkSignUp.AutoSize = True
        Me.linkSignUp.BackColor = System.Drawing.Color.Transparent
        Me.linkSignUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkSignUp.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkSignUp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkSignUp.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.linkSignUp.Location = New System.Drawing.Point(309, 467)
        Me.linkSignUp.Name = "linkSignUp"
        Me.linkSignUp.Size = New System.Drawing.Size(98, 16)
        Me.linkSignUp.TabIndex = 9
        Me.linkSignUp.TabStop = True
        Me.linkSignUp.Text = "Sign up here"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(122, 467)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Don't have an account yet?"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(139, 262)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 15)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Email"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(139, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Password"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmLogin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(572, 543)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.linkSignUp)
        Me.Controls.Add(Me.linkForgot)
        Me.Controls.Add(Me.LoginBtn)
        Me.Controls.Add(Me.facebookbtn)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log in"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents closebtn As RalveRel.NaTexturedButton
    Friend WithEvents facebookbtn As RalveRel.NaTexturedButton
    Friend WithEvents LoginBtn As RalveRel.NaTexturedButton
    Friend WithEvents linkForgot As System.Windows.Forms.LinkLabel
    Friend WithEvents linkSignUp As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
