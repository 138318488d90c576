' Reads aloud the text of whichever content panel NowPanel selects: 1 is the documents view, 2 the
' e-book view, 3 the cloud view, and 4 has no text source. Play copies that panel's text and caret
' into G.Document, passes the current chunk through G.TextPre.InitReading to G.Voice.BeginSpeak,
' then highlights it. documentvoiceend either starts the next chunk or stops, and
' documenthighlighted moves the selection and counts characters against reading limits.
' ChangeState only flips G.Config.IsReading and IsCanChangeVoiceSet, so buttons follow it only
' once BindingControls has bound them. The rest switches panels with a width animation, drives the
' hover menu timer, applies voice choices and handles menu items.
Imports System.IO
Imports System.Drawing
Imports System.Xml
Imports System.Threading

Imports Common

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Dim OFD As New OpenFileDialog

    ''' <summary>
    ''' True while a reading action is running: set on play, pause, next and previous, cleared by
    ''' ChangeState("stop"). When it is False and G.IsTypeEcho is set, documentvoiceend ignores the
    ''' end-of-speech call.
    ''' </summary>
    Public bIsOperation As Boolean = False
    ''' <summary>
    ''' Bound to SpeakNextStr. btnPlay_Click assigns it to G.Voice.VoiceDelegate only when a net
    ''' voice is configured.
    ''' </summary>
    Dim requestNext As New ClsVoice.VoiceRequestNext(AddressOf SpeakNextStr)
    Dim IsMsgShowing As Boolean = False

    ''' <summary>
    ''' Ties Enabled and appearance to G.Config properties, so the rest of the file changes the
    ''' config rather than the controls. Adding a second binding for the same property of a control
    ''' throws, so this must run only once per control set.
    ''' </summary>
    Private Sub BindingControls()
        ' Previous, Next and Stop are enabled only while IsReading is True, which includes the
        ' paused state, because "pause" leaves IsReading untouched.
        btnPrev.DataBindings.Add("Enabled", G.Config, "IsReading")
        btnNext.DataBindings.Add("Enabled", G.Config, "IsReading")
        btnStop.DataBindings.Add("Enabled", G.Config, "IsReading")
        ' Editing, file and cloud buttons are disabled whenever IsCanChangeVoiceSet is False, that
        ' is, during play and pause.
        btnSettings.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")

        G.DocsCtrl.Btnnew.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.BtnOpen.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.BtnSave.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btncopy.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btnpaste.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btncut.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btnundo.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btnsearch.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btnkey.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.BtnPE.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btnspellcheck.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.Btnwordp.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.BtnXML.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.deletebtn.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.UploadBtn.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.DocsCtrl.shoubtn.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.EBookCtrl.NaT_download.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.CloudCtrl.btnDownload.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.CloudCtrl.btnRemove.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.CloudCtrl.btnDuee.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
        G.CloudCtrl.btnShare.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")



        ' Font and colours of the three text views come from G.Config, so a change there restyles
        ' all panels at once.
        G.DocsCtrl.rchtext.DataBindings.Add("Font", G.Config, "Font")
        G.DocsCtrl.rchtext.DataBindings.Add("ForeColor", G.Config, "picForeColor")
        G.DocsCtrl.rchtext.DataBindings.Add("BackColor", G.Config, "picBackColor")
        G.DocsCtrl.rightPanel.DataBindings.Add("BackColor", G.Config, "picBackColor")


        G.EBookCtrl.RichTextBox1.DataBindings.Add("Font", G.Config, "Font")
        G.EBookCtrl.RichTextBox1.DataBindings.Add("ForeColor", G.Config, "picForeColor")
        G.EBookCtrl.RichTextBox1.DataBindings.Add("BackColor", G.Config, "picBackColor")
        G.EBookCtrl.rightPanel.DataBindings.Add("BackColor", G.Config, "picBackColor")

        G.CloudCtrl.panel.DataBindings.Add("Font", G.Config, "Font")
        G.CloudCtrl.panel.DataBindings.Add("ForeColor", G.Config, "picForeColor")
        G.CloudCtrl.panel.DataBindings.Add("BackColor", G.Config, "picBackColor")
        G.CloudCtrl.rightPanel.DataBindings.Add("BackColor", G.Config, "picBackColor")

        G.DocsCtrl.bIsTextChanged = False
    End Sub

    ''' <summary>
    ''' Accepts "play", "pause" or "stop"; any other string changes nothing. "play" is dropped while
    ''' G.IsPESpeak is True, and "stop" is the only state that hands editing and settings back to
    ''' the user.
    ''' </summary>
    Private Sub ChangeState(ByVal state As String)
        Select Case state
            Case "play"
                If G.IsPESpeak = True Then
                    Exit Sub
                End If
                G.Config.IsReading = True
                G.Config.IsCanChangeVoiceSet = False
                ' Direction 1 makes the next click on btnPlay take its PauseSpeak branch;
                ' Direction 0 makes it start or resume.
                btnPlay.Direction = 1
                bIsOperation = True
                G.DocsCtrl.rchtext.ReadOnly = True

            Case "pause"
                G.Config.IsCanChangeVoiceSet = False

                btnPlay.Direction = 0
                bIsOperation = True
                G.DocsCtrl.rchtext.ReadOnly = True
            Case "stop"
                G.Config.IsReading = False
                G.Config.IsCanChangeVoiceSet = True

                ' The animation is stopped before Direction is reset, and Play, MP3 and OCR are
                ' re-enabled directly rather than through bindings.
                If btnPlay.isAnimating Then btnPlay.StopAnimate()
                btnPlay.Direction = 0

                bIsOperation = False
                btnPlay.Enabled = True
                btnMp3.Enabled = True
                btnOCR.Enabled = True

                G.DocsCtrl.rchtext.ReadOnly = False

        End Select
    End Sub

    ''' <summary>
    ''' Clicks are ignored while the button animates. With Direction 0, a paused reading (IsReading
    ''' still True) is resumed; otherwise reading starts fresh from the caret of the active panel.
    ''' Any other Direction pauses.
    ''' </summary>
    Public Sub btnPlay_Click(sender As Object, e As EventArgs) Handles btnPlay.Click
        If btnPlay.isAnimating Then
            Exit Sub
        End If

        If btnPlay.Direction = 0 Then
            If G.Config.IsReading = True Then
                G.Voice.ResumeSpeak()
            Else


                ' Panel 4 sets no text or start position, so G.Document keeps what it already
                ' held.
                Select Case NowPanel

                    Case 1
                        G.Document.setTotalString(G.DocsCtrl.rchtext.Text)
                        G.Document.setStartpos(G.DocsCtrl.rchtext.SelectionStart)
                    Case 2
                        G.Document.setTotalString(G.EBookCtrl.RichTextBox1.Text)
                        G.Document.setStartpos(G.EBookCtrl.RichTextBox1.SelectionStart)
                    Case 3
                        G.Document.setTotalString(G.CloudCtrl.panel.Text)
                        G.Document.setStartpos(G.CloudCtrl.panel.SelectionStart)

                    Case 4

                End Select
                bIsOperation = True
                ' IsNetVoice is compared with 0, so a Boolean True stored by
                ' btnVoiceSelectOK_Click counts as a net voice. Both branches speak identically;
                ' they differ only in the setReadBy value, which is the configured StrReadBy for
                ' local voices and 0 for net voices.
                If G.Config.IsNetVoice = 0 Then
                    G.Document.setReadBy(G.Config.StrReadBy)
                    G.Voice.BeginSpeak(G.TextPre.InitReading(G.Document.getCurrentString()), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
                Else
                    G.Document.setReadBy(0)
                    G.Voice.BeginSpeak(G.TextPre.InitReading(G.Document.getCurrentString()), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
                End If


                ' Only net voices get the requestNext delegate, and only after BeginSpeak has been called.
                If G.Config.IsNetVoice = 0 Then
                Else
                    G.Voice.VoiceDelegate = requestNext
                End If

                ' Highlighting starts only after BeginSpeak. TextPre.startpos records the caret
                ' offset where reading began, or 0 for panel 4.
                Select Case NowPanel
                    Case 1
                        G.Document.SetHighlight(G.DocsCtrl.rchtext)
                        G.TextPre.startpos = G.DocsCtrl.rchtext.SelectionStart
                    Case 2
                        G.Document.SetHighlight(G.EBookCtrl.RichTextBox1)
                        G.TextPre.startpos = G.EBookCtrl.RichTextBox1.SelectionStart
                    Case 3
                        G.Document.SetHighlight(G.CloudCtrl.panel)
                        G.TextPre.startpos = G.CloudCtrl.panel.SelectionStart
                    Case 4
                        G.TextPre.startpos = 0
                End Select
            End If
        Else
            G.Voice.PauseSpeak()
        End If
    End Sub
    ''' <summary>
    ''' Handles the end of a spoken chunk. A pending G.IsPESpeak end is consumed once and the flag
    ''' is cleared. An end with no active operation during type echo is ignored. A manual stop
    ''' restores colours and stops; otherwise the next chunk is read, or reading stops if none
    ''' remains.
    ''' </summary>
    Public Sub documentvoiceend(ByVal isManualStop As Boolean)
        If G.IsPESpeak = True Then
            G.IsPESpeak = False
            Exit Sub
        End If

        If bIsOperation = False Then
            If G.IsTypeEcho Then
                Exit Sub
            End If
        End If

        ' Panel 4 has no view whose colours need restoring, but it still reaches
        ' ChangeState("stop").
        If isManualStop = True Then
            Select Case NowPanel
                Case 1
                    G.Document.ReturnColor(G.DocsCtrl.rchtext)

                Case 2
                    G.Document.ReturnColor(G.EBookCtrl.RichTextBox1)
                Case 3
                    G.Document.ReturnColor(G.CloudCtrl.panel)
                Case 4

            End Select
            ChangeState("stop")
        Else
            Dim strCurrentSpeak As String

            Select Case NowPanel
                Case 1
                    G.Document.ReturnColor(G.DocsCtrl.rchtext)

                Case 2
                    G.Document.ReturnColor(G.EBookCtrl.RichTextBox1)
                Case 3
                    G.Document.ReturnColor(G.CloudCtrl.panel)
            End Select

            ' getNextString is asked for the next chunk. VB's Trim turns Nothing into "", so a
            ' Nothing result and a whitespace-only chunk both end reading.
            strCurrentSpeak = G.Document.getNextString(1)
            If Trim(strCurrentSpeak) = "" Then
                ChangeState("stop")
            Else
                G.Voice.BeginSpeak(G.TextPre.InitReading(strCurrentSpeak), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
                ' m_StartPos is read after getNextString, so it reflects that call.
                G.TextPre.startpos = G.Document.m_StartPos
                Select Case NowPanel
                    Case 1
                        G.Document.SetHighlight(G.DocsCtrl.rchtext)

                    Case 2
                        G.Document.SetHighlight(G.EBookCtrl.RichTextBox1)
                    Case 3
                        G.Document.SetHighlight(G.CloudCtrl.panel)
                End Select
                ' G.IsPESpeak was already cleared or returned on at the top of this method, so
                ' this "play" always takes effect.
                ChangeState("play")
            End If
        End If
    End Sub

    '突出本段文字
    Private Sub documenthighlight(ByVal P As Integer, ByVal L As Integer)
        ' P and L are forwarded unchanged to G.TextPre.Pe_HL.
        G.TextPre.Pe_HL(P, L)
    End Sub

    ''' <summary>
    ''' Adds strlen to the running total G.g_nowreadchr, which is never reset here. G.g_nowreadcishu
    ''' picks the limit pair: values 1 to 5 use their own pair, and any other value reuses pair 5.
    ''' Example: with cishu 2, a total of 950 plus 80 gives 1030; if g_charlimit2 is 1000, reading
    ''' stops and FormAD opens with g_timelimit2.
    ''' </summary>
    Public Sub showlimit(ByVal strlen As Long)
        G.g_nowreadchr = G.g_nowreadchr + strlen
        Select Case G.g_nowreadcishu

            Case 1
                ' The test is strictly greater, so a total exactly equal to the limit keeps
                ' reading.
                If G.g_nowreadchr > G.g_charlimit1 Then
                    btnStop_Click(Nothing, Nothing)
                    ' Pending messages from the stop are processed before the modal dialog blocks
                    ' this thread.
                    System.Windows.Forms.Application.DoEvents()
                    ' HOLDTIMELIMITED is set before ShowDialog so it is already in place while
                    ' FormAD is open.
                    G.HOLDTIMELIMITED = G.g_timelimit1
                    FormAD.ShowDialog()
                Else

                End If

            Case 2
                If G.g_nowreadchr > G.g_charlimit2 Then
                    btnStop_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit2
                    FormAD.ShowDialog()

                Else

                End If
            Case 3
                If G.g_nowreadchr > G.g_charlimit3 Then
                    btnStop_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit3
                    FormAD.ShowDialog()

                Else

                End If


            Case 4
                If G.g_nowreadchr > G.g_charlimit4 Then
                    btnStop_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit4
                    FormAD.ShowDialog()

                Else

                End If


            Case 5
                If G.g_nowreadchr > G.g_charlimit5 Then
                    btnStop_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit5
                    FormAD.ShowDialog()

                Else

                End If

            Case Else
                If G.g_nowreadchr > G.g_charlimit5 Then
                    btnStop_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit5
                    FormAD.ShowDialog()

                Else

                End If


        End Select
    End Sub

    '本段高亮后执行的回调函数
    Private Sub documenthighlighted(ByVal P As Integer, ByVal L As Integer)
        ' The character count is updated first, so a limit can stop reading before this span is
        ' selected.
        showlimit(L)
        ' shownoticeflag is set once, the first time the total passes 20 characters, and is never
        ' cleared here.
        If G.g_nowreadchr > 20 Then
            If G.shownoticeflag = False Then
                G.shownoticeflag = True

            Else

            End If

        Else

        End If

        ' The selection marks the word being read; btnPrev_Click later reads it back through
        ' SelectionStart. Panel 4 selects nothing.
        Select Case NowPanel
            Case 1
                G.DocsCtrl.rchtext.SelectionStart = P
                G.DocsCtrl.rchtext.SelectionLength = L

            Case 2
                G.EBookCtrl.RichTextBox1.SelectionStart = P
                G.EBookCtrl.RichTextBox1.SelectionLength = L
            Case 3
                G.CloudCtrl.panel.SelectionStart = P
                G.CloudCtrl.panel.SelectionLength = L
            Case 4

        End Select

    End Sub

    ''' <summary>
    ''' Mid is 1-based, so Startpos + 1 turns a 0-based offset into Mid's position. Example: "Hello
    ''' world" with 6 and 5 gives "world". A negative Startpos or WordL makes Mid throw, and a span
    ''' past the end returns fewer characters.
    ''' </summary>
    Private Function GetWord(ByVal TotalStr As String, ByVal Startpos As Integer, ByVal WordL As Integer) As String

        Return Mid(TotalStr, Startpos + 1, WordL)
    End Function

    ''' <summary>
    ''' Only ends speech. Other methods call this with Nothing arguments, so it must not use sender
    ''' or e.
    ''' </summary>
    Public Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        G.Voice.EndSpeak()
    End Sub

    ''' <summary>
    ''' The next chunk is fetched before speech is ended, and a paused voice is resumed before
    ''' EndSpeak. startpos is updated even when the chunk is blank and reading stops. Panel 4 is
    ''' ignored.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        If NowPanel = 4 Then
            Exit Sub
        End If
        Dim nextstr As String

        Select Case NowPanel
            Case 1
                G.Document.ReturnColor(G.DocsCtrl.rchtext)

            Case 2
                G.Document.ReturnColor(G.EBookCtrl.RichTextBox1)

            Case 3
                G.Document.ReturnColor(G.CloudCtrl.panel)
        End Select

        nextstr = G.Document.getNextString(1)

        If G.Voice.GetStatus() = ClsVoice.Status.Pausing Then
            G.Voice.ResumeSpeak()
        End If
        G.Voice.EndSpeak()
        System.Windows.Forms.Application.DoEvents()
        bIsOperation = True
        G.TextPre.startpos = G.Document.m_StartPos
        If Trim(nextstr) <> "" Then

            ' Same local-versus-net choice as in btnPlay_Click. The VoiceDelegate is not
            ' reassigned here.
            If G.Config.IsNetVoice = 0 Then
                G.Document.setReadBy(G.Config.StrReadBy)
                G.Voice.BeginSpeak(G.TextPre.InitReading(nextstr), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
            Else
                G.Document.setReadBy(0)
                G.Voice.BeginSpeak(G.TextPre.InitReading(nextstr), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
            End If

            Select Case NowPanel
                Case 1
                    G.Document.SetHighlight(G.DocsCtrl.rchtext)
                Case 2
                    G.Document.SetHighlight(G.EBookCtrl.RichTextBox1)
                Case 3
                    G.Document.SetHighlight(G.CloudCtrl.panel)
            End Select
        Else
            ChangeState("stop")
        End If
    End Sub

    ''' <summary>
    ''' Panel 4 is ignored. prevstr starts as "", so any panel value other than 1 to 3 falls through
    ''' to ChangeState("stop").
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        If NowPanel = 4 Then
            Exit Sub
        End If
        Dim prevstr As String = ""

        If G.Voice.GetStatus() = ClsVoice.Status.Pausing Then
            G.Voice.ResumeSpeak()
        End If
        G.Voice.EndSpeak()
        System.Windows.Forms.Application.DoEvents()
        bIsOperation = True

        Select Case NowPanel
            Case 1
                G.Document.ReturnColor(G.DocsCtrl.rchtext)
                ' During reading SelectionStart holds the span set by documenthighlighted, so the previous
                ' chunk is found from the word being read. Unlike Next, speech is ended before
                ' this lookup.
                prevstr = G.Document.getPrevStr(G.DocsCtrl.rchtext.SelectionStart)
            Case 2
                G.Document.ReturnColor(G.EBookCtrl.RichTextBox1)
                prevstr = G.Document.getPrevStr(G.EBookCtrl.RichTextBox1.SelectionStart)
            Case 3
                G.Document.ReturnColor(G.CloudCtrl.panel)
                prevstr = G.Document.getPrevStr(G.CloudCtrl.panel.SelectionStart)
        End Select

        ' Set from m_StartPos after getPrevStr has run, and before the empty check, so it changes
        ' even when reading stops.
        G.TextPre.startpos = G.Document.m_StartPos

        If Trim(prevstr) <> "" Then

            If G.Config.IsNetVoice = 0 Then
                G.Document.setReadBy(G.Config.StrReadBy)
                G.Voice.BeginSpeak(G.TextPre.InitReading(prevstr), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
            Else
                G.Document.setReadBy(0)
                G.Voice.BeginSpeak(G.TextPre.InitReading(prevstr), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
            End If

            Select Case NowPanel
                Case 1
                    G.Document.SetHighlight(G.DocsCtrl.rchtext)
                Case 2
                    G.Document.SetHighlight(G.EBookCtrl.RichTextBox1)
                Case 3
                    G.Document.SetHighlight(G.CloudCtrl.panel)
            End Select

        Else
            ChangeState("stop")
        End If
    End Sub

    ''' <summary>
    ''' A new settings form is created on every click and kept in G.frm_MainSettings.
    ''' </summary>
    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        G.frm_MainSettings = New FrmMainSettings
        G.frm_MainSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' menuTimer exists only after btnSwitch has been hovered once, hence the Nothing check.
    ''' </summary>
    Private Sub docbtn_Click(sender As Object, e As EventArgs) Handles docbtn.Click
        SwitchToDocControl()
        If Not menuTimer Is Nothing Then
            menuTimer.Trig()
        End If
    End Sub

    ''' <summary>
    ''' changeDocument runs only when leaving another panel, while SwitchToMyDocControl always runs.
    ''' The delayed action then steps rightPanel's width through i/10 of its starting width for i =
    ''' 0 to 9, sleeping between steps. Example: starting at 300 it goes 0, 30, …, 270.
    ''' </summary>
    Private Sub SwitchToDocControl()
        If NowPanel <> 1 Then
            changeDocument()
        End If
        SwitchToMyDocControl()
        G.Invoke.DelayInvoke(Sub()
                                 Dim pw As Integer = G.DocsCtrl.rightPanel.Width
                                 Dim i As Integer = 0
                                 While i < 10
                                     G.DocsCtrl.rightPanel.Width = pw * (i / 10.0)
                                     i += 1
                                     System.Threading.Thread.Sleep(10)
                                 End While
                             End Sub, 100)

        ' btnSwitch shows the documents images; IsSelected is set and then cleared again.
        btnSwitch.SetImage(G.Path.AppPath("res\main\document_on.png"),
                           G.Path.AppPath("res\main\document_up.png"),
                           G.Path.AppPath("res\main\document_down.png"),
                           Nothing, Nothing, G.Path.AppPath("res\main\document_on.png"))
        btnSwitch.IsSelected = True
        btnSwitch.IsSelected = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Switches only when panel 2 is not already active, but the width animation and the menu timer
    ''' trigger run either way.
    ''' </summary>
    Private Sub freebookbtn_Click(sender As Object, e As EventArgs) Handles freebookbtn.Click
        If NowPanel = 2 Then
        Else
            changeDocument()
            SwitchToEBookDocControl()
        End If
        G.Invoke.DelayInvoke(Sub()
                                 Dim pw As Integer = G.EBookCtrl.rightPanel.Width
                                 Dim i As Integer = 0
                                 While i < 10
                                     G.EBookCtrl.rightPanel.Width = pw * (i / 10.0)
                                     i += 1
                                     System.Threading.Thread.Sleep(10)
                                 End While
                             End Sub, 100)

        menuTimer.Trig()
        btnSwitch.SetImage(G.Path.AppPath("res\main\book_on.png"),
                           G.Path.AppPath("res\main\book_up.png"),
                           G.Path.AppPath("res\main\book_down.png"),
                           Nothing, Nothing, G.Path.AppPath("res\main\book_on.png"))
        btnSwitch.IsSelected = True
        btnSwitch.IsSelected = False
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Same as the e-book switch, for panel 3 and the cloud view.
    ''' </summary>
    Private Sub cloudydocbtn_Click(sender As Object, e As EventArgs) Handles cloudydocbtn.Click
        If NowPanel = 3 Then
        Else
            changeDocument()
            SwitchToCloudDocControl()
        End If
        G.Invoke.DelayInvoke(Sub()
                                 Dim pw As Integer = G.CloudCtrl.rightPanel.Width
                                 Dim i As Integer = 0
                                 While i < 10
                                     G.CloudCtrl.rightPanel.Width = pw * (i / 10.0)
                                     i += 1
                                     System.Threading.Thread.Sleep(10)
                                 End While
                             End Sub, 100)
        menuTimer.Trig()
        btnSwitch.SetImage(G.Path.AppPath("res\main\cloud_on.png"),
                           G.Path.AppPath("res\main\cloud_up.png"),
                           G.Path.AppPath("res\main\cloud_down.png"),
                           Nothing, Nothing, G.Path.AppPath("res\main\cloud_on.png"))
        btnSwitch.IsSelected = True
        btnSwitch.IsSelected = False
        System.Windows.Forms.Application.DoEvents()


    End Sub

    ''' <summary>
    ''' No dragging while bIsMax is set. Control.MouseButtons gives the buttons held right now, and
    ''' only the left button starts WinAPI.DragForm.
    ''' </summary>
    Private Sub plHeader_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles plHeader.MouseDown
        If bIsMax Then
            Exit Sub
        End If

        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            WinAPI.DragForm(Me)
        End If

    End Sub
    ''' <summary>
    ''' Shows the panel selector and creates menuTimer on first hover. The timer is paused while the
    ''' pointer is over btnSwitch or a menu button and run again on leaving, so moving between them
    ''' keeps it paused.
    ''' </summary>
    Private Sub btnSwitch_MouseEnter(sender As Object, e As EventArgs) Handles btnSwitch.MouseEnter
        Panelselect.Visible = True
        If menuTimer Is Nothing Then
            menuTimer = New ClsTrigTimer(500, AddressOf menuTimer_Tick)
        End If
        menuTimer.Pause()
    End Sub
    Private Sub btnSwitch_MouseLeave(sender As Object, e As EventArgs) Handles btnSwitch.MouseLeave
        If menuTimer IsNot Nothing Then
            menuTimer.Run()
        End If

    End Sub
    Private Sub menubtn_MouseEnter(sender As Object, e As EventArgs) Handles cloudydocbtn.MouseEnter, freebookbtn.MouseEnter, docbtn.MouseEnter
        If menuTimer IsNot Nothing Then
            menuTimer.Pause()
        End If
    End Sub
    Private Sub menubtn_MouseLeave(sender As Object, e As EventArgs) Handles cloudydocbtn.MouseLeave, freebookbtn.MouseLeave, docbtn.MouseLeave
        If menuTimer IsNot Nothing Then
            menuTimer.Run()

        End If

    End Sub
    ''' <summary>
    ''' Reading is stopped and messages are processed before the modal MP3 dialog opens.
    ''' </summary>
    Private Sub btnMp3_Click(sender As Object, e As EventArgs) Handles btnMp3.Click

        btnStop_Click(Nothing, Nothing)
        System.Windows.Forms.Application.DoEvents()
        frmmp3update.ShowDialog()
    End Sub

    ''' <summary>
    ''' Every BeginSpeak call in this file passes G.Config.VoiceRate, so a new speed applies from
    ''' the next chunk spoken.
    ''' </summary>
    Private Sub gtbarSpeed_ValueChanged(sender As Object, e As EventArgs) Handles gtbarSpeed.ValueChanged
        G.Config.VoiceRate = gtbarSpeed.Value
        lspeed.Text = gtbarSpeed.Value
    End Sub

    Private Sub btnVoiceSelect_Click(sender As Object, e As EventArgs) Handles btnVoiceSelect.Click
        If PanelVoice.Visible Then
            PanelVoice.Visible = False
        Else
            PanelVoice.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Stops reading, then stores the chosen language and voice indexes and marks a net voice. With
    ''' IsNetVoice set to True, the next play takes the net branch and installs requestNext.
    ''' ShowVoiceBtn then refreshes the button.
    ''' </summary>
    Public Sub btnVoiceSelectOK_Click(sender As Object, e As EventArgs) Handles btnVoiceSelectOK.Click
        btnStop_Click(sender, e)
        System.Windows.Forms.Application.DoEvents()

        PanelVoice.Visible = False
        G.GetVoiceIndex(True, CMBnetvoice.Text)

        G.Config.NetVoiceLangIndex = CMBlang.SelectedIndex
        G.Config.NetVoiceIndex = CMBnetvoice.SelectedIndex
        G.Config.IsLocalVoice = False
        G.Config.IsNetVoice = True

        ShowVoiceBtn()

    End Sub
    ''' <summary>
    ''' The label comes from G.Voice.Voice.shortshowname. The flag icon is chosen by an exact match
    ''' on the language string, and any unlisted language gets no icon.
    ''' </summary>
    Public Sub ShowVoiceBtn()
        Dim sf As New StringFormat
        sf.LineAlignment = StringAlignment.Center
        btnVoiceSelect.SetTextLocation(50, 2, 70, 48, sf)
        btnVoiceSelect.Text = G.Voice.Voice.shortshowname

        Select Case G.Voice.Voice.language
            Case "US English"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\US English.png"), 16, 17)
            Case "UK English"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\UK English.png"), 16, 17)
            Case "French"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\French.png"), 16, 17)

            Case "German"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\German.png"), 16, 17)
            Case "Spanish"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\Spanish.png"), 16, 17)
            Case "Canadian French"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\Canadian French.png"), 16, 17)
            Case "Italian"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\Italian.png"), 16, 17)
            Case "Chinese"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\Chinese.png"), 16, 17)

            Case "Japanese"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\Japanese.png"), 16, 17)
            Case "Portuguese"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\Portuguese.png"), 16, 17)
            Case "Arabic"
                btnVoiceSelect.SetIcon(G.Path.AppPath("res\country\arabic.png"), 16, 17)
            Case Else

                btnVoiceSelect.SetIcon(Nothing, 16, 17)
        End Select
    End Sub

    ''' <summary>
    ''' Refills the voice list for the language text now selected.
    ''' </summary>
    Public Sub CMBlang_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CMBlang.SelectedIndexChanged
        G.AddNetVoiceCombo(CMBnetvoice, CMBlang.Text)
    End Sub

    ''' <summary>
    ''' Stops reading and shows a new floating bar before closing this form.
    ''' </summary>
    Private Sub btnMiniboard_Click(sender As Object, e As EventArgs) Handles btnMiniboard.Click
        btnStop_Click(sender, e)
        G.frm_Floatingbar = New FrmFloatingbar
        G.frm_Floatingbar.Show()
        Me.Close()
    End Sub

    Private Sub btnExtras_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' A working area narrower than 1280 gives a 1024×768 window; anything else gives 1280×768. For
    ''' example, a width of 1366 gives 1280×768.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        If My.Computer.Screen.WorkingArea.Width < 1280 Then
            Me.Size = New System.Drawing.Size(1024, 768)
        Else
            Me.Size = New System.Drawing.Size(1280, 768)
        End If
    End Sub

    Private Sub VisitDallaRixWebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisitDallaRixWebsiteToolStripMenuItem.Click, ToolStripMenuItem4.Click
        G.Utils.ProcessOpenFileOrDir("http://www.tts-vendor.example/")
    End Sub

    Private Sub AddMoreVoicesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMoreVoicesToolStripMenuItem.Click
        G.Utils.ProcessOpenFileOrDir("http://www.tts-vendor.example/order_information.php#voices")
    End Sub

    ''' <summary>
    ''' This uses the default FrmMainSettings instance, while btnSettings_Click creates a new one,
    ''' so the two paths open different form objects.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        FrmMainSettings.ShowDialog()
    End Sub

    Private Sub AboutUsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutUsToolStripMenuItem.Click, ToolStripMenuItem11.Click
        FrmAbout.ShowDialog()
    End Sub

    Private Sub btnhelp_Click(sender As Object, e As EventArgs) Handles btnhelp.Click
        ContextMenuStrip4.Show(btnhelp, 0, btnhelp.Height)
    End Sub

    ''' <summary>
    ''' Ignored while animating. Direction 0 opens a new account form; any other value opens the
    ''' default login dialog.
    ''' </summary>
    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        If btnLogin.isAnimating Then
            Exit Sub
        End If
        If btnLogin.Direction = 0 Then
            G.frm_Account = New FrmAccount
            G.frm_Account.ShowDialog()
        Else
            FrmLogin.ShowDialog()
        End If
    End Sub

    Private Sub HelpFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpFileToolStripMenuItem.Click, ToolStripMenuItem2.Click
        G.Utils.ProcessOpenFileOrDir("http://www.tts-vendor.example/help.html")
    End Sub

    ''' <summary>
    ''' Persists FirstRun as False in settings.xml and clears G.IsAppFirstRun, so the stored value
    ''' and the runtime flag agree.
    ''' </summary>
    Private Sub seebtn_Click(sender As Object, e As EventArgs) Handles seebtn.Click
        Panel1.Visible = False
        G.Config.SetXML(G.Path.ConfigPath("\settings.xml"), "ReadSet", "FirstRun", False)
        G.IsAppFirstRun = False
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click, ToolStripMenuItem3.Click
        G.Utils.ProcessOpenFileOrDir("http://www.tts-vendor.example/faq.php")
    End Sub

    Private Sub linkCloud_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        G.Utils.ProcessOpenFileOrDir("http://www.tts-vendor.example/order_information.php#cloud")
    End Sub

    ''' <summary>
    ''' Runs the documents view's New action, then brings the documents panel forward if another
    ''' panel is showing.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        G.DocsCtrl.Btnnew_Click(Nothing, Nothing)
        System.Windows.Forms.Application.DoEvents()

        Select Case NowPanel
            Case 1

            Case 2, 3, 4
                SwitchToDocControl()

        End Select


    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        G.DocsCtrl.BtnOpen_Click(Nothing, Nothing)
        System.Windows.Forms.Application.DoEvents()
        ' An empty FileName is taken to mean nothing was opened, so the current panel stays.
        If G.DocsCtrl.OFD.FileName = "" Then
            Exit Sub
        End If

        Select Case NowPanel
            Case 1

            Case 2, 3, 4
                SwitchToDocControl()

        End Select


    End Sub

End Class
