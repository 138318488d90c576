' Lets the user pick a voice source, voice, language and speech rate, and writes the choices into
' G.Config. On load it sets the button images, fills the source list, selects the entry matching
' IsNetVoice, sets the rate slider and fills the reader and language lists through G. Picking a
' source switches which lists are visible, and picking a language refills the net voice list. OK
' and the close button both run SaveSettings before closing.
Imports System.IO


Public Class FrmFloatingbarSettings
    Private Sub frmminiboardsettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.piccancel.SetImage(G.Path.AppPath("res\settings\st_cancel_on.png"), G.Path.AppPath("res\settings\st_cancel_up.png"), G.Path.AppPath("res\settings\st_cancel_down.png"), Nothing, Nothing, Nothing)
        Me.picok.SetImage(G.Path.AppPath("res\settings\st_ok_on.png"), G.Path.AppPath("res\settings\st_ok_up.png"), G.Path.AppPath("res\settings\st_ok_down.png"), Nothing, Nothing, Nothing)
        Me.closebtn.SetImage(G.Path.AppPath("res\settings\close_on.png"), G.Path.AppPath("res\settings\close_up.png"), G.Path.AppPath("res\settings\close_down.png"), Nothing, Nothing, Nothing)
        Me.comselect.Items.Clear()
        Me.comselect.Items.Add("Free Voice")
        Me.comselect.Items.Add("HD Voice")
        ' Index 0 means Free Voice and 1 means HD Voice, the same mapping SaveSettings uses. The
        ' list was just cleared, so setting the index raises comselect_SelectedIndexChanged, which
        ' sets which lists are visible.
        If G.Config.IsNetVoice = False Then
            Me.comselect.SelectedIndex = 0
        Else
            Me.comselect.SelectedIndex = 1
        End If
        Me.GTrackBar3.Value = G.Config.VoiceRate

        G.AddLocalCombo(Me.CmbReader)
        G.AddLangCombo(Me.CMBLang)

    End Sub


    Private Sub comselect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comselect.SelectedIndexChanged
        ' With Free Voice only CmbReader shows; with HD Voice the language and net voice lists
        ' show instead.
        If Me.comselect.SelectedIndex = 0 Then
            Me.CMBLang.Visible = False
            Me.CMBNetVoice.Visible = False
            Me.CmbReader.Visible = True
        Else
            Me.CMBLang.Visible = True
            Me.CMBNetVoice.Visible = True
            Me.CmbReader.Visible = False
        End If
    End Sub

    Private Sub CMBLang_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMBLang.SelectedIndexChanged
        ' The chosen language's text is passed on, so the net voice list follows each language
        ' change.
        G.AddNetVoiceCombo(Me.CMBNetVoice, Me.CMBLang.Text)
    End Sub

    Private Sub SaveSettings()
        ' All three indexes are stored whichever source is chosen, so the hidden side's choice is
        ' kept too.
        G.Config.LocalVoiceIndex = Me.CmbReader.SelectedIndex
        G.Config.NetVoiceLangIndex = Me.CMBLang.SelectedIndex
        G.Config.NetVoiceIndex = Me.CMBNetVoice.SelectedIndex
        If Me.comselect.SelectedIndex = 0 Then
            G.Config.IsNetVoice = False
        Else
            G.Config.IsNetVoice = True
        End If
        ' The flag and the visible voice list's text go to G.GetVoiceIndex.
        If G.Config.IsNetVoice = False Then
            G.GetVoiceIndex(False, Me.CmbReader.Text)
        Else
            G.GetVoiceIndex(True, Me.CMBNetVoice.Text)
        End If

    End Sub
    Private Sub GTrackBar3_ValueChanged(sender As Object, e As EventArgs) Handles GTrackBar3.ValueChanged
        ' Speed is saved as the slider moves, not in SaveSettings, so it is kept however the window
        ' closes.
        G.Config.VoiceRate = Me.GTrackBar3.Value
        Label57.Text = Me.GTrackBar3.Value
    End Sub


    Private Sub piccancel_Click(sender As Object, e As EventArgs) Handles piccancel.Click
        ' Closes without SaveSettings, so voice choices are not saved.
        Me.Close()
    End Sub

    Private Sub picok_Click(sender As Object, e As EventArgs) Handles picok.Click
        SaveSettings()
        Me.Close()
    End Sub

    Private Sub closebtn_Click(sender As Object, e As EventArgs) Handles closebtn.Click
        ' Saves like OK does, unlike cancel.
        SaveSettings()
        Me.Close()
    End Sub

    Private Sub frmminiboardsettings_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        ' Only a left-button press drags the borderless window.
        If Control.MouseButtons = MouseButtons.Left Then
            WinAPI.DragForm(Me)
        End If
    End Sub
End Class
