''' <summary>
''' The settings dialog, the upgrade gates, help and about, the update check and the first-run panel, from FrmMain.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' This is the settings file the tests read back with LoadXML to see what the program saved.
    ''' </summary>
    Private Shared ReadOnly Xml As String = G.Path.ConfigPath("\settings.xml")
    ''' <summary>
    ''' The browser script appends each address it is given to this file, one per line. The script
    ''' itself sits at this path plus ".sh".
    ''' </summary>
    Private Shared ReadOnly Pages As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "pages")

    Shared Sub New()
        ' xdg-open's browser: notes the pages the program opens.
        IO.File.WriteAllText(Pages & ".sh", "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Pages & """" & vbLf)
        ' Waiting for chmod makes the script executable before any test can open a page.
        Process.Start("chmod", "+x """ & Pages & ".sh""").WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", Pages & ".sh")
    End Sub

    ''' <summary>
    ''' The file only grows, because the script appends with &gt;&gt;, so the check is a Contains.
    ''' Any page opened earlier in the run also satisfies it. The page is passed as the failure
    ''' message, so a failed wait names the missing page.
    ''' </summary>
    Private Shared Sub Opens(page As String, click As Action)
        App.Run(click)
        Assert.True(App.WaitFor(Function() IO.File.Exists(Pages) AndAlso IO.File.ReadAllText(Pages).Contains(page)), page)
    End Sub

    ''' <summary>
    ''' Clicks and waits for the window it opens to run its own loop: Mono may run a test's call while
    ''' the window is still being shown (in its Load's DoEvents), where a click that closes it is lost.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(click As Action) As T
        App.Post(click)
        Dim f As T = Nothing
        Assert.True(App.WaitFor(Function()
                                    ' The newest visible instance is taken. The check fails while
                                    ' the call stack still runs inside SetVisibleCore, that is,
                                    ' while the window is still being shown.
                                    f = Application.OpenForms.OfType(Of T).LastOrDefault(Function(x) x.Visible)
                                    Return f IsNot Nothing AndAlso Not Environment.StackTrace.Contains("SetVisibleCore")
                                End Function))
        Return f
    End Function

    Private Shared Sub Shut(f As Form)
        ' Finds the control named "closebtn" anywhere in the form's control tree; indexing (0)
        ' throws if there is none.
        App.Run(Sub() App.Click(f.Controls.Find("closebtn", True)(0)))
        Assert.True(App.WaitFor(Function() Not f.Visible))
    End Sub

    Private Shared Function Settings() As FrmMainSettings
        Return Open(Of FrmMainSettings)(Sub() App.Click(G.frm_Main.btnSettings))
    End Function

    <Fact>
    Public Sub OkAppliesTheFontColourReadingOptionAndVoiceToTheNextReading()
        Dim f = Settings()
        App.Run(Sub()
                    ' Each tab picture is paired with the panel it must show. General comes last,
                    ' so the dialog ends on its first page.
                    For Each p In {(f.pictexttomp3, f.Panel2), (f.picdisplay, f.Panel3), (f.pichotkey, f.Panel4), (f.pictoolbar, f.Panel5), (f.picgeneral, f.Panel1)}
                        App.Click(p.Item1)
                        Assert.True(p.Item2.Visible)
                    Next
                End Sub)
        ' The font dialog is posted because it holds its caller until answered. Each poll looks at
        ' the last open form and, once it is titled "Font", picks DejaVu Serif in its last
        ' ListBox.
        App.Post(Sub() App.Click(f.CmdFormatFont))
        Assert.True(App.WaitFor(Function()
                                    Dim d As Form = Application.OpenForms.Cast(Of Form).Last()
                                    If d.Text = "Font" Then d.Controls.OfType(Of ListBox).Last().SelectedItem = "DejaVu Serif"
                                    Return d.Text = "Font"
                                End Function))
        App.Answer("OK")
        Assert.True(App.WaitFor(Function() G.Config.FontName = "DejaVu Serif"))
        ' The colour dialog is accepted as it opens, and the test expects that to give black.
        App.Post(Sub() App.Click(f.PictureBox3))
        App.Answer("OK")
        Assert.True(App.WaitFor(Function() G.Config.picBackColor.ToArgb() = Color.Black.ToArgb()))
        ' Remembers the name of the second reader entry before choosing it, to compare with the
        ' voice actually used.
        Dim voice As String = App.Run(Function() f.CmbReader.Items(1))
        App.Run(Sub()
                    f.RadioButton4.Checked = True
                    f.CmbReader.SelectedIndex = 1
                    App.Click(f.picok)
                    App.Play(Text2)
                End Sub)
        Assert.True(App.WaitFor(Function() G.Config.IsReading))
        ' The passage end passing the word "second" shows the chosen reading option took effect.
        ' The voice name shows the reader did too.
        Assert.True(App.Run(Function() G.Document.m_EndPos > Text2.IndexOf("second") And G.Voice.Voice.showname = voice))
        Assert.True(App.Run(Function() G.DocsCtrl.rchtext.Font.Name = "DejaVu Serif" And G.DocsCtrl.rchtext.BackColor.ToArgb() = Color.Black.ToArgb()))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' Puts back the defaults in memory and on screen so later tests start from them.
        App.Run(Sub()
                    G.Config.StrReadBy = 0
                    G.Config.picBackColor = Color.White
                    G.Config.FontName = "Arial"
                    G.Config.Font = New Font("Arial", 12)
                    G.frm_Main.SetColor()
                    App.ChooseFreeVoice(0)
                End Sub)
    End Sub

    <Fact>
    Public Sub ADuplicateHotkeyIsRefused()
        ' The value read before the dialog opens must still be in the file after the refusal.
        Dim saved As String = G.Config.LoadXML(Xml, "ReadSet", "HotKey2", "none")
        Dim f = Settings()
        App.Post(Sub()
                     ' Copying hotkey 1's keys and modifiers into hotkey 2 makes a duplicate. The
                     ' OK click is posted because the message box it raises blocks.
                     f.CheckCtrl2.Checked = f.CheckCtrl1.Checked
                     f.CheckShift2.Checked = f.CheckShift1.Checked
                     f.CheckAlt2.Checked = f.CheckAlt1.Checked
                     f.ComboBox2.SelectedItem = f.ComboBox1.SelectedItem
                     App.Click(f.picok)
                 End Sub)
        ' Answer returns the message box's text, which must be the duplicate-hotkey message. The
        ' dialog then closes without saving.
        Assert.Equal(G.Msg_HotKeyAlreadyAssigned, App.Answer("OK"))
        Assert.True(App.WaitFor(Function() Not f.Visible))
        Assert.Equal(saved, G.Config.LoadXML(Xml, "ReadSet", "HotKey2", "none"))
    End Sub

    <Fact>
    Public Sub ANewHotkeyIsSavedAndRegistered()
        ' The fallback "Ctrl+Alt+2" makes sure the restore at the end writes a real value.
        Dim saved As String = G.Config.LoadXML(Xml, "ReadSet", "HotKey2", "Ctrl+Alt+2")
        Dim f = Settings()
        App.Run(Sub()
                    f.CheckCtrl2.Checked = True
                    f.CheckShift2.Checked = True
                    f.CheckAlt2.Checked = False
                    f.ComboBox2.SelectedItem = "F7"
                    App.Click(f.picok)
                End Sub)
        ' The saved form lists the modifiers as Ctrl then Shift, then the key, joined by "+".
        Assert.Equal("Ctrl+Shift+F7", G.Config.LoadXML(Xml, "ReadSet", "HotKey2", ""))
        Dim id As String = App.Run(Function() G.frm_Main.Handle.ToString)
        ' Sending the combination to the main window must open frmmp3update, which shows the
        ' hotkey was registered and not only saved.
        Shut(Open(Of frmmp3update)(Sub() Process.Start("xdotool", "windowfocus --sync " & id & " key ctrl+shift+F7")))
        G.Config.SetXML(Xml, "ReadSet", "HotKey2", saved)
        ' After the old value is written back, hotkeys are registered again from it.
        App.Run(Sub() ClsShortcut.SetHotkeys())
    End Sub

    <Fact>
    Public Sub CancelDropsTheReadingOptionAndHotkeys()
        Dim saved As String = G.Config.LoadXML(Xml, "ReadSet", "HotKey2", "none")
        Dim by As Integer = G.Config.StrReadBy
        App.Run(Sub() App.Click(G.frm_Main.btnhelp))
        Dim f = Open(Of FrmMainSettings)(Sub() G.frm_Main.SettingsToolStripMenuItem.PerformClick())
        App.Run(Sub()
                    ' Unchecking the enable box disables the hotkey controls, and checking it
                    ' enables them again.
                    f.ChkEnableHotKey.Checked = False
                    Assert.False(f.ComboBox4.Enabled Or f.CheckCtrl6.Enabled)
                    f.ChkEnableHotKey.Checked = True
                    Assert.True(f.ComboBox4.Enabled And f.CheckCtrl6.Enabled)
                    f.RadioButton4.Checked = True
                    f.ComboBox2.SelectedItem = "F8"
                    ' Cancel must drop both the reading option and the hotkey change, in memory
                    ' and in the file.
                    App.Click(f.piccancel)
                End Sub)
        Assert.True(App.WaitFor(Function() Not f.Visible))
        Assert.Equal(by, G.Config.StrReadBy)
        Assert.Equal(saved, G.Config.LoadXML(Xml, "ReadSet", "HotKey2", "none"))
    End Sub

    <Fact>
    Public Sub UpgradeGatesOpenTheirScreens()
        ' The upgrade screen's two buttons each open their own page.
        Dim u = Open(Of FrmUpgrade)(Sub() App.Click(G.frm_Main.btnUpgrade))
        Opens(G.URL_FreeUpgrade, Sub() App.Click(u.BtnUpgrade))
        Opens(G.URL_price, Sub() App.Click(u.BtnPrice))
        Shut(u)
        Dim m = Open(Of frmmp3update)(Sub() App.Click(G.frm_Main.btnMp3))
        Opens("www.vendor.example/order_pc.php", Sub() App.Click(m.BtnUpgrade))
        Shut(m)
        ' These two gates are only shown and closed.
        Shut(Open(Of frmpeup)(Sub() App.Click(G.DocsCtrl.BtnPE)))
        Shut(Open(Of frmccup)(Sub() App.Click(G.DocsCtrl.BtnXML)))
    End Sub

    <Fact>
    Public Sub HelpMenuAndFeedbackOpenTheirPagesAndAboutShowsTheVersion()
        App.Run(Sub() App.Click(G.frm_Main.btnhelp))
        Opens("help.html", Sub() G.frm_Main.HelpFileToolStripMenuItem.PerformClick())
        Opens("faq.php", Sub() G.frm_Main.ToolStripMenuItem8.PerformClick())
        ' Each address is written on its own line, so adding vbLf matches only an address that
        ' ends right after "example/".
        Opens("example/" & vbLf, Sub() G.frm_Main.VisitDallaRixWebsiteToolStripMenuItem.PerformClick())
        Opens("#voices", Sub() G.frm_Main.AddMoreVoicesToolStripMenuItem.PerformClick())
        Opens("feedback.php", Sub() App.Click(G.frm_Main.btnFeedback))
        Dim a = Open(Of FrmAbout)(Sub() G.frm_Main.AboutUsToolStripMenuItem.PerformClick())
        ' The About text must end with the program's version.
        Assert.EndsWith(G.Com_Version, App.Run(Function() a.Label6.Text))
        App.Run(Sub() a.Close())
    End Sub

    <Fact>
    Public Sub TheUpdateCheckOffersOnlyANewerVersion()
        ' The start's check, with the version the stand-in has as the newest (tests/run.sh).
        Assert.True(App.WaitFor(Function() G.g_checkupdate.success = "false"))
        ' A direct query with "12.0.014" must also answer "false".
        Assert.Equal("false", WsServer.checkupdatebyphp("105", "12.0.014").success)
        Dim u = Open(Of Frmcheckupdate)(Sub()
                                            ' An older running version, 12.0.012, plus the timer
                                            ' must bring up the update window.
                                            G.g_SoftVer = "12.0.012"
                                            G.frm_Main.Timer1.Enabled = True
                                        End Sub)
        ' Button1 opens the update page for 105 and the current version. Button2 then dismisses
        ' the window, and the version is restored.
        Opens("/update/105/" & G.Com_Version, Sub() u.Button1.PerformClick())
        App.Run(Sub() u.Button2.PerformClick())
        G.g_SoftVer = G.Com_Version
    End Sub

    <Fact>
    Public Sub TheFirstRunPanelHidesAndIsRemembered()
        ' The first-run panel shows at start. Its button hides it and writes FirstRun as False.
        Assert.True(App.Run(Function() G.frm_Main.Panel1.Visible))
        App.Run(Sub() App.Click(G.frm_Main.seebtn))
        Assert.False(App.Run(Function() G.frm_Main.Panel1.Visible))
        Assert.Equal("False", G.Config.LoadXML(Xml, "ReadSet", "FirstRun", "True"))
        App.Run(Sub()
                    ' Restores the flag, the panel and the file so the test can run again.
                    G.IsAppFirstRun = True
                    G.frm_Main.Panel1.Visible = True
                End Sub)
        G.Config.SetXML(Xml, "ReadSet", "FirstRun", True)
    End Sub
End Class
