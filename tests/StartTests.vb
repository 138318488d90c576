''' <summary>
''' The start as MyApplication joins it, and settings.xml's round trip through ClsConfig.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheMainWindowWithTheDocumentPanel()
        ' The main window must be visible and host the document panel inside plMain.
        Assert.True(App.Run(Function() G.frm_Main.Visible And G.frm_Main.plMain.Controls.Contains(G.DocsCtrl)))
        Assert.StartsWith("Welcome to DallaRix", App.StartText)
        Assert.NotEmpty(G.VoiceLocal)
        ' The first free voice's showname is also the first item of the voice combo.
        Assert.Equal(G.VoiceLocal(0).showname, App.Run(Function() G.frm_Main.CombLocal.Items(0)))
    End Sub

    <Fact>
    Public Sub SettingsWrittenAtExitAreReadAtTheNextStart()
        Dim file As String = G.Path.ConfigPath("\settings.xml")
        App.Run(Sub()
                    G.Config.VoiceRate = 4
                    G.Config.picBackColor = Color.FromArgb(255, 10, 20, 30)
                    G.Config.StrReadBy = 1
                    ' UnInit writes the settings. A fresh ClsConfig then reads the file, so the
                    ' values come from disk, not memory.
                    G.UnInit()
                End Sub)
        Dim fresh As New ClsConfig
        Assert.Equal("4", fresh.LoadXML(file, "FrmSet", "VoiceRate", "0"))
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), CInt(fresh.LoadXML(file, "FrmSet", "BackColor", "0")))
        ' A StrReadBy of 1 is stored as "paragraph".
        Assert.Equal("paragraph", fresh.LoadXML(file, "ReadSet", "ReadBy", "sentence"))
        ' A missing key or a missing file gives back the default passed in.
        Assert.Equal("none", fresh.LoadXML(file, "ReadSet", "NoSuchKey", "none"))
        Assert.Equal("none", fresh.LoadXML(file & ".missing", "ReadSet", "ReadBy", "none"))
        ' Resets the changed values for the tests that follow.
        App.Run(Sub()
                    G.Config.VoiceRate = 0
                    G.Config.picBackColor = Color.White
                    G.Config.StrReadBy = 0
                End Sub)
    End Sub

End Class
