<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAD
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAD))
    Dim resources1 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
    Dim resources2 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.cmdContinue = New System.Windows.Forms.Label()
    Me.Btnorder = New RalveRel.NaTexturedButton()
    Me.Btnlater = New RalveRel.NaTexturedButton()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.White
    Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.Label1.Location = New System.Drawing.Point(41, 30)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(619, 25)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "We are thrilled to introduce you some exciting upgrades!"
    '
    'Timer1
    '
    Me.Timer1.Interval = 1000
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(45, 76)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(336, 311)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox1.TabIndex = 4
    Me.PictureBox1.TabStop = False
    '
    'cmdContinue
    '
    Me.cmdContinue.BackColor = System.Drawing.Color.White
    Me.cmdContinue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdContinue.Location = New System.Drawing.Point(433, 311)
    Me.cmdContinue.Name = "cmdContinue"
    Me.cmdContinue.Size = New System.Drawing.Size(205, 19)
    Me.cmdContinue.TabIndex = 7
    Me.cmdContinue.Text = "Continue"
    Me.cmdContinue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Btnorder
    '
    resources1.DisableImagePath = Nothing
    resources1.DownImagePath = Nothing
    resources1.HoverImagePath = Nothing
    resources1.NormalImagePath = Nothing
    resources1.NotifyImagePath = Nothing
    resources1.SelectedImagePath = Nothing
    Me.Btnorder.DefaultImageGroup = resources1
    Me.Btnorder.IsNotify = False
    Me.Btnorder.IsSelected = False
    Me.Btnorder.Location = New System.Drawing.Point(433, 191)
    Me.Btnorder.Name = "Btnorder"
    Me.Btnorder.Size = New System.Drawing.Size(205, 44)
    Me.Btnorder.TabIndex = 8
    Me.Btnorder.Text = "NaTexturedButton1"
    Me.Btnorder.UseVisualStyleBackColor = True
    '
    'Btnlater
    '
    resources2.DisableImagePath = Nothing
    resources2.DownImagePath = Nothing
    resources2.HoverImagePath = Nothing
    resources2.NormalImagePath = Nothing
    resources2.NotifyImagePath = Nothing
    resources2.SelectedImagePath = Nothing
    Me.Btnlater.DefaultImageGroup = resources2
    Me.Btnlater.IsNotify = False
    Me.Btnlater.IsSelected = False
    Me.Btnlater.Location = New System.Drawing.Point(433, 251)
    Me.Btnlater.Name = "Btnlater"
    Me.Btnlater.Size = New System.Drawing.Size(205, 44)
    Me.Btnlater.TabIndex = 9
    Me.Btnlater.Text = "NaTexturedButton1"
    Me.Btnlater.UseVisualStyleBackColor = True
    '
    'FormAD
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.ClientSize = New System.Drawing.Size(686, 428)
    Me.Controls.Add(Me.Btnlater)
    Me.Controls.Add(Me.Btnorder)
    Me.Controls.Add(Me.cmdContinue)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.Label1)
    Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "FormAD"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "AD"
    Me.TopMost = True
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents cmdContinue As System.Windows.Forms.Label
  Friend WithEvents Btnorder As RalveRel.NaTexturedButton
  Friend WithEvents Btnlater As RalveRel.NaTexturedButton
End Class
