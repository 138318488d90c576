<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EbookItem
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.Lb_line = New System.Windows.Forms.Label()
        Me.Lb_clikcnum = New System.Windows.Forms.Label()
        Me.Lb_author = New System.Windows.Forms.Label()
        Me.Lb_name = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lb_line
        '
        Me.Lb_line.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb_line.Location = New System.Drawing.Point(15, 62)
        Me.Lb_line.Name = "Lb_line"
        Me.Lb_line.Size = New System.Drawing.Size(409, 2)
        Me.Lb_line.TabIndex = 7
        '
        'Lb_clikcnum
        '
        Me.Lb_clikcnum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb_clikcnum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Lb_clikcnum.Location = New System.Drawing.Point(263, 32)
        Me.Lb_clikcnum.Name = "Lb_clikcnum"
        Me.Lb_clikcnum.Size = New System.Drawing.Size(150, 15)
        Me.Lb_clikcnum.TabIndex = 6
        Me.Lb_clikcnum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb_author
        '
        Me.Lb_author.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb_author.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_author.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.Lb_author.Location = New System.Drawing.Point(4, 32)
        Me.Lb_author.Name = "Lb_author"
        Me.Lb_author.Size = New System.Drawing.Size(245, 15)
        Me.Lb_author.TabIndex = 5
        '
        'Lb_name
        '
        Me.Lb_name.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Lb_name.Location = New System.Drawing.Point(4, 6)
        Me.Lb_name.Name = "Lb_name"
        Me.Lb_name.Size = New System.Drawing.Size(328, 23)
        Me.Lb_name.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Lb_clikcnum)
        Me.Panel1.Controls.Add(Me.Lb_name)
        Me.Panel1.Controls.Add(Me.Lb_author)
        Me.Panel1.Location = New System.Drawing.Point(11, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 53)
        Me.Panel1.TabIndex = 8
        '
        'EbookItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Lb_line)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(440, 65)
        Me.Name = "EbookItem"
        Me.Size = New System.Drawing.Size(440, 65)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lb_line As System.Windows.Forms.Label
    Friend WithEvents Lb_clikcnum As System.Windows.Forms.Label
    Friend WithEvents Lb_author As System.Windows.Forms.Label
    Friend WithEvents Lb_name As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
