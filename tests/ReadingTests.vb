''' <summary>
''' Reading the document panel aloud in the main window with a free voice (espeak-ng stand-in).
''' </summary>
Public Class ReadingTests

    ''' <summary>
    ''' Collects the start offset of each non-empty selection in the document text box, so every
    ''' word highlight made while reading becomes one entry. The handler is added inside the same
    ''' App.Run call that starts playback, so the first highlight is caught too. The list is
    ''' returned while reading goes on, and callers watch it grow.
    ''' </summary>
    Private Shared Function StartReading(text As String) As List(Of Integer)
        Dim starts As New List(Of Integer)
        App.Run(Sub()
                    ' Zero-length selections are skipped, so a cleared highlight adds nothing and
                    ' only word positions are counted.
                    AddHandler G.DocsCtrl.rchtext.SelectionChanged, Sub() If G.DocsCtrl.rchtext.SelectionLength > 0 Then starts.Add(G.DocsCtrl.rchtext.SelectionStart)
                    App.Play(text)
                End Sub)
        Return starts
    End Function

    <Fact>
    Public Sub PlayReadsEveryPassageWithWordHighlights()
        Dim starts As List(Of Integer) = StartReading(Text2)
        ' Reading must first be under way with the play button's Direction at 1. At the end it
        ' must be back at 0 with Stop disabled.
        Assert.True(App.WaitFor(Function() G.Config.IsReading And G.frm_Main.btnPlay.Direction = 1))
        ' The longer limit of 30 leaves room for the whole of Text2 to be spoken before reading
        ' ends.
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading, 30))
        ' A highlight must start exactly at each of these two words of Text2, which shows reading
        ' reached both passages.
        Assert.Contains(Text2.IndexOf("first"), starts)
        Assert.Contains(Text2.IndexOf("ends"), starts)
        Assert.True(App.Run(Function() G.frm_Main.btnPlay.Direction = 0 And G.frm_Main.btnStop.Enabled = False))
    End Sub

    <Fact>
    Public Sub PauseHoldsTheReadingResumeGoesOnStopEndsIt()
        ' The text is doubled so reading lasts long enough to pause and resume part way through.
        Dim starts As List(Of Integer) = StartReading(Text2 & " " & Text2)
        ' Two highlights show the voice is really speaking before the pause.
        Assert.True(App.WaitFor(Function() starts.Count >= 2))
        ' A click on Play while reading pauses. The voice reports Pausing, IsReading stays true
        ' and Direction drops to 0.
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        Assert.True(App.Run(Function() G.Voice.GetStatus() = ClsVoice.Status.Pausing And G.Config.IsReading And G.frm_Main.btnPlay.Direction = 0))
        Dim n As Integer = starts.Count
        ' If nothing is highlighted during a full second, the pause really holds the reading.
        Threading.Thread.Sleep(1000)
        Assert.Equal(n, App.Run(Function() starts.Count))
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        ' Resuming must add highlights past the count taken during the pause.
        Assert.True(App.WaitFor(Function() starts.Count > n))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' After Stop the highlight is cleared and the voice is Ready again.
        Assert.True(App.Run(Function() G.DocsCtrl.rchtext.SelectionLength = 0 And G.Voice.GetStatus() = ClsVoice.Status.Ready))
    End Sub

    <Fact>
    Public Sub NextAndPreviousJumpAPassage()
        ' Adding a third sentence to Text2's two passages gives a passage after the second, so
        ' Next and Prev both have somewhere to go.
        Dim third As String = " A third sentence follows, to have three passages."
        Dim starts As List(Of Integer) = StartReading(Text2 & third)
        Assert.True(App.WaitFor(Function() starts.Count >= 1))
        App.Run(Sub() App.Click(G.frm_Main.btnNext))
        ' After Next, the latest highlight must land within 20 characters of where "The second"
        ' starts. For example, if it starts at 40, the highlight must fall at 40 to 59, so reading
        ' restarted at that passage's head.
        Assert.True(App.WaitFor(Function() starts.Last >= Text2.IndexOf("The second")))
        Assert.True(App.WaitFor(Function() starts.Last < Text2.IndexOf("The second") + 20))
        App.Run(Sub() App.Click(G.frm_Main.btnPrev))
        ' Prev must bring the highlight back before the second passage.
        Assert.True(App.WaitFor(Function() starts.Last < Text2.IndexOf("The second")))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' A text with no sentence end has no boundaries: the passage before a word is the text.
        Dim plain As String = "Words that go on and on with no full stop at the end of them so that the reading takes a while"
        starts = StartReading(plain)
        ' Two highlights make sure the latest offset is past the first word.
        Assert.True(App.WaitFor(Function() starts.Count >= 2))
        Assert.Equal(plain, App.Run(Function() G.Document.getPrevStr(starts.Last)))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
    End Sub

    <Fact>
    Public Sub TheSpeedSliderSetsTheRateOfTheNextPassage()
        ' The speed is set before reading starts, and the voice's Rate must then read 7.
        App.Run(Sub() G.frm_Main.gtbarSpeed.Value = 7)
        StartReading(Text2)
        Assert.True(App.WaitFor(Function() G.Config.IsReading))
        Assert.Equal(7, App.Run(Function() G.Voice.Rate))
        App.Run(Sub()
                    App.Click(G.frm_Main.btnStop)
                    ' The slider goes back to 0 right after Stop, so later tests read at that
                    ' speed.
                    G.frm_Main.gtbarSpeed.Value = 0
                End Sub)
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
    End Sub

    <Fact>
    Public Sub ChoosingAFreeVoiceChangesTheSpeakingVoice()
        Dim chosen As String = App.Run(Function()
                                           App.Click(G.frm_Main.btnVoiceSelect)
                                           Dim combo As ComboBox = G.frm_Main.CombLocal
                                           ' The combo holds one item per entry of VoiceLocal. The
                                           ' last one is chosen and confirmed, and its text must
                                           ' become the voice's showname.
                                           Assert.Equal(G.VoiceLocal.Count, combo.Items.Count)
                                           combo.SelectedIndex = combo.Items.Count - 1
                                           App.Click(G.frm_Main.btnfreevoiceselect)
                                           Return combo.Text
                                       End Function)
        Assert.Equal(chosen, App.Run(Function() G.Voice.Voice.showname))
        ' The voice button shows the shorter shortshowname.
        Assert.Equal(App.Run(Function() G.Voice.Voice.shortshowname), App.Run(Function() G.frm_Main.btnVoiceSelect.Text))
        ' Restores the first free voice for the tests that follow.
        App.Run(Sub() App.ChooseFreeVoice(0))
    End Sub

    <Fact>
    Public Sub PastTheFreeAllowanceReadingStopsAndTheAdWaits()
        ' Starts the count 3 characters short of g_charlimit1, so reading Text2 crosses the free
        ' allowance almost at once.
        App.Run(Sub() G.g_nowreadchr = G.g_charlimit1 - 3)
        StartReading(Text2)
        Assert.True(App.WaitFor(Function() Application.OpenForms.OfType(Of FormAD).Any()))
        ' Just after the ad window appears, reading has stopped and its Later button is still
        ' disabled.
        Assert.False(App.Run(Function() G.Config.IsReading Or Application.OpenForms.OfType(Of FormAD).First().Btnlater.Enabled))
        Dim ad As FormAD = App.Run(Function() Application.OpenForms.OfType(Of FormAD).First())
        ' The test then waits up to 10 for Later to become enabled.
        Assert.True(App.WaitFor(Function() ad.Btnlater.Enabled, 10))
        App.Run(Sub() App.Click(ad.Btnlater))
        ' Clicking Later must resume reading and hide the ad.
        Assert.True(App.WaitFor(Function() G.Config.IsReading And Not ad.Visible))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
    End Sub

End Class
