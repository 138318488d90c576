Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents plHeader As System.Windows.Forms.Panel
    Friend WithEvents plFoot As System.Windows.Forms.Panel
    Friend WithEvents plMain As System.Windows.Forms.Panel
    Friend WithEvents btnSwitch As NaTexturedButton
    Friend WithEvents btnPlay As NaCentButton
    Friend WithEvents btnOCR As NaTexturedButton
    Friend WithEvents btnMp3 As NaTexturedButton
    Friend WithEvents btnStop As NaTexturedButton
    Friend WithEvents btnNext As NaTexturedButton
    Friend WithEvents btnPrev As NaTexturedButton
    Friend WithEvents btnClose As NaTexturedButton
    Friend WithEvents btnMinimize As NaTexturedButton
    Friend WithEvents btnSettings As NaTexturedButton
    Friend WithEvents lblLeftSplit As System.Windows.Forms.Label
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents btnVoiceSelect As NaIconButton
    Friend WithEvents btnMiniboard As NaTexturedButton
    Friend WithEvents btnUpgrade As NaTexturedButton
    Friend WithEvents Panelselect As System.Windows.Forms.Panel
    Friend WithEvents cloudydocbtn As NaTexturedButton
    Friend WithEvents freebookbtn As NaTexturedButton
    Friend WithEvents docbtn As NaTexturedButton
    Friend WithEvents gtbarSpeed As gTrackBar.gTrackBar
    Friend WithEvents PanelVoice As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents uploadPanel As System.Windows.Forms.Panel
    Friend WithEvents lblUploadSuccess As System.Windows.Forms.Label
    Friend WithEvents btnCloseInUpload As NaTexturedButton
    Friend WithEvents btnOpenInUpload As NaTexturedButton
    Public WithEvents CombLocal As System.Windows.Forms.ComboBox
    Public WithEvents CMBnetvoice As System.Windows.Forms.ComboBox
    Public WithEvents CMBlang As System.Windows.Forms.ComboBox
    Friend WithEvents lspeed As Label
    Friend WithEvents btnhelp As NaTexturedButton
    Friend WithEvents ContextMenuStrip4 As ContextMenuStrip
    Friend WithEvents HelpFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents VisitDallaRixWebsiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddMoreVoicesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents AboutUsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents seebtn As NaTexturedButton
    Friend WithEvents btnMaximize As NaCentButton
    Friend WithEvents btnLogin As NaCentButton
    Friend WithEvents btnVoiceSelectOK As NaTexturedButton
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem

End Class
