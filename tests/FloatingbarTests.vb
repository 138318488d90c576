''' <summary>
''' The floating bar (btnMiniboard and mainbtn), its reading of the clipboard's text, its settings,
''' and the hotkeys.
''' </summary>
Public Class FloatingbarTests

    ''' <summary>
    ''' The bar is read back after the click, so the caller gets the form that btnMiniboard just
    ''' showed.
    ''' </summary>
    Private Shared Function ToBar() As FrmFloatingbar
        App.Run(Sub() App.Click(G.frm_Main.btnMiniboard))
        Return App.Run(Function() G.frm_Floatingbar)
    End Function

    <Fact>
    Public Sub SwitchingToTheBarAndBackKeepsTheDocument()
        Dim text As String = App.Run(Function() G.DocsCtrl.rchtext.Text)
        ' Two rounds check that a second switch works too. Each round's bar is disposed by
        ' mainbtn, so ToBar returns a new one each time.
        For i As Integer = 1 To 2
            Dim bar As FrmFloatingbar = ToBar()
            Assert.True(App.Run(Function() bar.Visible And Not G.frm_Main.Visible))
            App.Run(Sub() App.Click(bar.mainbtn))
            Assert.True(App.Run(Function() bar.IsDisposed And G.frm_Main.Visible))
        Next
        ' The documents panel and its text must survive both round trips unchanged.
        Assert.True(App.Run(Function() G.frm_Main.plMain.Controls.Contains(G.DocsCtrl) And G.DocsCtrl.rchtext.Text = text))
    End Sub

    ''' <summary>
    ''' The text lands on the clipboard, as the bar's Ctrl+C leaves it, and the bar's Timer2 takes it
    ''' (its tick turns the timer off first and takes the text after a DoEvents).
    ''' </summary>
    Private Shared Sub Copy(bar As FrmFloatingbar, text As String)
        App.Run(Sub()
                    Clipboard.SetText(text)
                    bar.Timer2.Enabled = True
                End Sub)
        ' Timer2's tick turns the timer off before its DoEvents, so Enabled = False alone does not
        ' mean the text was taken. A check that runs nested inside that DoEvents sees Timer2_Tick
        ' on the stack, so the wait holds until the tick has returned.
        Assert.True(App.WaitFor(Function() Not bar.Timer2.Enabled And Not Environment.StackTrace.Contains("Timer2_Tick")))
    End Sub

    <Fact>
    Public Sub TheBarReadsTheClipboardsText()
        Dim bar As FrmFloatingbar = ToBar()
        ' Played with an empty bar, PlayBtn shows a message box. Post lets App.Answer close it
        ' with OK.
        App.Post(Sub() App.Click(bar.PlayBtn))
        Assert.Equal("No text selected!", App.Answer("OK"))
        Copy(bar, "The bar reads this sentence aloud. And then a second one.")
        App.Run(Sub() App.Click(bar.PlayBtn))
        ' A nonzero selection in RTBMini is the word being read.
        Assert.True(App.WaitFor(Function() G.Config.IsReading And bar.RTBMini.SelectionLength > 0))
        Assert.StartsWith("The bar reads", App.Run(Function() bar.RTBMini.Text))
        App.Run(Sub() App.Click(bar.PlayBtn))
        ' A second PlayBtn click pauses the reading: PlayBtn turns to Direction 0 and StopBtn
        ' stays enabled.
        Assert.True(App.WaitFor(Function() G.Voice.GetStatus() = ClsVoice.Status.Pausing And bar.PlayBtn.Direction = 0 And bar.StopBtn.Enabled))
        App.Run(Sub() App.Click(bar.StopBtn))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' The same text again, once a reading has reached its second sentence: highlighted from its start.
        App.Run(Sub() App.Click(bar.PlayBtn))
        ' "then" is in the second sentence, so this waits until the reading has moved past the
        ' first.
        Assert.True(App.WaitFor(Function() bar.RTBMini.SelectedText = "then"))
        App.Run(Sub() App.Click(bar.StopBtn))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        App.Run(Sub() App.Click(bar.PlayBtn))
        ' "The " takes indexes 0 to 3, so the second word, "bar", starting at 4 shows the reading
        ' began from the text's start.
        Assert.True(App.WaitFor(Function() bar.RTBMini.SelectedText = "bar" And bar.RTBMini.SelectionStart = 4))
        App.Run(Sub() App.Click(bar.StopBtn))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' The bar's height after DownBtn is pinned to the value set by that click.
        App.Run(Sub() App.Click(bar.DownBtn))
        Assert.Equal(310, App.Run(Function() bar.Height))
        ' mainbtn returns to the main window, which the other tests start from.
        App.Run(Sub() App.Click(bar.mainbtn))
    End Sub

    <Fact>
    Public Sub TheBarsSettingsChooseTheVoiceAndSpeedOfTheNextReading()
        Dim bar As FrmFloatingbar = ToBar()
        ' The whole settings dialog is driven in one App.Run, from opening it to clicking picok.
        Dim chosen As String = App.Run(Function()
                                           App.Click(bar.settingbtn)
                                           ' settingbtn's click leaves a FrmFloatingbarSettings
                                           ' open, found here among the open forms.
                                           Dim s As FrmFloatingbarSettings = Application.OpenForms.OfType(Of FrmFloatingbarSettings).First()
                                           ' Label57 starts at the configured VoiceRate.
                                           Assert.Equal(CStr(G.Config.VoiceRate), s.Label57.Text)
                                           ' The last reader in CmbReader is chosen, and its text
                                           ' is returned for the check after playing.
                                           s.CmbReader.SelectedIndex = s.CmbReader.Items.Count - 1
                                           s.GTrackBar3.Value = 3
                                           Dim name As String = s.CmbReader.Text
                                           App.Click(s.picok)
                                           Return name
                                       End Function)
        Copy(bar, "The chosen voice reads this.")
        App.Run(Sub() App.Click(bar.PlayBtn))
        Assert.True(App.WaitFor(Function() G.Config.IsReading))
        ' The voice and rate chosen in the dialog apply to the next reading. The trackbar's 3
        ' becomes Voice.Rate 3.
        Assert.True(App.Run(Function() G.Voice.Voice.showname = chosen And G.Voice.Rate = 3))
        App.Run(Sub() App.Click(bar.mainbtn))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' The first free voice and speed 0 are put back for the other tests.
        App.Run(Sub()
                    App.ChooseFreeVoice(0)
                    G.frm_Main.gtbarSpeed.Value = 0
                End Sub)
    End Sub

    ''' <summary>
    ''' xdotool gets the window's handle as its id. "windowfocus --sync" waits until the window has
    ''' focus before the keys are sent.
    ''' </summary>
    Private Shared Sub Press(keys As String, window As Form)
        Dim id As String = App.Run(Function() window.Handle.ToString)
        ' WaitForExit makes sure the keys are sent before the caller starts waiting for their
        ' effect.
        Process.Start("xdotool", "windowfocus --sync " & id & " key " & keys).WaitForExit()
    End Sub

    <Fact>
    Public Sub HotkeysChangeTheBarsSpeakerSwitchBackAndPlayInTheMainWindow()
        ' The combinations go into settings.xml first. SetHotkeys, called below once
        ' MoreHotKeyEnable is on, then registers them.
        Dim file As String = G.Path.ConfigPath("\settings.xml")
        G.Config.SetXML(file, "ReadSet", "HotKey1", "Ctrl+Shift+F5")
        G.Config.SetXML(file, "ReadSet", "HotKey3", "Ctrl+Shift+F6")
        G.Config.SetXML(file, "ReadSet", "HotKey6", "Ctrl+Shift+F11")
        App.Run(Sub()
                    App.ChooseFreeVoice(0)
                    G.Config.MoreHotKeyEnable = True
                    ClsShortcut.SetHotkeys()
                End Sub)
        ' ChooseFreeVoice(0) runs first, so the change-speaker key (HotKey6) should move on to
        ' VoiceLocal(1).
        Dim bar As FrmFloatingbar = ToBar()
        Press("ctrl+shift+F11", bar)
        Assert.True(App.WaitFor(Function() G.Voice.Voice.showname = G.VoiceLocal(1).showname))
        ' Ctrl+Shift+F6 is HotKey3 here. It closes the bar and shows the main window.
        Press("ctrl+shift+F6", bar)
        Assert.True(App.WaitFor(Function() bar.IsDisposed And G.frm_Main.Visible))
        ' Ctrl+Shift+F5 is HotKey1 here. It starts reading in the main window, with btnPlay at
        ' Direction 1.
        Press("ctrl+shift+F5", G.frm_Main)
        Assert.True(App.WaitFor(Function() G.Config.IsReading And G.frm_Main.btnPlay.Direction = 1))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        App.Run(Sub() App.ChooseFreeVoice(0))
    End Sub

    <Fact>
    Public Sub ASavedCombinationIsRegisteredAsItsModifiersAndKey()
        Dim file As String = G.Path.ConfigPath("\settings.xml")
        ' Without a settings file, "<settings />" is written back at the end.
        Dim saved As String = If(IO.File.Exists(file), IO.File.ReadAllText(file), "<settings />")
        G.Config.SetXML(file, "ReadSet", "HotKey1", "Ctrl+Shift+F5")
        G.Config.SetXML(file, "ReadSet", "HotKey2", "Alt+A")
        ' An empty HotKey3 is still registered, with Keys.None.
        G.Config.SetXML(file, "ReadSet", "HotKey3", "")
        App.Run(Sub() ClsShortcut.SetHotkeys())
        ' Reflection reads Common.WinAPI's private static HotKeys dictionary to see what
        ' SetHotkeys registered.
        Dim registered = CType(GetType(Common.WinAPI).GetField("HotKeys", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Dictionary(Of Integer, KeyValuePair(Of IntPtr, Keys)))
        ' The assertions pair HotKey1 with key 11114, HotKey2 with 11113 and HotKey3 with 11112.
        Assert.Equal(Keys.Control Or Keys.Shift Or Keys.F5, registered(11114).Value)
        Assert.Equal(Keys.Alt Or Keys.A, registered(11113).Value)
        Assert.Equal(Keys.None, registered(11112).Value)
        ' Writing back the saved file and registering again restores the hotkeys from before the
        ' test.
        IO.File.WriteAllText(file, saved)
        App.Run(Sub() ClsShortcut.SetHotkeys())
    End Sub

    ''' <summary>
    ''' To MP3 is HotKey2; speed up, slow down and change speaker (HotKey4 to 6) act only when
    ''' MoreHotKeyEnable is on; pause is HotKey7.
    ''' </summary>
    <Fact>
    Public Sub TheOtherHotkeysActInTheMainWindow()
        Dim file As String = G.Path.ConfigPath("\settings.xml")
        Dim saved As String = If(IO.File.Exists(file), IO.File.ReadAllText(file), "<settings />")
        Dim more As Boolean = G.Config.MoreHotKeyEnable
        ' HotKey i gets Ctrl+Shift+F(i+5): 2 becomes F7, 4 becomes F9, 5 becomes F10, 6 becomes
        ' F11 and 7 becomes F12.
        For Each i As Integer In {2, 4, 5, 6, 7}
            G.Config.SetXML(file, "ReadSet", "HotKey" & i, "Ctrl+Shift+F" & (i + 5))
        Next
        App.Run(Sub()
                    G.Config.MoreHotKeyEnable = False
                    ClsShortcut.SetHotkeys()
                End Sub)
        ' With MoreHotKeyEnable off, F9 (speed up) is pressed but leaves VoiceRate at 0. F7 (To
        ' MP3) still opens frmmp3update.
        Press("ctrl+shift+F9", G.frm_Main)
        Press("ctrl+shift+F7", G.frm_Main)
        Assert.True(App.WaitFor(Function() Application.OpenForms.OfType(Of frmmp3update).Any()))
        Assert.Equal(0, App.Run(Function() G.Config.VoiceRate))
        App.Run(Sub()
                    ' The MP3 window is closed before the extra hotkeys are switched on and
                    ' registered again.
                    App.Click(Application.OpenForms.OfType(Of frmmp3update).First().closebtn)
                    G.Config.MoreHotKeyEnable = True
                    ClsShortcut.SetHotkeys()
                End Sub)
        Press("ctrl+shift+F9", G.frm_Main)
        ' F9 raises VoiceRate from 0 to 1 and moves gtbarSpeed with it. F10 brings both back to 0.
        Assert.True(App.WaitFor(Function() G.Config.VoiceRate = 1 And G.frm_Main.gtbarSpeed.Value = 1))
        Press("ctrl+shift+F10", G.frm_Main)
        Assert.True(App.WaitFor(Function() G.Config.VoiceRate = 0 And G.frm_Main.gtbarSpeed.Value = 0))
        Press("ctrl+shift+F11", G.frm_Main)
        ' F11 moves CombLocal to index 1 and makes that voice the current one.
        Assert.True(App.WaitFor(Function() G.frm_Main.CombLocal.SelectedIndex = 1 And G.Voice.Voice.showname = G.frm_Main.CombLocal.Text))
        App.Run(Sub()
                    App.ChooseFreeVoice(0)
                    App.Play("The pause hotkey holds this reading. It goes on after a resume.")
                End Sub)
        ' The wait includes btnPlay no longer animating before the pause key is pressed.
        Assert.True(App.WaitFor(Function() G.Config.IsReading And G.frm_Main.btnPlay.Direction = 1 And Not G.frm_Main.btnPlay.isAnimating))
        Press("ctrl+shift+F12", G.frm_Main)
        Assert.True(App.WaitFor(Function() G.Voice.GetStatus() = ClsVoice.Status.Pausing And G.frm_Main.btnPlay.Direction = 0))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' The settings file and MoreHotKeyEnable are restored, then registered again.
        IO.File.WriteAllText(file, saved)
        App.Run(Sub()
                    G.Config.MoreHotKeyEnable = more
                    ClsShortcut.SetHotkeys()
                End Sub)
    End Sub

End Class
