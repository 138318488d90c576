<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocsControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocsControl))
        Dim NaTexturedButtonImageGroup6 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup7 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup8 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup9 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup10 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup11 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup12 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup13 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup1 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup2 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup3 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup4 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup5 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup14 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup15 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Dim NaTexturedButtonImageGroup16 As NaTexturedButton.ImageGroup = New NaTexturedButton.ImageGroup
        Me.ContextMenuStrip8 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.rightPanel = New System.Windows.Forms.Panel
        Me.Paneltools = New System.Windows.Forms.Panel
        Me.line_top = New System.Windows.Forms.Label
        Me.Panelspecialtools = New System.Windows.Forms.Panel
        Me.UploadBtn = New NaTexturedButton
        Me.deletebtn = New NaTexturedButton
        Me.Panelnormaltool = New System.Windows.Forms.Panel
        Me.Btnwordp = New NaTexturedButton
        Me.shoubtn = New NaTexturedButton
        Me.Btncopy = New NaTexturedButton
        Me.Btnspellcheck = New NaTexturedButton
        Me.BtnOpen = New NaTexturedButton
        Me.Btnundo = New NaTexturedButton
        Me.BtnSave = New NaTexturedButton
        Me.Btnkey = New NaTexturedButton
        Me.Btnnew = New NaTexturedButton
        Me.Btnsearch = New NaTexturedButton
        Me.Btncut = New NaTexturedButton
        Me.Btnpaste = New NaTexturedButton
        Me.BtnPE = New NaTexturedButton
        Me.BtnXML = New NaTexturedButton
        Me.Panel45 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.rchtext = New System.Windows.Forms.RichTextBox
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConToolCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ConToolCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ContoolPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ContoolUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MyDocL = New RalveRel.DocsList
        Me.ContextMenuStrip8.SuspendLayout()
        Me.rightPanel.SuspendLayout()
        Me.Paneltools.SuspendLayout()
        Me.Panelspecialtools.SuspendLayout()
        Me.Panelnormaltool.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip8
        '
        Me.ContextMenuStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.ContextMenuStrip8.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip8.Size = New System.Drawing.Size(131, 48)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem5.Text = "Save"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem6.Text = "Save As..."
        '
        'rightPanel
        '
        Me.rightPanel.BackgroundImage = CType(resources.GetObject("rightPanel.BackgroundImage"), System.Drawing.Image)
        Me.rightPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.rightPanel.Controls.Add(Me.Paneltools)
        Me.rightPanel.Controls.Add(Me.Panel45)
        Me.rightPanel.Controls.Add(Me.rchtext)
        Me.rightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rightPanel.Location = New System.Drawing.Point(301, 0)
        Me.rightPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.rightPanel.Name = "rightPanel"
        Me.rightPanel.Size = New System.Drawing.Size(723, 638)
        Me.rightPanel.TabIndex = 4
        '
        'Paneltools
        '
        Me.Paneltools.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Paneltools.Controls.Add(Me.line_top)
        Me.Paneltools.Controls.Add(Me.Panelspecialtools)
        Me.Paneltools.Controls.Add(Me.Panelnormaltool)
        Me.Paneltools.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paneltools.Location = New System.Drawing.Point(0, 0)
        Me.Paneltools.Margin = New System.Windows.Forms.Padding(0)
        Me.Paneltools.Name = "Paneltools"
        Me.Paneltools.Size = New System.Drawing.Size(723, 53)
        Me.Paneltools.TabIndex = 99
        '
        'line_top
        '
        Me.line_top.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.line_top.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.line_top.Location = New System.Drawing.Point(0, 52)
        Me.line_top.Margin = New System.Windows.Forms.Padding(0)
        Me.line_top.Name = "line_top"
        Me.line_top.Size = New System.Drawing.Size(723, 1)
        Me.line_top.TabIndex = 9
        '
        'Panelspecialtools
        '
        Me.Panelspecialtools.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panelspecialtools.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Panelspecialtools.Controls.Add(Me.UploadBtn)
        Me.Panelspecialtools.Controls.Add(Me.deletebtn)
        Me.Panelspecialtools.Location = New System.Drawing.Point(619, 0)
        Me.Panelspecialtools.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelspecialtools.Name = "Panelspecialtools"
        Me.Panelspecialtools.Size = New System.Drawing.Size(104, 53)
        Me.Panelspecialtools.TabIndex = 6
        '
        'UploadBtn
        '
        NaTexturedButtonImageGroup6.DisableImagePath = Nothing
        NaTexturedButtonImageGroup6.DownImagePath = Nothing
        NaTexturedButtonImageGroup6.HoverImagePath = Nothing
        NaTexturedButtonImageGroup6.NormalImagePath = Nothing
        NaTexturedButtonImageGroup6.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup6.SelectedImagePath = Nothing
        Me.UploadBtn.DefaultImageGroup = NaTexturedButtonImageGroup6
        Me.UploadBtn.IsNotify = False
        Me.UploadBtn.IsSelected = False
        Me.UploadBtn.Location = New System.Drawing.Point(48, 9)
        Me.UploadBtn.Name = "UploadBtn"
        Me.UploadBtn.Size = New System.Drawing.Size(35, 35)
        Me.UploadBtn.TabIndex = 1
        Me.UploadBtn.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.UploadBtn, "Upload")
        Me.UploadBtn.UseVisualStyleBackColor = True
        '
        'deletebtn
        '
        NaTexturedButtonImageGroup7.DisableImagePath = Nothing
        NaTexturedButtonImageGroup7.DownImagePath = Nothing
        NaTexturedButtonImageGroup7.HoverImagePath = Nothing
        NaTexturedButtonImageGroup7.NormalImagePath = Nothing
        NaTexturedButtonImageGroup7.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup7.SelectedImagePath = Nothing
        Me.deletebtn.DefaultImageGroup = NaTexturedButtonImageGroup7
        Me.deletebtn.IsNotify = False
        Me.deletebtn.IsSelected = False
        Me.deletebtn.Location = New System.Drawing.Point(7, 9)
        Me.deletebtn.Name = "deletebtn"
        Me.deletebtn.Size = New System.Drawing.Size(35, 35)
        Me.deletebtn.TabIndex = 0
        Me.deletebtn.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.deletebtn, "Remove")
        Me.deletebtn.UseVisualStyleBackColor = True
        '
        'Panelnormaltool
        '
        Me.Panelnormaltool.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panelnormaltool.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Panelnormaltool.Controls.Add(Me.Btnwordp)
        Me.Panelnormaltool.Controls.Add(Me.shoubtn)
        Me.Panelnormaltool.Controls.Add(Me.Btncopy)
        Me.Panelnormaltool.Controls.Add(Me.Btnspellcheck)
        Me.Panelnormaltool.Controls.Add(Me.BtnOpen)
        Me.Panelnormaltool.Controls.Add(Me.Btnundo)
        Me.Panelnormaltool.Controls.Add(Me.BtnSave)
        Me.Panelnormaltool.Controls.Add(Me.Btnkey)
        Me.Panelnormaltool.Controls.Add(Me.Btnnew)
        Me.Panelnormaltool.Controls.Add(Me.Btnsearch)
        Me.Panelnormaltool.Controls.Add(Me.Btncut)
        Me.Panelnormaltool.Controls.Add(Me.Btnpaste)
        Me.Panelnormaltool.Controls.Add(Me.BtnPE)
        Me.Panelnormaltool.Controls.Add(Me.BtnXML)
        Me.Panelnormaltool.Location = New System.Drawing.Point(23, 0)
        Me.Panelnormaltool.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelnormaltool.Name = "Panelnormaltool"
        Me.Panelnormaltool.Size = New System.Drawing.Size(596, 53)
        Me.Panelnormaltool.TabIndex = 8
        '
        'Btnwordp
        '
        NaTexturedButtonImageGroup8.DisableImagePath = Nothing
        NaTexturedButtonImageGroup8.DownImagePath = Nothing
        NaTexturedButtonImageGroup8.HoverImagePath = Nothing
        NaTexturedButtonImageGroup8.NormalImagePath = Nothing
        NaTexturedButtonImageGroup8.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup8.SelectedImagePath = Nothing
        Me.Btnwordp.DefaultImageGroup = NaTexturedButtonImageGroup8
        Me.Btnwordp.IsNotify = False
        Me.Btnwordp.IsSelected = False
        Me.Btnwordp.Location = New System.Drawing.Point(555, 9)
        Me.Btnwordp.Name = "Btnwordp"
        Me.Btnwordp.Size = New System.Drawing.Size(35, 35)
        Me.Btnwordp.TabIndex = 15
        Me.Btnwordp.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btnwordp, "Word Helper")
        Me.Btnwordp.UseVisualStyleBackColor = True
        '
        'shoubtn
        '
        NaTexturedButtonImageGroup9.DisableImagePath = Nothing
        NaTexturedButtonImageGroup9.DownImagePath = Nothing
        NaTexturedButtonImageGroup9.HoverImagePath = Nothing
        NaTexturedButtonImageGroup9.NormalImagePath = Nothing
        NaTexturedButtonImageGroup9.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup9.SelectedImagePath = Nothing
        Me.shoubtn.DefaultImageGroup = NaTexturedButtonImageGroup9
        Me.shoubtn.IsNotify = False
        Me.shoubtn.IsSelected = False
        Me.shoubtn.Location = New System.Drawing.Point(5, 0)
        Me.shoubtn.Name = "shoubtn"
        Me.shoubtn.Size = New System.Drawing.Size(50, 53)
        Me.shoubtn.TabIndex = 2
        Me.shoubtn.Text = "NaTexturedButton1"
        Me.shoubtn.UseVisualStyleBackColor = True
        '
        'Btncopy
        '
        NaTexturedButtonImageGroup10.DisableImagePath = Nothing
        NaTexturedButtonImageGroup10.DownImagePath = Nothing
        NaTexturedButtonImageGroup10.HoverImagePath = Nothing
        NaTexturedButtonImageGroup10.NormalImagePath = Nothing
        NaTexturedButtonImageGroup10.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup10.SelectedImagePath = Nothing
        Me.Btncopy.DefaultImageGroup = NaTexturedButtonImageGroup10
        Me.Btncopy.IsNotify = False
        Me.Btncopy.IsSelected = False
        Me.Btncopy.Location = New System.Drawing.Point(186, 9)
        Me.Btncopy.Name = "Btncopy"
        Me.Btncopy.Size = New System.Drawing.Size(35, 35)
        Me.Btncopy.TabIndex = 6
        Me.Btncopy.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btncopy, "Copy")
        Me.Btncopy.UseVisualStyleBackColor = True
        '
        'Btnspellcheck
        '
        NaTexturedButtonImageGroup11.DisableImagePath = Nothing
        NaTexturedButtonImageGroup11.DownImagePath = Nothing
        NaTexturedButtonImageGroup11.HoverImagePath = Nothing
        NaTexturedButtonImageGroup11.NormalImagePath = Nothing
        NaTexturedButtonImageGroup11.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup11.SelectedImagePath = Nothing
        Me.Btnspellcheck.DefaultImageGroup = NaTexturedButtonImageGroup11
        Me.Btnspellcheck.IsNotify = False
        Me.Btnspellcheck.IsSelected = False
        Me.Btnspellcheck.Location = New System.Drawing.Point(514, 9)
        Me.Btnspellcheck.Name = "Btnspellcheck"
        Me.Btnspellcheck.Size = New System.Drawing.Size(35, 35)
        Me.Btnspellcheck.TabIndex = 14
        Me.Btnspellcheck.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btnspellcheck, "Spelling Check")
        Me.Btnspellcheck.UseVisualStyleBackColor = True
        '
        'BtnOpen
        '
        NaTexturedButtonImageGroup12.DisableImagePath = Nothing
        NaTexturedButtonImageGroup12.DownImagePath = Nothing
        NaTexturedButtonImageGroup12.HoverImagePath = Nothing
        NaTexturedButtonImageGroup12.NormalImagePath = Nothing
        NaTexturedButtonImageGroup12.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup12.SelectedImagePath = Nothing
        Me.BtnOpen.DefaultImageGroup = NaTexturedButtonImageGroup12
        Me.BtnOpen.IsNotify = False
        Me.BtnOpen.IsSelected = False
        Me.BtnOpen.Location = New System.Drawing.Point(104, 9)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(35, 35)
        Me.BtnOpen.TabIndex = 4
        Me.BtnOpen.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.BtnOpen, "Open")
        Me.BtnOpen.UseVisualStyleBackColor = True
        '
        'Btnundo
        '
        NaTexturedButtonImageGroup13.DisableImagePath = Nothing
        NaTexturedButtonImageGroup13.DownImagePath = Nothing
        NaTexturedButtonImageGroup13.HoverImagePath = Nothing
        NaTexturedButtonImageGroup13.NormalImagePath = Nothing
        NaTexturedButtonImageGroup13.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup13.SelectedImagePath = Nothing
        Me.Btnundo.DefaultImageGroup = NaTexturedButtonImageGroup13
        Me.Btnundo.IsNotify = False
        Me.Btnundo.IsSelected = False
        Me.Btnundo.Location = New System.Drawing.Point(309, 9)
        Me.Btnundo.Name = "Btnundo"
        Me.Btnundo.Size = New System.Drawing.Size(35, 35)
        Me.Btnundo.TabIndex = 9
        Me.Btnundo.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btnundo, "Undo")
        Me.Btnundo.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        NaTexturedButtonImageGroup1.DisableImagePath = Nothing
        NaTexturedButtonImageGroup1.DownImagePath = Nothing
        NaTexturedButtonImageGroup1.HoverImagePath = Nothing
        NaTexturedButtonImageGroup1.NormalImagePath = Nothing
        NaTexturedButtonImageGroup1.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup1.SelectedImagePath = Nothing
        Me.BtnSave.DefaultImageGroup = NaTexturedButtonImageGroup1
        Me.BtnSave.IsNotify = False
        Me.BtnSave.IsSelected = False
        Me.BtnSave.Location = New System.Drawing.Point(145, 9)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(35, 35)
        Me.BtnSave.TabIndex = 5
        Me.BtnSave.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.BtnSave, "Save")
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'Btnkey
        '
        NaTexturedButtonImageGroup2.DisableImagePath = Nothing
        NaTexturedButtonImageGroup2.DownImagePath = Nothing
        NaTexturedButtonImageGroup2.HoverImagePath = Nothing
        NaTexturedButtonImageGroup2.NormalImagePath = Nothing
        NaTexturedButtonImageGroup2.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup2.SelectedImagePath = Nothing
        Me.Btnkey.DefaultImageGroup = NaTexturedButtonImageGroup2
        Me.Btnkey.IsNotify = False
        Me.Btnkey.IsSelected = False
        Me.Btnkey.Location = New System.Drawing.Point(473, 9)
        Me.Btnkey.Name = "Btnkey"
        Me.Btnkey.Size = New System.Drawing.Size(35, 35)
        Me.Btnkey.TabIndex = 13
        Me.Btnkey.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btnkey, "Typing Echo")
        Me.Btnkey.UseVisualStyleBackColor = True
        '
        'Btnnew
        '
        NaTexturedButtonImageGroup3.DisableImagePath = Nothing
        NaTexturedButtonImageGroup3.DownImagePath = Nothing
        NaTexturedButtonImageGroup3.HoverImagePath = Nothing
        NaTexturedButtonImageGroup3.NormalImagePath = Nothing
        NaTexturedButtonImageGroup3.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup3.SelectedImagePath = Nothing
        Me.Btnnew.DefaultImageGroup = NaTexturedButtonImageGroup3
        Me.Btnnew.IsNotify = False
        Me.Btnnew.IsSelected = False
        Me.Btnnew.Location = New System.Drawing.Point(63, 9)
        Me.Btnnew.Name = "Btnnew"
        Me.Btnnew.Size = New System.Drawing.Size(35, 35)
        Me.Btnnew.TabIndex = 3
        Me.Btnnew.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btnnew, "New")
        Me.Btnnew.UseVisualStyleBackColor = True
        '
        'Btnsearch
        '
        NaTexturedButtonImageGroup4.DisableImagePath = Nothing
        NaTexturedButtonImageGroup4.DownImagePath = Nothing
        NaTexturedButtonImageGroup4.HoverImagePath = Nothing
        NaTexturedButtonImageGroup4.NormalImagePath = Nothing
        NaTexturedButtonImageGroup4.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup4.SelectedImagePath = Nothing
        Me.Btnsearch.DefaultImageGroup = NaTexturedButtonImageGroup4
        Me.Btnsearch.IsNotify = False
        Me.Btnsearch.IsSelected = False
        Me.Btnsearch.Location = New System.Drawing.Point(350, 9)
        Me.Btnsearch.Name = "Btnsearch"
        Me.Btnsearch.Size = New System.Drawing.Size(35, 35)
        Me.Btnsearch.TabIndex = 10
        Me.Btnsearch.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btnsearch, "Search")
        Me.Btnsearch.UseVisualStyleBackColor = True
        '
        'Btncut
        '
        NaTexturedButtonImageGroup5.DisableImagePath = Nothing
        NaTexturedButtonImageGroup5.DownImagePath = Nothing
        NaTexturedButtonImageGroup5.HoverImagePath = Nothing
        NaTexturedButtonImageGroup5.NormalImagePath = Nothing
        NaTexturedButtonImageGroup5.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup5.SelectedImagePath = Nothing
        Me.Btncut.DefaultImageGroup = NaTexturedButtonImageGroup5
        Me.Btncut.IsNotify = False
        Me.Btncut.IsSelected = False
        Me.Btncut.Location = New System.Drawing.Point(227, 9)
        Me.Btncut.Name = "Btncut"
        Me.Btncut.Size = New System.Drawing.Size(35, 35)
        Me.Btncut.TabIndex = 7
        Me.Btncut.Text = "NaTexturedButton7"
        Me.ToolTip1.SetToolTip(Me.Btncut, "Cut")
        Me.Btncut.UseVisualStyleBackColor = True
        '
        'Btnpaste
        '
        NaTexturedButtonImageGroup14.DisableImagePath = Nothing
        NaTexturedButtonImageGroup14.DownImagePath = Nothing
        NaTexturedButtonImageGroup14.HoverImagePath = Nothing
        NaTexturedButtonImageGroup14.NormalImagePath = Nothing
        NaTexturedButtonImageGroup14.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup14.SelectedImagePath = Nothing
        Me.Btnpaste.DefaultImageGroup = NaTexturedButtonImageGroup14
        Me.Btnpaste.IsNotify = False
        Me.Btnpaste.IsSelected = False
        Me.Btnpaste.Location = New System.Drawing.Point(268, 9)
        Me.Btnpaste.Name = "Btnpaste"
        Me.Btnpaste.Size = New System.Drawing.Size(35, 35)
        Me.Btnpaste.TabIndex = 8
        Me.Btnpaste.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.Btnpaste, "Paste")
        Me.Btnpaste.UseVisualStyleBackColor = True
        '
        'BtnPE
        '
        NaTexturedButtonImageGroup15.DisableImagePath = Nothing
        NaTexturedButtonImageGroup15.DownImagePath = Nothing
        NaTexturedButtonImageGroup15.HoverImagePath = Nothing
        NaTexturedButtonImageGroup15.NormalImagePath = Nothing
        NaTexturedButtonImageGroup15.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup15.SelectedImagePath = Nothing
        Me.BtnPE.DefaultImageGroup = NaTexturedButtonImageGroup15
        Me.BtnPE.IsNotify = False
        Me.BtnPE.IsSelected = False
        Me.BtnPE.Location = New System.Drawing.Point(391, 9)
        Me.BtnPE.Name = "BtnPE"
        Me.BtnPE.Size = New System.Drawing.Size(35, 35)
        Me.BtnPE.TabIndex = 11
        Me.BtnPE.Text = "NaTexturedButton11"
        Me.ToolTip1.SetToolTip(Me.BtnPE, "Pronunciation Editor")
        Me.BtnPE.UseVisualStyleBackColor = True
        '
        'BtnXML
        '
        NaTexturedButtonImageGroup16.DisableImagePath = Nothing
        NaTexturedButtonImageGroup16.DownImagePath = Nothing
        NaTexturedButtonImageGroup16.HoverImagePath = Nothing
        NaTexturedButtonImageGroup16.NormalImagePath = Nothing
        NaTexturedButtonImageGroup16.NotifyImagePath = Nothing
        NaTexturedButtonImageGroup16.SelectedImagePath = Nothing
        Me.BtnXML.DefaultImageGroup = NaTexturedButtonImageGroup16
        Me.BtnXML.IsNotify = False
        Me.BtnXML.IsSelected = False
        Me.BtnXML.Location = New System.Drawing.Point(432, 9)
        Me.BtnXML.Name = "BtnXML"
        Me.BtnXML.Size = New System.Drawing.Size(35, 35)
        Me.BtnXML.TabIndex = 12
        Me.BtnXML.Text = "NaTexturedButton1"
        Me.ToolTip1.SetToolTip(Me.BtnXML, "Conversation Control")
        Me.BtnXML.UseVisualStyleBackColor = True
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel45.Controls.Add(Me.Button4)
        Me.Panel45.Controls.Add(Me.Button3)
        Me.Panel45.Controls.Add(Me.ListView1)
        Me.Panel45.Location = New System.Drawing.Point(271, 194)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(143, 205)
        Me.Panel45.TabIndex = 98
        Me.Panel45.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Location = New System.Drawing.Point(115, 177)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 24)
        Me.Button4.TabIndex = 94
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(115, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 93
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.AliceBlue
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.Location = New System.Drawing.Point(3, 3)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(137, 199)
        Me.ListView1.TabIndex = 92
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'rchtext
        '
        Me.rchtext.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rchtext.BackColor = System.Drawing.Color.White
        Me.rchtext.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rchtext.ContextMenuStrip = Me.ContextMenuStrip7
        Me.rchtext.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rchtext.HideSelection = False
        Me.rchtext.Location = New System.Drawing.Point(30, 80)
        Me.rchtext.Margin = New System.Windows.Forms.Padding(0)
        Me.rchtext.Name = "rchtext"
        Me.rchtext.Size = New System.Drawing.Size(674, 540)
        Me.rchtext.TabIndex = 4
        Me.rchtext.Text = resources.GetString("rchtext.Text")
        '
        'ContextMenuStrip7
        '
        Me.ContextMenuStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConToolCopy, Me.ConToolCut, Me.ContoolPaste, Me.ContoolUndo, Me.ToolStripSeparator7, Me.ToolStripMenuItem12})
        Me.ContextMenuStrip7.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip7.Size = New System.Drawing.Size(145, 120)
        '
        'ConToolCopy
        '
        Me.ConToolCopy.Name = "ConToolCopy"
        Me.ConToolCopy.Size = New System.Drawing.Size(144, 22)
        Me.ConToolCopy.Text = "Copy(&C)"
        '
        'ConToolCut
        '
        Me.ConToolCut.Name = "ConToolCut"
        Me.ConToolCut.Size = New System.Drawing.Size(144, 22)
        Me.ConToolCut.Text = "Cut(&T)"
        '
        'ContoolPaste
        '
        Me.ContoolPaste.Name = "ContoolPaste"
        Me.ContoolPaste.Size = New System.Drawing.Size(144, 22)
        Me.ContoolPaste.Text = "Paste(&P)"
        '
        'ContoolUndo
        '
        Me.ContoolUndo.Name = "ContoolUndo"
        Me.ContoolUndo.Size = New System.Drawing.Size(144, 22)
        Me.ContoolUndo.Text = "Undo(&U)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(141, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem12.Text = "Select All(&A)"
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(147, 70)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem2.Text = "By Letter"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem3.Text = "By Word"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem4.Text = "By Sentence"
        '
        'MyDocL
        '
        Me.MyDocL.BackColor = System.Drawing.Color.White
        Me.MyDocL.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyDocL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyDocL.Location = New System.Drawing.Point(0, 0)
        Me.MyDocL.Margin = New System.Windows.Forms.Padding(0)
        Me.MyDocL.Name = "MyDocL"
        Me.MyDocL.Size = New System.Drawing.Size(301, 638)
        Me.MyDocL.TabIndex = 0
        '
        'DocsControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.rightPanel)
        Me.Controls.Add(Me.MyDocL)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DocsControl"
        Me.Size = New System.Drawing.Size(1024, 638)
        Me.ContextMenuStrip8.ResumeLayout(False)
        Me.rightPanel.ResumeLayout(False)
        Me.Paneltools.ResumeLayout(False)
        Me.Panelspecialtools.ResumeLayout(False)
        Me.Panelnormaltool.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents MyDocL As RalveRel.DocsList
    Friend WithEvents ContextMenuStrip8 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rightPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel45 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Paneltools As System.Windows.Forms.Panel
    Public WithEvents Panelspecialtools As System.Windows.Forms.Panel
    Public WithEvents UploadBtn As NaTexturedButton
    Public WithEvents deletebtn As NaTexturedButton
    Public WithEvents Panelnormaltool As System.Windows.Forms.Panel
    Public WithEvents Btnwordp As NaTexturedButton
    Public WithEvents shoubtn As NaTexturedButton
    Public WithEvents Btncopy As NaTexturedButton
    Public WithEvents Btnspellcheck As NaTexturedButton
    Public WithEvents BtnOpen As NaTexturedButton
    Public WithEvents Btnundo As NaTexturedButton
    Public WithEvents BtnSave As NaTexturedButton
    Public WithEvents Btnkey As NaTexturedButton
    Public WithEvents Btnnew As NaTexturedButton
    Public WithEvents Btnsearch As NaTexturedButton
    Public WithEvents Btncut As NaTexturedButton
    Public WithEvents Btnpaste As NaTexturedButton
    Public WithEvents BtnPE As NaTexturedButton
    Public WithEvents BtnXML As NaTexturedButton
    Friend WithEvents line_top As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip7 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConToolCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConToolCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContoolPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContoolUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rchtext As System.Windows.Forms.RichTextBox
End Class
