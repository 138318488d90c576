' Collects the choices made in this settings window into G.Config, saves the hotkeys to
' settings.xml and applies the new voice and display values to the main window. The constructor
' binds the controls after InitializeComponent creates them. SaveSettings builds seven hotkey
' strings and rejects duplicates before writing any of them. It then stores the voice, colour,
' font and rate values and calls the main window's handlers directly. The comselect handler shows
' or hides the voice lists using the same index test that SaveSettings uses.
Imports System.IO
Imports gTrackBar
Partial Public Class FrmMainSettings
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        ' BindingControls must follow InitializeComponent, because the controls it binds do not
        ' exist before that call.
        BindingControls()
    End Sub

    Private Sub SaveSettings()

        On Error Resume Next
        If Me.RadioButton3.Checked = True Then
            G.Config.StrReadBy = 0

        Else

            G.Config.StrReadBy = 1
        End If
        ' Only indices 1 to 7 are filled; the other elements stay Nothing.
        Dim TempHotKey(10) As String
        Dim i As Integer


        For i = 1 To 7
            ' Modifiers are appended in the fixed order Ctrl, Shift, Alt, so a combination always
            ' produces the same string: Ctrl and Alt with combo text F2 give "Ctrl+Alt+F2".
            If Me.GetControlInHotkey("CheckCtrl" & i).Checked = True Then
                TempHotKey(i) = "Ctrl+"
            End If
            If Me.GetControlInHotkey("CheckShift" & i).Checked = True Then
                TempHotKey(i) = TempHotKey(i) & "Shift+"
            End If
            If Me.GetControlInHotkey("CheckAlt" & i).Checked = True Then
                TempHotKey(i) = TempHotKey(i) & "Alt+"
            End If
            TempHotKey(i) = TempHotKey(i) & Me.GetControlInHotkey("ComboBox" & i).Text
        Next
        Dim j As Integer

        ' Checks all 21 pairs. Two slots with no modifiers and empty combo text both become "" and
        ' count as duplicates.
        For i = 1 To 6
            For j = i + 1 To 7
                If TempHotKey(i) = TempHotKey(j) Then
                    MsgBox("Hotkey already assigned, please check the settings again.", MsgBoxStyle.OkOnly, "DallaRix")
                    ' Exits before anything is written, so a rejected set leaves every saved
                    ' hotkey and every other setting unchanged.
                    Exit Sub

                End If
            Next j
        Next i
        For i = 1 To 7
            G.Config.SetXML(G.Path.ConfigPath("\settings.xml"), "ReadSet", "HotKey" & i, TempHotKey(i))
        Next
        G.Config.SetXML(G.Path.ConfigPath("\settings.xml"), "ReadSet", "HotKeyEnable", G.Config.MoreHotKeyEnable)
        ' Runs only after all seven keys and the enable flag have been written.
        ClsShortcut.SetHotkeys()
        G.Config.LocalVoiceIndex = Me.CmbReader.SelectedIndex
        G.Config.NetVoiceLangIndex = Me.CMBLang.SelectedIndex
        G.Config.NetVoiceIndex = Me.CMBNetVoice.SelectedIndex
        ' Index 0 selects the local voice path; any other index selects the network voice path.
        If comselect.SelectedIndex = 0 Then
            G.Config.IsNetVoice = False
            G.frm_Main.CombLocal.SelectedIndex = G.Config.LocalVoiceIndex
            ' DoEvents lets the main window process the index change before its click handler is
            ' called directly with Nothing arguments.
            Application.DoEvents()
            G.frm_Main.btnfreevoiceselect_Click(Nothing, Nothing)
        Else
            G.Config.IsNetVoice = True
            G.frm_Main.CMBlang.SelectedIndex = G.Config.NetVoiceLangIndex
            Application.DoEvents()
            ' The language handler runs before the OK handler, so the main window's voice list
            ' matches the new language when the choice is applied.
            G.frm_Main.CMBlang_SelectedIndexChanged(Nothing, Nothing)
            Application.DoEvents()
            G.frm_Main.btnVoiceSelectOK_Click(Nothing, Nothing)
        End If
        G.Config.MP3Ogg = Me.Slider1.Value
        G.frm_Main.gtbarSpeed.Value = G.Config.VoiceRate
        G.Config.picForeColor = Me.picForeColor.BackColor
        G.Config.picBackColor = Me.picBackColor.BackColor
        G.Config.picHighlight = Me.picHighlight.BackColor
        G.Config.Font = New Font(Me.slblFontName.Text, CSng(Me.slblFontSize.Text), G.Utils.GetFontStyle())
        G.Config.VoiceRate = Me.GTrackBar3.Value
        G.frm_Main.SetColor()
    End Sub
    Private bitrateTable As Integer = 0
    Private Sub CMBLang_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBLang.SelectedIndexChanged
        ' Refills the network voice list for the language text currently selected.
        G.AddNetVoiceCombo(CMBNetVoice, CMBLang.Text)
    End Sub

    ''' <summary>
    ''' Keeps this window consistent with SaveSettings: index 0 shows only the local reader list.
    ''' </summary>
    Private Sub comselect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comselect.SelectedIndexChanged
        If comselect.SelectedIndex = 0 Then
            CMBLang.Visible = False
            CMBNetVoice.Visible = False
            CmbReader.Visible = True
        Else
            CMBLang.Visible = True
            CMBNetVoice.Visible = True
            CmbReader.Visible = False
        End If
    End Sub
End Class
