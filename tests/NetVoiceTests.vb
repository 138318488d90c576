''' <summary>
''' Reading with an online HD voice: the voice list from voice/enumerate, reading through
''' tts/index.php and the player, the daily quota, and the net path's failures.
''' </summary>
Public Class NetVoiceTests

    ''' <summary>
    ''' Chooses the language's first HD voice in the voice panel. The list voice/enumerate saved to
    ''' netvoices.xml is read first, as the next start's G.Init and FrmMain_Load read it.
    ''' </summary>
    Private Shared Function ChooseHdVoice(lang As String) As String
        ' The wait holds until netvoices.xml ends with its closing tag, so a fully written list is
        ' read.
        Dim file As String = G.Path.ConfigPath("\netvoices.xml")
        Assert.True(App.WaitFor(Function() IO.File.ReadAllText(file).Contains("</categories>")))
        Return App.Run(Function()
                           ' VoiceNet is filled only when it is empty, so repeated calls do not
                           ' add the HD voices twice. The language combo is rebuilt from it.
                           If G.VoiceNet.Count = 0 Then
                               G.VoiceNet.AddRange(G.Voice.Voices(True).Where(Function(v) v.isnetvoice))
                               G.AddLangCombo(G.frm_Main.CMBlang)
                           End If
                           ' The voice panel is opened, the language's first HD voice is chosen
                           ' and OK is clicked. The voice's name is returned from CMBnetvoice.
                           App.Click(G.frm_Main.btnVoiceSelect)
                           G.frm_Main.CMBlang.SelectedItem = lang
                           G.frm_Main.CMBnetvoice.SelectedIndex = 0
                           App.Click(G.frm_Main.btnVoiceSelectOK)
                           Return G.frm_Main.CMBnetvoice.Text
                       End Function)
    End Function

    Private Shared Sub BackToLocalVoice()
        ' The configured local voice is chosen again, leaving the HD voice.
        App.Run(Sub() App.ChooseFreeVoice(G.Config.LocalVoiceIndex))
    End Sub

    <Fact>
    Public Sub TheServersVoicesAreListedByLanguageAndOkSelectsOne()
        Dim chosen As String = ChooseHdVoice("UK English")
        Dim server = G.APIV2.Voice_Enumerate().voicelist
        ' VoiceNet holds the server's voices by id, in the server's order.
        Assert.Equal(server.Select(Function(v) v.vindex), App.Run(Function() G.VoiceNet.Select(Function(v) v.id).ToList()))
        ' Every language the server lists appears in CMBlang.
        Assert.Subset(App.Run(Function() G.frm_Main.CMBlang.Items.Cast(Of String).ToList()).ToHashSet(), server.Select(Function(v) v.vlang).ToHashSet())
        ' "UK English" has exactly these two voices, in this order.
        Assert.Equal({"UK English Male", "UK English Female"}, App.Run(Function() G.frm_Main.CMBnetvoice.Items.Cast(Of String).ToArray()))
        Assert.True(App.Run(Function() G.Config.IsNetVoice And G.Voice.Voice.isnetvoice And G.frm_Main.btnVoiceSelect.Text = chosen))
        BackToLocalVoice()
        Assert.False(App.Run(Function() G.Config.IsNetVoice Or G.Voice.Voice.isnetvoice))
    End Sub

    <Fact>
    Public Sub PlayReadsEachPassageFromTheServerPauseResumeAndStopAct()
        ChooseHdVoice("US English")
        ' Each VoiceStart records where the highlight starts, giving one entry per passage read.
        Dim starts As New List(Of Integer)
        Dim onStart As ClsVoice.VoiceStartEventHandler = Sub() starts.Add(G.DocsCtrl.rchtext.SelectionStart)
        AddHandler G.Voice.VoiceStart, onStart
        Dim text As String = Text2 & " " & Text2
        App.Run(Sub() App.Play(text))
        ' Two starts mean the reading has reached its second passage before the pause.
        Assert.True(App.WaitFor(Function() starts.Count = 2, 30))
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        Assert.True(App.Run(Function() G.Voice.GetStatus() = ClsVoice.Status.Pausing And G.Config.IsReading And G.frm_Main.btnPlay.Direction = 0))
        ' The wait of 1.5 seconds checks that a paused reading starts no new passage.
        Threading.Thread.Sleep(1500)
        Assert.True(App.Run(Function() G.Voice.GetStatus() = ClsVoice.Status.Pausing And starts.Count = 2))
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        Assert.True(App.WaitFor(Function() starts.Count = 3, 30))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        ' Stop is checked at once, not waited for: reading is off and the voice is Ready right
        ' after the click.
        Assert.True(App.Run(Function() Not G.Config.IsReading And G.Voice.GetStatus() = ClsVoice.Status.Ready))
        RemoveHandler G.Voice.VoiceStart, onStart
        ' The passages start at 0, at the first "The second" and at the last one.
        Assert.Equal({0, text.IndexOf("The second"), text.LastIndexOf("The second")}, starts)
        BackToLocalVoice()
    End Sub

    <Fact>
    Public Sub PastTheDailyQuotaReadingStopsAndTheFreeVoiceReadsOn()
        ChooseHdVoice("US English")
        Dim starts As Integer = 0
        Dim onStart As ClsVoice.VoiceStartEventHandler = Sub() starts += 1
        AddHandler G.Voice.VoiceStart, onStart
        ' The text is the passage before "The second" followed by 500 repetitions of "many words".
        ' The second passage is where the quota dialog appears.
        App.Run(Sub() App.Play(Text2.Substring(0, Text2.IndexOf("The second")) & String.Join(" ", Enumerable.Repeat("many words", 500)) & "."))
        Assert.True(App.WaitFor(Function() Application.OpenForms.OfType(Of FrmReadLimited).Any(), 30))
        RemoveHandler G.Voice.VoiceStart, onStart
        Assert.False(App.Run(Function() G.Config.IsReading))
        ' Only the first passage started before FrmReadLimited stopped the reading.
        Assert.Equal(1, starts)
        ' Btnlocalvoice closes the dialog and switches to the voice at LocalVoiceIndex.
        App.Run(Sub() App.Click(Application.OpenForms.OfType(Of FrmReadLimited).First().Btnlocalvoice))
        Assert.True(App.WaitFor(Function() Not Application.OpenForms.OfType(Of FrmReadLimited).Any()))
        Assert.Equal(App.Run(Function() G.VoiceLocal(G.Config.LocalVoiceIndex).showname), App.Run(Function() G.Voice.Voice.showname))
        Assert.False(App.Run(Function() G.Config.IsNetVoice))
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        Assert.True(App.WaitFor(Function() G.Config.IsReading And G.DocsCtrl.rchtext.SelectionLength > 0))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
    End Sub

    <Fact>
    Public Sub NoReplyOrAReplyOf100BytesEndsTheReadingWithANetError()
        ChooseHdVoice("US English")
        Dim ends As New List(Of Boolean), errors As Integer = 0, served As Boolean = False
        Dim onEnd As ClsVoice.VoiceEndEventHandler = Sub(m) ends.Add(m)
        Dim onError As ClsNotification.NotificationEventHandler = Sub(n, u, s) errors += 1
        ' Listening on port 0 takes a free port. Stopping it at once leaves the URL with nothing
        ' listening, for the no-reply case.
        Dim tcp As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        tcp.Start()
        Dim url As String = "http://127.0.0.1:" & CType(tcp.LocalEndpoint, Net.IPEndPoint).Port & "/"
        tcp.Stop()
        ' ClsAPIV2 takes its server from NR12_API when constructed. The variable is pointed at the
        ' URL only for that construction, then put back.
        Dim stand As String = Environment.GetEnvironmentVariable("NR12_API"), api As ClsAPIV2 = G.APIV2
        Environment.SetEnvironmentVariable("NR12_API", url)
        G.APIV2 = New ClsAPIV2
        Environment.SetEnvironmentVariable("NR12_API", stand)
        Try
            AddHandler G.Voice.VoiceEnd, onEnd
            G.Notification.AddListener("NC_NetError", G.frm_Main, onError)
            App.Run(Sub() App.Play(Text2))
            ' With no server, the first Play raises one NC_NetError and ends the reading.
            Assert.True(App.WaitFor(Function() errors = 1 And Not G.Config.IsReading))
            ' This listener answers exactly one request, with 100 zero bytes labelled audio/mp3.
            Dim http As New Net.HttpListener
            http.Prefixes.Add(url)
            http.Start()
            http.BeginGetContext(Sub(ar)
                                     Dim c = http.EndGetContext(ar)
                                     c.Response.ContentType = "audio/mp3"
                                     c.Response.OutputStream.Write(New Byte(99) {}, 0, 100)
                                     c.Response.Close()
                                     served = True
                                 End Sub, Nothing)
            App.Run(Sub() App.Click(G.frm_Main.btnPlay))
            Assert.True(App.WaitFor(Function() errors = 2 And Not G.Config.IsReading))
            Assert.True(served)
            ' Both endings pass True to VoiceEnd.
            Assert.Equal({True, True}, ends)
        Finally
            ' The finally block puts back the original API, both handlers and the local voice,
            ' even when an assertion fails.
            G.APIV2 = api
            RemoveHandler G.Voice.VoiceEnd, onEnd
            G.Notification.RemoveListener("NC_NetError", onError)
            BackToLocalVoice()
        End Try
    End Sub
End Class
