''' <summary>
''' The floating bar (btnMiniboard and mainbtn), its reading of the clipboard's text, and the hotkeys.
''' </summary>
Public Class FloatingbarTests

    Private Shared Function ToBar() As FrmFloatingbar
        App.Run(Sub() App.Click(G.frm_Main.btnMiniboard))
        Return App.Run(Function() G.frm_Floatingbar)
    End Function

    <Fact>
    Public Sub SwitchingToTheBarAndBackKeepsTheDocument()
        Dim text As String = App.Run(Function() G.DocsCtrl.rchtext.Text)
        For i As Integer = 1 To 2
            Dim bar As FrmFloatingbar = ToBar()
            Assert.True(App.Run(Function() bar.Visible And Not G.frm_Main.Visible))
            App.Run(Sub() App.Click(bar.mainbtn))
            Assert.True(App.Run(Function() bar.IsDisposed And G.frm_Main.Visible))
        Next
        Assert.True(App.Run(Function() G.frm_Main.plMain.Controls.Contains(G.DocsCtrl) And G.DocsCtrl.rchtext.Text = text))
    End Sub

    <Fact>
    Public Sub TheBarReadsTheClipboardsText()
        Dim bar As FrmFloatingbar = ToBar()
        App.Post(Sub() App.Click(bar.PlayBtn))
        Assert.Equal("No text selected!", App.Answer("OK"))
        App.Run(Sub()
                    Clipboard.SetText("The bar reads this sentence aloud. And then a second one.")
                    bar.Timer2.Enabled = True
                End Sub)
        Assert.True(App.WaitFor(Function() Not bar.Timer2.Enabled))
        App.Run(Sub() App.Click(bar.PlayBtn))
        Assert.True(App.WaitFor(Function() G.Config.IsReading And bar.RTBMini.SelectionLength > 0))
        Assert.StartsWith("The bar reads", App.Run(Function() bar.RTBMini.Text))
        App.Run(Sub() App.Click(bar.StopBtn))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        App.Run(Sub() App.Click(bar.mainbtn))
    End Sub

    Private Shared Sub Press(keys As String, window As Form)
        Dim id As String = App.Run(Function() window.Handle.ToString)
        Process.Start("xdotool", "windowfocus --sync " & id & " key " & keys).WaitForExit()
    End Sub

    <Fact>
    Public Sub HotkeysSwitchBackAndPlayInTheMainWindow()
        Dim file As String = G.Path.ConfigPath("\settings.xml")
        G.Config.SetXML(file, "ReadSet", "HotKey1", "Ctrl+Shift+F5")
        G.Config.SetXML(file, "ReadSet", "HotKey3", "Ctrl+Shift+F6")
        App.Run(Sub() ClsShortcut.SetHotkeys())
        Dim bar As FrmFloatingbar = ToBar()
        Press("ctrl+shift+F6", bar)
        Assert.True(App.WaitFor(Function() bar.IsDisposed And G.frm_Main.Visible))
        Press("ctrl+shift+F5", G.frm_Main)
        Assert.True(App.WaitFor(Function() G.Config.IsReading And G.frm_Main.btnPlay.Direction = 1))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
    End Sub

End Class
