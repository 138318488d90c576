<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAccount))
        Dim ImageGroup1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim ImageGroup2 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblSubscription = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.linkMoreInfo = New System.Windows.Forms.LinkLabel()
        Me.LogoutBtn = New NaTexturedButton()
        Me.closebtn = New NaTexturedButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkCheckOut = New System.Windows.Forms.LinkLabel()
        Me.panelSubscription = New System.Windows.Forms.Panel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSubscription.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(32, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "User Email:"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.BackColor = System.Drawing.Color.White
        Me.lblEmail.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblEmail.Location = New System.Drawing.Point(147, 75)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(0, 16)
        Me.lblEmail.TabIndex = 12
        '
        'lblSubscription
        '
        Me.lblSubscription.BackColor = System.Drawing.Color.White
        Me.lblSubscription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubscription.ForeColor = System.Drawing.Color.Gray
        Me.lblSubscription.Location = New System.Drawing.Point(21, 9)
        Me.lblSubscription.Name = "lblSubscription"
        Me.lblSubscription.Size = New System.Drawing.Size(502, 41)
        Me.lblSubscription.TabIndex = 14
        Me.lblSubscription.Text = "To unlock more than 30 online voices with complimentary iPhone, iPad and Android " & _
    "mobile apps, you may consider subscribing to our Cloud account. "
        Me.lblSubscription.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(206, 610)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(160, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'linkMoreInfo
        '
        Me.linkMoreInfo.AutoSize = True
        Me.linkMoreInfo.BackColor = System.Drawing.Color.White
        Me.linkMoreInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkMoreInfo.Location = New System.Drawing.Point(433, 76)
        Me.linkMoreInfo.Name = "linkMoreInfo"
        Me.linkMoreInfo.Size = New System.Drawing.Size(99, 15)
        Me.linkMoreInfo.TabIndex = 17
        Me.linkMoreInfo.TabStop = True
        Me.linkMoreInfo.Text = "More information"
        '
        'LogoutBtn
        '
        Me.LogoutBtn.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup1.DisableImagePath = Nothing
        ImageGroup1.DownImagePath = Nothing
        ImageGroup1.HoverImagePath = Nothing
        ImageGroup1.NormalImagePath = Nothing
        ImageGroup1.NotifyImagePath = Nothing
        ImageGroup1.SelectedImagePath = Nothing
        Me.LogoutBtn.DefaultImageGroup = ImageGroup1
        Me.LogoutBtn.IsNotify = False
        Me.LogoutBtn.IsSelected = False
        Me.LogoutBtn.Location = New System.Drawing.Point(469, 176)
        Me.LogoutBtn.Name = "LogoutBtn"
        Me.LogoutBtn.Size = New System.Drawing.Size(96, 43)
        Me.LogoutBtn.TabIndex = 8
        Me.LogoutBtn.UseVisualStyleBackColor = True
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
        Me.closebtn.Location = New System.Drawing.Point(530, 12)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 4
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(21, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(358, 15)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "We provide great discounts for existing customers, find out more"
        Me.Label1.Visible = False
        '
        'LinkCheckOut
        '
        Me.LinkCheckOut.AutoSize = True
        Me.LinkCheckOut.BackColor = System.Drawing.Color.White
        Me.LinkCheckOut.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkCheckOut.Location = New System.Drawing.Point(385, 50)
        Me.LinkCheckOut.Name = "LinkCheckOut"
        Me.LinkCheckOut.Size = New System.Drawing.Size(32, 15)
        Me.LinkCheckOut.TabIndex = 19
        Me.LinkCheckOut.TabStop = True
        Me.LinkCheckOut.Text = "here"
        Me.LinkCheckOut.Visible = False
        '
        'panelSubscription
        '
        Me.panelSubscription.BackColor = System.Drawing.Color.White
        Me.panelSubscription.Controls.Add(Me.lblSubscription)
        Me.panelSubscription.Controls.Add(Me.LinkCheckOut)
        Me.panelSubscription.Controls.Add(Me.Label1)
        Me.panelSubscription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelSubscription.Location = New System.Drawing.Point(11, 97)
        Me.panelSubscription.Margin = New System.Windows.Forms.Padding(0)
        Me.panelSubscription.Name = "panelSubscription"
        Me.panelSubscription.Size = New System.Drawing.Size(554, 69)
        Me.panelSubscription.TabIndex = 20
        '
        'FrmAccount
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(572, 224)
        Me.Controls.Add(Me.panelSubscription)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.linkMoreInfo)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LogoutBtn)
        Me.Controls.Add(Me.closebtn)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Account"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSubscription.ResumeLayout(False)
        Me.panelSubscription.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents closebtn As NaTexturedButton
    Friend WithEvents LogoutBtn As NaTexturedButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblSubscription As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents linkMoreInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkCheckOut As System.Windows.Forms.LinkLabel
    Friend WithEvents panelSubscription As System.Windows.Forms.Panel
End Class
