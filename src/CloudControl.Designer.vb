<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CloudControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ImageGroup1 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim ImageGroup2 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim ImageGroup3 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Dim ImageGroup4 As RalveRel.NaTexturedButton.ImageGroup = New RalveRel.NaTexturedButton.ImageGroup()
        Me.rightPanel = New System.Windows.Forms.Panel()
        Me.panel = New System.Windows.Forms.RichTextBox()
        Me.PanelNoText = New System.Windows.Forms.Panel()
        Me.toolbarPanel = New System.Windows.Forms.Panel()
        Me.line_top = New System.Windows.Forms.Label()
        Me.panelBox = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDuee = New RalveRel.NaTexturedButton()
        Me.btnShare = New RalveRel.NaTexturedButton()
        Me.btnRemove = New RalveRel.NaTexturedButton()
        Me.btnDownload = New RalveRel.NaTexturedButton()
        Me.DocList1 = New RalveRel.DocsList()
        Me.rightPanel.SuspendLayout()
        Me.toolbarPanel.SuspendLayout()
        Me.panelBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'rightPanel
        '
        Me.rightPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.rightPanel.Controls.Add(Me.panel)
        Me.rightPanel.Controls.Add(Me.PanelNoText)
        Me.rightPanel.Controls.Add(Me.toolbarPanel)
        Me.rightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rightPanel.Location = New System.Drawing.Point(301, 0)
        Me.rightPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.rightPanel.Name = "rightPanel"
        Me.rightPanel.Size = New System.Drawing.Size(723, 638)
        Me.rightPanel.TabIndex = 3
        '
        'panel
        '
        Me.panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panel.BackColor = System.Drawing.Color.White
        Me.panel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.panel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panel.HideSelection = False
        Me.panel.Location = New System.Drawing.Point(30, 80)
        Me.panel.Margin = New System.Windows.Forms.Padding(0)
        Me.panel.Name = "panel"
        Me.panel.ReadOnly = True
        Me.panel.Size = New System.Drawing.Size(674, 540)
        Me.panel.TabIndex = 4
        Me.panel.Text = ""
        Me.panel.Visible = False
        '
        'PanelNoText
        '
        Me.PanelNoText.BackColor = System.Drawing.Color.White
        Me.PanelNoText.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PanelNoText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelNoText.Location = New System.Drawing.Point(0, 53)
        Me.PanelNoText.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelNoText.Name = "PanelNoText"
        Me.PanelNoText.Size = New System.Drawing.Size(723, 585)
        Me.PanelNoText.TabIndex = 6
        '
        'toolbarPanel
        '
        Me.toolbarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.toolbarPanel.Controls.Add(Me.line_top)
        Me.toolbarPanel.Controls.Add(Me.btnDuee)
        Me.toolbarPanel.Controls.Add(Me.btnShare)
        Me.toolbarPanel.Controls.Add(Me.btnRemove)
        Me.toolbarPanel.Controls.Add(Me.btnDownload)
        Me.toolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.toolbarPanel.Location = New System.Drawing.Point(0, 0)
        Me.toolbarPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.toolbarPanel.Name = "toolbarPanel"
        Me.toolbarPanel.Size = New System.Drawing.Size(723, 53)
        Me.toolbarPanel.TabIndex = 5
        '
        'line_top
        '
        Me.line_top.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.line_top.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.line_top.Location = New System.Drawing.Point(0, 52)
        Me.line_top.Margin = New System.Windows.Forms.Padding(0)
        Me.line_top.Name = "line_top"
        Me.line_top.Size = New System.Drawing.Size(723, 1)
        Me.line_top.TabIndex = 7
        '
        'panelBox
        '
        Me.panelBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.panelBox.Controls.Add(Me.Label2)
        Me.panelBox.Controls.Add(Me.Label1)
        Me.panelBox.Location = New System.Drawing.Point(19, 549)
        Me.panelBox.Margin = New System.Windows.Forms.Padding(0)
        Me.panelBox.Name = "panelBox"
        Me.panelBox.Size = New System.Drawing.Size(268, 85)
        Me.panelBox.TabIndex = 4
        Me.panelBox.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(186, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "JOIN US"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enjoy reading anytime, anywhere."
        '
        'btnDuee
        '
        Me.btnDuee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDuee.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup1.DisableImagePath = Nothing
        ImageGroup1.DownImagePath = Nothing
        ImageGroup1.HoverImagePath = Nothing
        ImageGroup1.NormalImagePath = Nothing
        ImageGroup1.NotifyImagePath = Nothing
        ImageGroup1.SelectedImagePath = Nothing
        Me.btnDuee.DefaultImageGroup = ImageGroup1
        Me.btnDuee.IsNotify = False
        Me.btnDuee.IsSelected = False
        Me.btnDuee.Location = New System.Drawing.Point(610, 11)
        Me.btnDuee.Name = "btnDuee"
        Me.btnDuee.Size = New System.Drawing.Size(35, 35)
        Me.btnDuee.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnDuee, "Open the book in Web")
        Me.btnDuee.UseVisualStyleBackColor = True
        '
        'btnShare
        '
        Me.btnShare.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShare.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup2.DisableImagePath = Nothing
        ImageGroup2.DownImagePath = Nothing
        ImageGroup2.HoverImagePath = Nothing
        ImageGroup2.NormalImagePath = Nothing
        ImageGroup2.NotifyImagePath = Nothing
        ImageGroup2.SelectedImagePath = Nothing
        Me.btnShare.DefaultImageGroup = ImageGroup2
        Me.btnShare.IsNotify = False
        Me.btnShare.IsSelected = False
        Me.btnShare.Location = New System.Drawing.Point(569, 11)
        Me.btnShare.Name = "btnShare"
        Me.btnShare.Size = New System.Drawing.Size(35, 35)
        Me.btnShare.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnShare, "Share")
        Me.btnShare.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup3.DisableImagePath = Nothing
        ImageGroup3.DownImagePath = Nothing
        ImageGroup3.HoverImagePath = Nothing
        ImageGroup3.NormalImagePath = Nothing
        ImageGroup3.NotifyImagePath = Nothing
        ImageGroup3.SelectedImagePath = Nothing
        Me.btnRemove.DefaultImageGroup = ImageGroup3
        Me.btnRemove.IsNotify = False
        Me.btnRemove.IsSelected = False
        Me.btnRemove.Location = New System.Drawing.Point(528, 11)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(35, 35)
        Me.btnRemove.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnRemove, "Delete")
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.Cursor = System.Windows.Forms.Cursors.Hand
        ImageGroup4.DisableImagePath = Nothing
        ImageGroup4.DownImagePath = Nothing
        ImageGroup4.HoverImagePath = Nothing
        ImageGroup4.NormalImagePath = Nothing
        ImageGroup4.NotifyImagePath = Nothing
        ImageGroup4.SelectedImagePath = Nothing
        Me.btnDownload.DefaultImageGroup = ImageGroup4
        Me.btnDownload.IsNotify = False
        Me.btnDownload.IsSelected = False
        Me.btnDownload.Location = New System.Drawing.Point(487, 11)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(35, 35)
        Me.btnDownload.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnDownload, "Edit")
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'DocList1
        '
        Me.DocList1.BackColor = System.Drawing.Color.White
        Me.DocList1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DocList1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocList1.Location = New System.Drawing.Point(0, 0)
        Me.DocList1.Margin = New System.Windows.Forms.Padding(0)
        Me.DocList1.Name = "DocList1"
        Me.DocList1.Size = New System.Drawing.Size(301, 638)
        Me.DocList1.TabIndex = 2
        '
        'CloudControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.panelBox)
        Me.Controls.Add(Me.rightPanel)
        Me.Controls.Add(Me.DocList1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CloudControl"
        Me.Size = New System.Drawing.Size(1024, 638)
        Me.rightPanel.ResumeLayout(False)
        Me.toolbarPanel.ResumeLayout(False)
        Me.panelBox.ResumeLayout(False)
        Me.panelBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DocList1 As RalveRel.DocsList
    Friend WithEvents rightPanel As System.Windows.Forms.Panel
    Public WithEvents panel As System.Windows.Forms.RichTextBox
    Friend WithEvents toolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents btnDuee As RalveRel.NaTexturedButton
    Friend WithEvents btnShare As RalveRel.NaTexturedButton
    Friend WithEvents btnRemove As RalveRel.NaTexturedButton
    Friend WithEvents btnDownload As RalveRel.NaTexturedButton
    Friend WithEvents line_top As System.Windows.Forms.Label
    Friend WithEvents panelBox As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelNoText As System.Windows.Forms.Panel

End Class
