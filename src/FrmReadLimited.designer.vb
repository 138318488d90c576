<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReadLimited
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
        Dim NaTexturedButton1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton2 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim NaTexturedButton3 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReadLimited))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbReader = New System.Windows.Forms.ComboBox()
        Me.closebtn = New NaTexturedButton()
        Me.Btnlocalvoice = New NaTexturedButton()
        Me.BtnUpgrade = New NaTexturedButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(68, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(707, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sorry, you have reached the 5,000 characters daily limit."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(394, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 58)
        Me.Label4.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Silver
        Me.Label5.Location = New System.Drawing.Point(377, 238)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 19)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "OR"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(394, 270)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1, 112)
        Me.Label6.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(65, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Free Voices"
        '
        'CmbReader
        '
        Me.CmbReader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbReader.FormattingEnabled = True
        Me.CmbReader.Location = New System.Drawing.Point(68, 204)
        Me.CmbReader.Name = "CmbReader"
        Me.CmbReader.Size = New System.Drawing.Size(233, 23)
        Me.CmbReader.TabIndex = 14
        '
        'closebtn
        '
        Me.closebtn.Cursor = System.Windows.Forms.Cursors.Hand
        NaTexturedButton1.DisableImagePath = Nothing
        NaTexturedButton1.DownImagePath = Nothing
        NaTexturedButton1.HoverImagePath = Nothing
        NaTexturedButton1.NormalImagePath = Nothing
        NaTexturedButton1.NotifyImagePath = Nothing
        NaTexturedButton1.SelectedImagePath = Nothing
        Me.closebtn.DefaultImageGroup = NaTexturedButton1
        Me.closebtn.IsNotify = False
        Me.closebtn.IsSelected = False
        Me.closebtn.Location = New System.Drawing.Point(780, 12)
        Me.closebtn.Name = "closebtn"
        Me.closebtn.Size = New System.Drawing.Size(30, 30)
        Me.closebtn.TabIndex = 15
        Me.closebtn.UseVisualStyleBackColor = True
        '
        'Btnlocalvoice
        '
        Me.Btnlocalvoice.Cursor = System.Windows.Forms.Cursors.Hand
        NaTexturedButton2.DisableImagePath = Nothing
        NaTexturedButton2.DownImagePath = Nothing
        NaTexturedButton2.HoverImagePath = Nothing
        NaTexturedButton2.NormalImagePath = Nothing
        NaTexturedButton2.NotifyImagePath = Nothing
        NaTexturedButton2.SelectedImagePath = Nothing
        Me.Btnlocalvoice.DefaultImageGroup = NaTexturedButton2
        Me.Btnlocalvoice.IsNotify = False
        Me.Btnlocalvoice.IsSelected = False
        Me.Btnlocalvoice.Location = New System.Drawing.Point(68, 245)
        Me.Btnlocalvoice.Name = "Btnlocalvoice"
        Me.Btnlocalvoice.Size = New System.Drawing.Size(153, 46)
        Me.Btnlocalvoice.TabIndex = 13
        Me.Btnlocalvoice.Text = "NaTexturedButton1"
        Me.Btnlocalvoice.UseVisualStyleBackColor = True
        '
        'BtnUpgrade
        '
        Me.BtnUpgrade.Cursor = System.Windows.Forms.Cursors.Hand
        NaTexturedButton3.DisableImagePath = Nothing
        NaTexturedButton3.DownImagePath = Nothing
        NaTexturedButton3.HoverImagePath = Nothing
        NaTexturedButton3.NormalImagePath = Nothing
        NaTexturedButton3.NotifyImagePath = Nothing
        NaTexturedButton3.SelectedImagePath = Nothing
        Me.BtnUpgrade.DefaultImageGroup = NaTexturedButton3
        Me.BtnUpgrade.IsNotify = False
        Me.BtnUpgrade.IsSelected = False
        Me.BtnUpgrade.Location = New System.Drawing.Point(442, 357)
        Me.BtnUpgrade.Name = "BtnUpgrade"
        Me.BtnUpgrade.Size = New System.Drawing.Size(118, 37)
        Me.BtnUpgrade.TabIndex = 10
        Me.BtnUpgrade.Text = "NaTexturedButton1"
        Me.BtnUpgrade.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(68, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(707, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "You can continue to use free voices or upgrade to paid version."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(425, 152)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(330, 180)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'FrmReadLimited
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(822, 427)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.closebtn)
        Me.Controls.Add(Me.CmbReader)
        Me.Controls.Add(Me.Btnlocalvoice)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnUpgrade)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmReadLimited"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnUpgrade As NaTexturedButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btnlocalvoice As NaTexturedButton
    Friend WithEvents CmbReader As System.Windows.Forms.ComboBox
    Friend WithEvents closebtn As NaTexturedButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
