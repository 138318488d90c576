' Runs the settings window: a column of tab buttons, each showing one of seven panels, plus OK,
' Cancel and close buttons. On load, values come from G.Config and from the ReadSet section of
' settings.xml, and the page buttons, hotkey rows, voice choice and font labels are filled in
' before the General page is shown. Most handlers write a change into G.Config as soon as it
' happens; OK and the close button then call SaveSettings. The fields bitrateTable and meloading
' are shared: the format combo picks the bitrate table, and the slider handlers read it through
' getbitrate.
Imports System.IO

Partial Public Class FrmMainSettings
    Inherits System.Windows.Forms.Form

    Private Sub frmMainSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' OptionControl 0 selects simple quality mode (ComboBox8 enabled), and any other value
        ' selects advanced mode (FormatCB and Slider1 enabled). Setting Checked raises
        ' OptionQalityB_CheckedChanged only if the value really changes, so the enable states are
        ' also set here directly.
        If G.Config.OptionControl = 0 Then
            OptionQalityA.Checked = True
            If OptionQalityA.Checked = True Then
                FormatCB.Enabled = False
                Slider1.Enabled = False
                ComboBox8.Enabled = True
            Else
                FormatCB.Enabled = True
                Slider1.Enabled = True
                ComboBox8.Enabled = False
            End If
        Else
            OptionQalityB.Checked = True
            If OptionQalityB.Checked = False Then
                FormatCB.Enabled = False
                Slider1.Enabled = False
                ComboBox8.Enabled = True

            Else
                FormatCB.Enabled = True
                Slider1.Enabled = True
                ComboBox8.Enabled = False

            End If
        End If
        ' The background comes from G.Cache instead of being loaded from disk each time the form
        ' opens.
        BackgroundImage = G.Cache.AcquireImage(G.Path.AppPath("res\settings\st_bg.png"))
        ' The seven tab buttons pass their up image again as the last argument. The cancel, OK and
        ' close buttons further down pass Nothing in that place.
        Me.picgeneral.SetImage(G.Path.AppPath("res\settings\General_on.png"), G.Path.AppPath("res\settings\General_up.png"), G.Path.AppPath("res\settings\General_down.png"), Nothing, Nothing, G.Path.AppPath("res\settings\General_up.png"))
        Me.pictexttomp3.SetImage(G.Path.AppPath("res\settings\text_on.png"), G.Path.AppPath("res\settings\text_up.png"), G.Path.AppPath("res\settings\text_down.png"), Nothing, Nothing, G.Path.AppPath("res\settings\text_up.png"))
        Me.picdisplay.SetImage(G.Path.AppPath("res\settings\Display_on.png"), G.Path.AppPath("res\settings\Display_up.png"), G.Path.AppPath("res\settings\Display_down.png"), Nothing, Nothing, G.Path.AppPath("res\settings\Display_up.png"))
        Me.pichotkey.SetImage(G.Path.AppPath("res\settings\Hotkey_on.png"), G.Path.AppPath("res\settings\Hotkey_up.png"), G.Path.AppPath("res\settings\Hotkey_down.png"), Nothing, Nothing, G.Path.AppPath("res\settings\Hotkey_up.png"))
        Me.pictoolbar.SetImage(G.Path.AppPath("res\settings\ToolBar_on.png"), G.Path.AppPath("res\settings\ToolBar_up.png"), G.Path.AppPath("res\settings\ToolBar_down.png"), Nothing, Nothing, G.Path.AppPath("res\settings\ToolBar_up.png"))
        Me.picte.SetImage(G.Path.AppPath("res\settings\Typing_on.png"), G.Path.AppPath("res\settings\Typing_up.png"), G.Path.AppPath("res\settings\Typing_down.png"), Nothing, Nothing, G.Path.AppPath("res\settings\Typing_up.png"))
        Me.PicSc.SetImage(G.Path.AppPath("res\settings\Spelling_on.png"), G.Path.AppPath("res\settings\Spelling_up.png"), G.Path.AppPath("res\settings\Spelling_down.png"), Nothing, Nothing, G.Path.AppPath("res\settings\Spelling_up.png"))
        Me.piccancel.SetImage(G.Path.AppPath("res\settings\st_cancel_on.png"), G.Path.AppPath("res\settings\st_cancel_up.png"), G.Path.AppPath("res\settings\st_cancel_down.png"), Nothing, Nothing, Nothing)
        Me.picok.SetImage(G.Path.AppPath("res\settings\st_ok_on.png"), G.Path.AppPath("res\settings\st_ok_up.png"), G.Path.AppPath("res\settings\st_ok_down.png"), Nothing, Nothing, Nothing)
        Me.closebtn.SetImage(G.Path.AppPath("res\settings\close_on.png"), G.Path.AppPath("res\settings\close_up.png"), G.Path.AppPath("res\settings\close_down.png"), Nothing, Nothing, Nothing)
        ' Shows the General page first. Nothing is passed as the event args because the handler
        ' uses neither argument.
        picgeneral_Click(sender, Nothing)
        ' StrReadBy 0 selects RadioButton3, and any other value selects RadioButton4.
        If G.Config.StrReadBy = 0 Then
            RadioButton3.Checked = True
        Else
            RadioButton4.Checked = True
        End If
        ' The key lists must be filled before the hotkey loop below, because that loop selects a
        ' key by its text and needs the item to exist already.
        Me.ComboKey_add(Me.ComboBox1)
        Me.ComboKey_add(Me.ComboBox2)
        Me.ComboKey_add(Me.ComboBox3)
        Me.ComboKey_add(Me.ComboBox4)
        Me.ComboKey_add(Me.ComboBox5)
        Me.ComboKey_add(Me.ComboBox6)
        Me.ComboKey_add(Me.ComboBox7)
        comselect.Items.Clear()
        comselect.Items.Add("Free Voice")
        comselect.Items.Add("HD Voice")
        ' Negating IsNetVoice turns a True Boolean (-1) into 1, so the result is zero only when
        ' IsNetVoice is False or 0. That case picks "Free Voice" (index 0), and any other value
        ' picks "HD Voice" (index 1).
        If (-G.Config.IsNetVoice = 0) Then comselect.SelectedIndex = 0 Else comselect.SelectedIndex = 1
        G.AddLocalCombo(CmbReader)
        G.AddLangCombo(CMBLang)
        ' Only indexes 1 to 7 are used, matching the number at the end of the CheckCtrl,
        ' CheckShift, CheckAlt and ComboBox names in each hotkey row.
        Dim strReadHotkey(7) As String
        For i As Integer = 1 To 7
            ' A stored hotkey is its modifier names joined by "+", with the key last, and it
            ' defaults to "Ctrl+Alt+" and the row number (one default for all rows made
            ' every first OK a duplicate). For example, "Ctrl+Shift+F5" ticks Ctrl and Shift and
            ' selects "F5".
            strReadHotkey(i) = G.Config.LoadXML(G.Path.ConfigPath("\settings.xml"), "ReadSet", "HotKey" & CType(i, String), "Ctrl+Alt+" & i)
            ' All three modifier boxes are cleared first, so a modifier missing from the stored
            ' text ends up unticked rather than keeping its designer state.
            Me.GetControlInHotkey("CheckCtrl" & CStr(i)).Checked = False
            Me.GetControlInHotkey("CheckShift" & CStr(i)).Checked = False
            Me.GetControlInHotkey("CheckAlt" & CStr(i)).Checked = False
            ' Every "+" token, the key included, is compared exactly and with matching case, so
            ' "ctrl" would not tick CheckCtrl.
            For t As Integer = 0 To UBound(Split(strReadHotkey(i), "+"))
                If Split(strReadHotkey(i), "+")(t) = "Ctrl" Then Me.GetControlInHotkey("CheckCtrl" & CStr(i)).Checked = True
                If Split(strReadHotkey(i), "+")(t) = "Shift" Then Me.GetControlInHotkey("CheckShift" & CStr(i)).Checked = True
                If Split(strReadHotkey(i), "+")(t) = "Alt" Then Me.GetControlInHotkey("CheckAlt" & CStr(i)).Checked = True
            Next
            ' The last token is the key. For "Ctrl+Alt+3", the tokens are Ctrl, Alt and 3, and "3"
            ' matches the item ComboKey_add built from Chr(51).
            Me.GetControlInHotkey("ComboBox" & CStr(i)).SelectedItem = Split(strReadHotkey(i), "+")(UBound(Split(strReadHotkey(i), "+")))
        Next

        ' A missing entry defaults to "1". CBool of "1" gives True, so the extra hotkey rows start
        ' out enabled.
        G.Config.MoreHotKeyEnable = CBool(G.Config.LoadXML(G.Path.ConfigPath("\settings.xml"), "ReadSet", "HotKeyEnable", "1"))
        ' The Typing and Spelling buttons are hidden, so Panel6 and Panel7 can no longer be
        ' reached by a click.
        picte.Visible = False
        PicSc.Visible = False
        slblFontName.Text = G.Config.FontName
        slblFontStyle.Text = G.Config.FontStyle
        slblFontSize.Text = CStr(G.Config.FontSize)
        ' Setting the track bar raises GTrackBar3_ValueChanged when the value changes, which
        ' writes VoiceRate back and refreshes Label57.
        GTrackBar3.Value = G.Config.VoiceRate
        ' Lets pending window messages, such as repaints from the changes above, run before the
        ' form is shown.
        Application.DoEvents()
    End Sub

    Private Sub OptionQalityB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionQalityB.CheckedChanged
        ' CheckedChanged fires both when B becomes checked and when it becomes unchecked, so this
        ' one handler sets both modes. Checked means advanced mode: FormatCB and Slider1 are on
        ' and ComboBox8 is off. The labels of the inactive side are greyed out.
        If OptionQalityB.Checked = True Then
            FormatCB.Enabled = True
            Slider1.Enabled = True
            ComboBox8.Enabled = False
            OptionQalityB.ForeColor = Color.Black
            OptionQalityA.ForeColor = Color.DarkGray

            Label49.ForeColor = Color.Black
            Label50.ForeColor = Color.Black
            Label52.ForeColor = Color.Black
            LblBitrate.ForeColor = Color.Black

        Else
            FormatCB.Enabled = False
            Slider1.Enabled = False
            ComboBox8.Enabled = True
            OptionQalityB.ForeColor = Color.DarkGray
            OptionQalityA.ForeColor = Color.Black
            Label49.ForeColor = Color.DarkGray
            Label50.ForeColor = Color.DarkGray
            Label52.ForeColor = Color.DarkGray
            LblBitrate.ForeColor = Color.DarkGray
        End If

    End Sub


    Private Sub FormatCB_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatCB.SelectedValueChanged
        ' Format entries from index 24 onward use the second bitrate table. For example, index 24
        ' sets bitrateTable to 1, and slider step 8 then shows 128 kbit, which matches the nominal
        ' label.
        If FormatCB.SelectedIndex >= 24 Then
            bitrateTable = 1
            Label52.Text = "Current nominal bitrate 128 kbit"
        Else

            bitrateTable = 0
            Label52.Text = "Current nominal bitrate 80 kbit"
        End If
        ' bitrateTable and Label52 are updated even while loading, so that getbitrate uses the
        ' right table later. Only the bitrate label refresh is skipped.
        If meloading = True Then Exit Sub
        ' The label is redrawn from the slider's current step, because changing the table changes
        ' the kbit value of the same step.
        LblBitrate.Text = CStr(getbitrate(Slider1.Value)) & " kbit"

    End Sub
    ''' <summary>
    ''' Builds the 56 selectable key names in a fixed order: digits 0 to 9 (codes 48 to 57), letters
    ''' A to Z (65 to 90), F1 to F12, then eight named keys. Stored hotkey texts must match these
    ''' strings exactly for the load loop to select them.
    ''' </summary>
    Private Sub ComboKey_add(ByRef cmb As ComboBox)
        On Error Resume Next
        cmb.Items.Clear()
        For i As Integer = 48 To 57
            cmb.Items.Add(Chr(i).ToString)
        Next
        For i As Integer = 65 To 90
            cmb.Items.Add(Chr(i).ToString)
        Next
        For i As Integer = 1 To 12
            cmb.Items.Add("F" & i)
        Next
        cmb.Items.AddRange(New String() {"Add", "Subtract", "Left", "Up", "Right", "Down", "PageUp", "PageDown"})

    End Sub
    ''' <summary>
    ''' Searches only the direct children of Panel4 and compares names case-insensitively. It
    ''' returns Object, so callers set Checked and SelectedItem through late binding.
    ''' </summary>
    Private Function GetControlInHotkey(ByRef controlName As String) As Object
        On Error Resume Next
        Dim CtlReturn As Control = Nothing
        Dim Enumerator As IEnumerator
        GetControlInHotkey = CtlReturn
        Enumerator = Me.Controls("Panel4").Controls.GetEnumerator
        Do While Enumerator.MoveNext

            CtlReturn = CType(Enumerator.Current, Control)
            If UCase(CtlReturn.Name) = UCase(controlName) Then GetControlInHotkey = CtlReturn : Exit Do

        Loop
        ' The enumerator is disposed only if it implements IDisposable, which is the pattern For
        ' Each uses.
        If TypeOf Enumerator Is IDisposable Then
            DirectCast(Enumerator, IDisposable).Dispose()
        End If
        GetControlInHotkey = CtlReturn

    End Function

    ''' <summary>
    ''' Each tab handler marks its own button as selected and shows exactly one panel. The order is
    ''' General = Panel1, text-to-MP3 = 2, display = 3, hotkey = 4, toolbar = 5, picte = 6, PicSc =
    ''' 7. Adding a page means updating all seven handlers.
    ''' </summary>
    Private Sub picgeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picgeneral.Click
        picgeneral.IsSelected = True
        pictexttomp3.IsSelected = False
        picdisplay.IsSelected = False
        pichotkey.IsSelected = False
        pictoolbar.IsSelected = False
        picte.IsSelected = False
        PicSc.IsSelected = False
        Panel1.Visible = True
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
        Panel6.Visible = False
        Panel7.Visible = False


    End Sub

    ''' <summary>
    ''' Shows Panel2 and marks only pictexttomp3 as selected.
    ''' </summary>
    Private Sub pictexttomp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictexttomp3.Click
        picgeneral.IsSelected = False
        pictexttomp3.IsSelected = True
        picdisplay.IsSelected = False
        pichotkey.IsSelected = False
        pictoolbar.IsSelected = False
        picte.IsSelected = False
        PicSc.IsSelected = False
        Panel1.Visible = False
        Panel2.Visible = True
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
        Panel6.Visible = False
        Panel7.Visible = False
    End Sub

    ''' <summary>
    ''' Shows Panel3, the page with the font and color preview.
    ''' </summary>
    Private Sub picdisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picdisplay.Click
        picgeneral.IsSelected = False
        pictexttomp3.IsSelected = False
        picdisplay.IsSelected = True
        pichotkey.IsSelected = False
        pictoolbar.IsSelected = False
        picte.IsSelected = False
        PicSc.IsSelected = False
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = True
        Panel4.Visible = False
        Panel5.Visible = False
        Panel6.Visible = False
        Panel7.Visible = False
    End Sub

    ''' <summary>
    ''' Shows Panel4. GetControlInHotkey searches this panel's children for the hotkey row controls.
    ''' </summary>
    Private Sub pichotkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pichotkey.Click
        picgeneral.IsSelected = False
        pictexttomp3.IsSelected = False
        picdisplay.IsSelected = False
        pichotkey.IsSelected = True
        pictoolbar.IsSelected = False
        picte.IsSelected = False
        PicSc.IsSelected = False
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = True
        Panel5.Visible = False
        Panel6.Visible = False
        Panel7.Visible = False
    End Sub

    ''' <summary>
    ''' Shows Panel5 and marks only pictoolbar as selected.
    ''' </summary>
    Private Sub pictoolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictoolbar.Click
        picgeneral.IsSelected = False
        pictexttomp3.IsSelected = False
        picdisplay.IsSelected = False
        pichotkey.IsSelected = False
        pictoolbar.IsSelected = True
        picte.IsSelected = False
        PicSc.IsSelected = False
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = True
        Panel6.Visible = False
        Panel7.Visible = False

    End Sub

    ''' <summary>
    ''' Shows Panel6. The button is hidden on load, so this runs only if picte is made visible
    ''' again.
    ''' </summary>
    Private Sub picte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picte.Click
        picgeneral.IsSelected = False
        pictexttomp3.IsSelected = False
        picdisplay.IsSelected = False
        pichotkey.IsSelected = False
        pictoolbar.IsSelected = False
        picte.IsSelected = True
        PicSc.IsSelected = False
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
        Panel6.Visible = True
        Panel7.Visible = False
    End Sub

    ''' <summary>
    ''' Shows Panel7. Like picte, PicSc is hidden on load.
    ''' </summary>
    Private Sub PicSc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSc.Click
        picgeneral.IsSelected = False
        pictexttomp3.IsSelected = False
        picdisplay.IsSelected = False
        pichotkey.IsSelected = False
        pictoolbar.IsSelected = False
        picte.IsSelected = False
        PicSc.IsSelected = True
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
        Panel6.Visible = False
        Panel7.Visible = True
    End Sub
    ''' <summary>
    ''' There are two tables of 14 steps each, for slider index 0 to 13. bitrateTable picks the
    ''' table. Any other index falls through every Case and returns 0, which would display as "0
    ''' kbit".
    ''' </summary>
    Private Function getbitrate(Index As Integer) As Integer
        ' Step 8 is the nominal rate in both tables: 80 in table 0 and 128 in table 1. These match
        ' the two texts FormatCB_SelectedValueChanged writes to Label52.
        If bitrateTable = 0 Then

            Select Case Index
                Case 0 : getbitrate = 8
                Case 1 : getbitrate = 16
                Case 2 : getbitrate = 24
                Case 3 : getbitrate = 32
                Case 4 : getbitrate = 40
                Case 5 : getbitrate = 48
                Case 6 : getbitrate = 56
                Case 7 : getbitrate = 64
                Case 8 : getbitrate = 80
                Case 9 : getbitrate = 96
                Case 10 : getbitrate = 112
                Case 11 : getbitrate = 128
                Case 12 : getbitrate = 144
                Case 13 : getbitrate = 160
            End Select
        Else
            ' The second table starts higher and goes up to 320 at step 13.
            Select Case Index
                Case 0 : getbitrate = 32
                Case 1 : getbitrate = 40
                Case 2 : getbitrate = 48
                Case 3 : getbitrate = 56
                Case 4 : getbitrate = 64
                Case 5 : getbitrate = 80
                Case 6 : getbitrate = 96
                Case 7 : getbitrate = 112
                Case 8 : getbitrate = 128
                Case 9 : getbitrate = 160
                Case 10 : getbitrate = 192
                Case 11 : getbitrate = 224
                Case 12 : getbitrate = 256
                Case 13 : getbitrate = 320
            End Select
        End If
    End Function


    Private Sub Slider1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slider1.ValueChanged
        ' MP3Ogg stores the slider step, not the kbit value. The kbit value is derived only for
        ' display through getbitrate and the current bitrateTable.
        G.Config.MP3Ogg = Slider1.Value
        LblBitrate.Text = CStr(getbitrate(Slider1.Value)) & " kbit"
    End Sub

    Private Sub GTrackBar3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GTrackBar3.ValueChanged
        ' Label57 is also bound to VoiceRate in BindingControls, and here it is set directly so it
        ' follows the track bar at once.
        G.Config.VoiceRate = GTrackBar3.Value
        Label57.Text = CStr(GTrackBar3.Value)
    End Sub

    Private Sub piccancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles piccancel.Click
        ' Cancel skips SaveSettings. Handlers such as Slider1_ValueChanged and GTrackBar3_ValueChanged
        ' have already written their values to G.Config by this point.
        Me.Close()

    End Sub

    Private Sub picok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picok.Click
        ' OK and the close button both run SaveSettings before closing; only Cancel leaves it out.
        SaveSettings()
        Me.Close()

    End Sub
    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        SaveSettings()
        Me.Close()
    End Sub
    Private Sub Panel9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel9.MouseDown
        ' Checks the current button state through Control.MouseButtons rather than e.Button, and
        ' lets WinAPI.DragForm move the window while Panel9 is held.
        If Control.MouseButtons = System.Windows.Forms.MouseButtons.Left Then WinAPI.DragForm(Me)

    End Sub
    Private Sub CmdFormatFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFormatFont.Click

        ' Cancel leaves the preview and the font settings as they were.
        On Error Resume Next
        ' The dialog opens with the preview's current selection font and color. On OK, the whole
        ' preview text is selected so the new font and color apply to all of it.
        With Me.RTB_preview
            FontDialog1.Font = .SelectionFont
            FontDialog1.Color = .SelectionColor
            If FontDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            .SelectionStart = 0
            .SelectionLength = .Text.Length
            .SelectionFont = FontDialog1.Font
            .SelectionColor = FontDialog1.Color
        End With
        ' Because the whole text was just given one font, SelectionFont describes all of it. Its
        ' name, size and each style flag are copied into G.Config one by one.
        G.Config.FontName = RTB_preview.SelectionFont.Name
        If RTB_preview.SelectionFont.Bold = True Then G.Config.FontStyle_HasBold = True Else G.Config.FontStyle_HasBold = False
        If RTB_preview.SelectionFont.Italic = True Then G.Config.FontStyle_HasItalic = True Else G.Config.FontStyle_HasItalic = False
        If RTB_preview.SelectionFont.Strikeout = True Then G.Config.FontStyle_HasStrikethru = True Else G.Config.FontStyle_HasStrikethru = False
        If RTB_preview.SelectionFont.Underline = True Then G.Config.FontStyle_HasUnderline = True Else G.Config.FontStyle_HasUnderline = False
        G.Config.FontSize = RTB_preview.SelectionFont.Size
    End Sub
    Private Sub picForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Attached to PictureBox1's click. The picForeColor panel holds the chosen color, and the
        ' preview text color follows it.
        G.Config.picForeColor = SetUserColor(picForeColor)
        Me.RTB_preview.ForeColor = picForeColor.BackColor
    End Sub
    Private Sub picBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Attached to PictureBox3's click. The picBackColor panel sets the preview's background.
        G.Config.picBackColor = SetUserColor(picBackColor)
        Me.RTB_preview.BackColor = picBackColor.BackColor
    End Sub
    Private Sub picHighlight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Selects the same 13 characters starting at index 11 that BindingControls highlights, so
        ' the new highlight color replaces only that range.
        Me.RTB_preview.SelectionStart = 11
        Me.RTB_preview.SelectionLength = 13
        G.Config.picHighlight = SetUserColor(picHighlight)
        Me.RTB_preview.SelectionBackColor = picHighlight.BackColor
    End Sub
    ''' <summary>
    ''' On Cancel, the panel keeps its color and that old color is returned, so callers write the
    ''' unchanged value back into G.Config.
    ''' </summary>
    Private Function SetUserColor(colorPanel As System.Windows.Forms.Panel) As System.Drawing.Color
        On Error Resume Next
        Dim dlgColors As New System.Windows.Forms.ColorDialog
        Dim result As System.Windows.Forms.DialogResult

        ' FullOpen False opens the dialog with only the basic palette shown, though the user can
        ' still expand it.
        dlgColors.FullOpen = False

        result = dlgColors.ShowDialog()

        ' if color was selected, use it to set the background color
        ' of the control that called this subroutine
        If result = System.Windows.Forms.DialogResult.OK Then
            colorPanel.BackColor = dlgColors.Color
        End If
        ' return the selected color
        Return colorPanel.BackColor
    End Function
    Private Sub BindingControls()
        ' Each combo gets its list before its binding is added, so the bound SelectedIndex or Text
        ' refers to items that are already loaded.
        ComboBox8.DataSource = New BindingSource(G.Config.SimpleItemList, Nothing)
        ComboBox8.DataBindings.Add("SelectedIndex", G.Config, "SimplyControl")

        FormatCB.DataSource = New BindingSource(G.Config.AdvancedItemList, Nothing)
        ' Setting FormatCB's text through the binding can raise FormatCB_SelectedValueChanged,
        ' which picks bitrateTable. The meloading check there keeps it from touching the bitrate
        ' label.
        FormatCB.DataBindings.Add("Text", G.Config, "Format")
        ' The slider is not bound. It is set once from MP3Ogg, and Slider1_ValueChanged writes the
        ' value back.
        Slider1.Value = G.Config.MP3Ogg
        ' Each binding names a G.Config property as a string. Adding a binding for a property that
        ' does not exist throws, so renaming a property means renaming it here too.
        isIgnoreAllCapitalWordsBtn.DataBindings.Add("Checked", G.Config, "IgnoreAllCapitalWordsBtn")
        isIgnoreFirstCapitalWordsBtn.DataBindings.Add("Checked", G.Config, "IgnoreFirstCapitalWordsBtn")
        isIgnoreInternetAddressesBtn.DataBindings.Add("Checked", G.Config, "IgnoreInternetAddressesBtn")
        isIgnoreHtmlTagsBtn.DataBindings.Add("Checked", G.Config, "IgnoreHtmlTagsBtn")
        isIgnoreHyphenatedWordsBtn.DataBindings.Add("Checked", G.Config, "IgnoreHyphenatedWordsBtn")
        isIgnoreMixedCapsWordsBtn.DataBindings.Add("Checked", G.Config, "IgnoreMixedCapsWordsBtn")
        isIgnoreMixedDigitWordsBtn.DataBindings.Add("Checked", G.Config, "IgnoreMixedDigitWordsBtn")
        isIgnoreFileNamesBtn.DataBindings.Add("Checked", G.Config, "IgnoreFileNamesBtn")
        isIgnoreRepeatWords.DataBindings.Add("Checked", G.Config, "IgnoreRepeatWords")
        ChkLetter.DataBindings.Add("Checked", G.Config, "ChkLetter")
        ChkWord.DataBindings.Add("Checked", G.Config, "ChkWord")
        ChkSentence.DataBindings.Add("Checked", G.Config, "ChkSentence")
        ChkWordbar.DataBindings.Add("Checked", G.Config, "ChkWordbar")
        ChkExcelbar.DataBindings.Add("Checked", G.Config, "ChkExcelbar")
        ChkPPTbar.DataBindings.Add("Checked", G.Config, "ChkPPTbar")
        ChkOutlookbar.DataBindings.Add("Checked", G.Config, "ChkOutlookbar")
        chkIEHighlight.DataBindings.Add("Checked", G.Config, "chkIEHighlight")
        ChkFireFoxBar.DataBindings.Add("Checked", G.Config, "ChkFireFoxBar")
        Label57.DataBindings.Add("Text", G.Config, "VoiceRate")
        slblFontName.DataBindings.Add("Text", G.Config, "FontName")
        slblFontStyle.DataBindings.Add("Text", G.Config, "FontStyle")
        slblFontSize.DataBindings.Add("Text", G.Config, "FontSize")
        picForeColor.DataBindings.Add("BackColor", G.Config, "picForeColor")
        picBackColor.DataBindings.Add("BackColor", G.Config, "picBackColor")
        picHighlight.DataBindings.Add("BackColor", G.Config, "picHighlight")
        RTB_preview.DataBindings.Add("Font", G.Config, "Font")
        ' Only hotkey rows 4 to 6 depend on MoreHotKeyEnable. Rows 1 to 3 and 7 stay enabled
        ' whatever the checkbox says.
        CheckCtrl4.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckCtrl5.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckCtrl6.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckShift4.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckShift5.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckShift6.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckAlt4.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckAlt5.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        CheckAlt6.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")

        ComboBox4.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        ComboBox5.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        ComboBox6.DataBindings.Add("Enabled", G.Config, "MoreHotKeyEnable")
        ' This must come before the Add below, so ticking the box writes MoreHotKeyEnable at once
        ' instead of waiting for the checkbox to lose focus.
        ChkEnableHotKey.DataBindings.DefaultDataSourceUpdateMode = System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged
        ChkEnableHotKey.DataBindings.Add("Checked", G.Config, "MoreHotKeyEnable")
        RTB_preview.SelectionStart = 11
        RTB_preview.SelectionLength = 13
        ' The font is built from the label texts bound just above, so these lines must stay after
        ' those bindings. CSng needs the size label to hold a number.
        RTB_preview.SelectionFont = New Font(slblFontName.Text, CSng(slblFontSize.Text), G.Utils.GetFontStyle)
        RTB_preview.Font = New Font(slblFontName.Text, CSng(slblFontSize.Text), G.Utils.GetFontStyle)
        RTB_preview.ForeColor = G.Config.picForeColor
        RTB_preview.BackColor = G.Config.picBackColor
        RTB_preview.SelectionBackColor = G.Config.picHighlight
    End Sub
End Class
