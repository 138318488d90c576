' The form is a small borderless bar that reads aloud text copied from whichever program holds the
' selection. Hovering over the play or convert button, or pressing a hotkey, sends a synthetic
' Ctrl+C, and a self-disabling timer then stores the clipboard text, which the play button loads
' into the rich text box. Voice events subscribed on load drive the buttons through ChangeState,
' which also sets two config flags that data bindings turn into the Enabled state of the stop and
' settings buttons. TextPre's pe_highlight event moves the selection and adds to a running
' character count that can stop reading and show a dialog. Network voices read the text in chunks,
' pulled either by the natural-end handler or by a delegate handed to the voice object.
Option Explicit On

Public Class FrmFloatingbar
  ''' <summary>
  ''' Records whether the bar is expanded to 310 pixels or collapsed to 108; only DownBtn_Click
  ''' changes it.
  ''' </summary>
  Private downflag As Boolean = False
  Private _isHotKeyEnabled As Boolean
  ''' <summary>
  ''' Holds the last non-empty clipboard text. An empty clipboard leaves the previous value, so play
  ''' can repeat earlier text. While it is Nothing or empty, PlayBtn_Click will not start.
  ''' </summary>
  Dim clipboardtext As String
  Dim g_strClipTmp As String
  ''' <summary>
  ''' Works as an edge detector (0 or 1), so the copy fires once when the pointer enters a button
  ''' rather than on every Timer1 tick.
  ''' </summary>
  Dim ismouseover As Integer
  ''' <summary>
  ''' Set around the modal notice in PlayBtn_Click, so a re-entrant call made while the box is open
  ''' (for example, from a hotkey) just returns.
  ''' </summary>
  Dim IsMsgShowing As Boolean = False
  ''' <summary>
  ''' Handed to the voice object when network reading starts, so it can ask for the next chunk
  ''' itself.
  ''' </summary>
  Dim requestNext As ClsVoice.VoiceRequestNext = AddressOf getNextString
  Dim msg As System.Windows.Forms.MessageBox


  ''' <summary>
  ''' Undoes every subscription made in Load, using the same targets. On Error Resume Next lets the
  ''' remaining removals run if one fails; without them, the handlers would still be called after
  ''' the form is closed.
  ''' </summary>
  Private Sub FrmMiniboard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    On Error Resume Next
    RemoveHandler G.Voice.VoiceEnd, AddressOf documentvoiceend

    RemoveHandler G.Voice.VoiceHighLight, AddressOf documenthighlight
    RemoveHandler G.TextPre.pe_highlight, AddressOf documenthighlighted
    RemoveHandler G.Voice.VoicePreparing, AddressOf documentPrepare
    RemoveHandler G.Voice.VoiceStart, AddressOf documentStart
    RemoveHandler G.Voice.VoicePausing, AddressOf voicepause
    RemoveHandler G.Voice.VoiceResuming, AddressOf voiceresume
    G.Notification.RemoveListener("NC_HotKey", AddressOf Notification)
    G.Notification.RemoveListener("NC_NetError", AddressOf Notification)
    G.Notification.RemoveListener("NC_APIV2RST", AddressOf Notification)

  End Sub

  ''' <summary>
  ''' Lets the borderless bar be dragged from any empty area. Control.MouseButtons checks the live
  ''' button state, not the event argument.
  ''' </summary>
  Private Sub FrmMiniboard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
    If Control.MouseButtons = System.Windows.Forms.MouseButtons.Left Then
      WinAPI.DragForm(Me)
    End If
  End Sub

  Private Sub FrmMiniboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' This adds a drop shadow to the borderless window's class.
    WinAPI.SetClassLong(Me.Handle, WinAPI.GCL_STYLE, WinAPI.GetClassLong(Me.Handle, WinAPI.GCL_STYLE) Or WinAPI.CS_DROPSHADOW)

    ' PlayBtn has two image sets, and the one shown follows its Direction, which ChangeState sets.
    PlayBtn.SetPositiveImage(G.Path.AppPath("res\floatingbar\play_on.png"), G.Path.AppPath("res\floatingbar\play_up.png"), G.Path.AppPath("res\floatingbar\play_down.png"), G.Path.AppPath("res\floatingbar\play_dis.png"), Nothing, Nothing)
    PlayBtn.SetNegativeImage(G.Path.AppPath("res\floatingbar\pause_on.png"), G.Path.AppPath("res\floatingbar\pause_up.png"), G.Path.AppPath("res\floatingbar\pause_down.png"), G.Path.AppPath("res\floatingbar\pause_dis.png"), Nothing, Nothing)

    PlayBtn.Cursor = Cursors.Hand
    StopBtn.SetImage(G.Path.AppPath("res\floatingbar\stop_on.png"), G.Path.AppPath("res\floatingbar\stop_up.png"), G.Path.AppPath("res\floatingbar\stop_down.png"), G.Path.AppPath("res\floatingbar\stop_dis.png"), Nothing, Nothing)
    StopBtn.Cursor = Cursors.Hand
    mp3btn.SetImage(G.Path.AppPath("res\floatingbar\convert_on.png"), G.Path.AppPath("res\floatingbar\convert_up.png"), G.Path.AppPath("res\floatingbar\convert_down.png"), G.Path.AppPath("res\floatingbar\convert_dis.png"), Nothing, Nothing)
    mp3btn.Cursor = Cursors.Hand
    settingbtn.SetImage(G.Path.AppPath("res\floatingbar\st_on.png"), G.Path.AppPath("res\floatingbar\st_up.png"), G.Path.AppPath("res\floatingbar\st_down.png"), G.Path.AppPath("res\floatingbar\st_dis.png"), Nothing, Nothing)
    settingbtn.Cursor = Cursors.Hand
    minbtn.SetImage(G.Path.AppPath("res\floatingbar\small_on.png"), G.Path.AppPath("res\floatingbar\small_up.png"), G.Path.AppPath("res\floatingbar\small_down.png"), Nothing, Nothing, Nothing)
    minbtn.Cursor = Cursors.Hand
    mainbtn.SetImage(G.Path.AppPath("res\floatingbar\main_on.png"), G.Path.AppPath("res\floatingbar\main_up.png"), G.Path.AppPath("res\floatingbar\main_down.png"), G.Path.AppPath("res\floatingbar\main_dis.png"), Nothing, Nothing)
    mainbtn.Cursor = Cursors.Hand
    closebtn.SetImage(G.Path.AppPath("res\floatingbar\close_on.png"), G.Path.AppPath("res\floatingbar\close_up.png"), G.Path.AppPath("res\floatingbar\close_down.png"), Nothing, Nothing, Nothing)
    closebtn.Cursor = Cursors.Hand
    DownBtn.SetImage(G.Path.AppPath("res\floatingbar\xia_on.png"), G.Path.AppPath("res\floatingbar\xia_up.png"), G.Path.AppPath("res\floatingbar\xia_down.png"), Nothing, Nothing, Nothing)
    DownBtn.Cursor = Cursors.Hand
    screenocr.SetImage(G.Path.AppPath("res\OCR\cut_on.png"), G.Path.AppPath("res\ocr\cut_up.png"), G.Path.AppPath("res\ocr\cut_down.png"), G.Path.AppPath("res\ocr\cut_dis.png"), Nothing, Nothing)
    screenocr.Visible = False


    ' Each handler added here must be removed in FormClosed with the same AddressOf target, or the
    ' two lists drift apart.
    AddHandler G.Voice.VoiceEnd, AddressOf documentvoiceend
    AddHandler G.Voice.VoiceHighLight, AddressOf documenthighlight
    AddHandler G.TextPre.pe_highlight, AddressOf documenthighlighted
    AddHandler G.Voice.VoicePreparing, AddressOf documentPrepare
    AddHandler G.Voice.VoiceStart, AddressOf documentStart
    AddHandler G.Voice.VoicePausing, AddressOf voicepause
    AddHandler G.Voice.VoiceResuming, AddressOf voiceresume
    G.Notification.AddListener("NC_HotKey", Me, AddressOf Notification, Nothing)
    G.Notification.AddListener("NC_NetError", Me, AddressOf Notification, Nothing)
    G.Notification.AddListener("NC_APIV2RST", Me, AddressOf Notification, Nothing)
    '调用动画播放
    PlayBtn.SetAnimateImage(G.Cache.AcquireImage(G.Path.AppPath("res\floatingbar\f_load.gif")))

    '绑定控件
    BindingControls()
    '设置状态
    ChangeState("stop")

    G.g_FrmName = Me.Name

    ' The collapsed height, the same value DownBtn_Click uses when it folds the bar up.
    Me.Height = 108

    ismouseover = 0
    _isHotKeyEnabled = True
  End Sub

  ''' <summary>
  ''' Dispatches on the notification name; for hotkeys, the hotkey kind arrives as a string in
  ''' SenderInfo, not in UserInfo.
  ''' </summary>
  Private Sub Notification(ByVal NotificationName As String, ByVal UserInfo As Object, ByVal SenderInfo As Object)
    Debug.Print("ms: " & NotificationName)
    Select Case NotificationName
      Case "NC_HotKey"
        Select Case CType(SenderInfo, String)
          Case "HK_Type_ChangeSpeaker"
            '只允许在声音选择框可以操作的时候才能进行变换发音人的动作
            If settingbtn.Enabled Then
              If G.Config.IsNetVoice = 0 Then
                '离线发音人
                If G.Config.LocalVoiceIndex < G.VoiceLocal.Count - 1 Then
                  ' Steps one voice forward and stops at the last one with no wrap-around. With
                  ' three local voices, index 2 stays 2 and the hotkey does nothing.
                  G.Config.LocalVoiceIndex += 1
                  G.GetVoiceIndex(False, G.VoiceLocal(G.Config.LocalVoiceIndex).showname)
                Else
                  Exit Select
                End If
              Else
                '在线发音人
                If G.Config.NetVoiceLangIndex < G.VoiceNet.Count - 1 Then
                  G.Config.NetVoiceLangIndex += 1
                  ' The voice the settings window shows for the language is the one used.
                  Dim voiceCombo As New ComboBox
                  ' The order matters: the combo's text after AddLangCombo is passed to
                  ' AddNetVoiceCombo, and its text after that picks the voice index.
                  G.AddLangCombo(voiceCombo)
                  G.AddNetVoiceCombo(voiceCombo, voiceCombo.Text)
                  G.GetVoiceIndex(True, voiceCombo.Text)
                Else
                  Exit Select
                End If
              End If
            Else
              Exit Select
            End If
          Case "HK_Type_Floatingbar"
            mainbtn_Click(Nothing, Nothing)
          Case "HK_Type_ToMp3"
            ' Pumping messages first lets the hotkey's own key-up settle before the synthetic
            ' keystrokes are sent.
            Application.DoEvents()
            g_strClipTmp = RTBMini.Text
            ' This simulates Ctrl+C (flag 2 is key-up) in the program that
            ' has the selection, so the selected text lands on the clipboard.
            WinAPI.keybd_event(Keys.ControlKey, 0, 0, 0)
            WinAPI.keybd_event(Keys.C, 0, 0, 0)
            WinAPI.keybd_event(Keys.C, 0, 2, 0)
            WinAPI.keybd_event(Keys.ControlKey, 0, 2, 0)
            Timer2.Enabled = True
            ' The pause gives the other program time to copy. The DoEvents after it lets a pending
            ' Timer2 tick run, if its interval has elapsed, before the convert dialog opens.
            Threading.Thread.Sleep(300)
            Application.DoEvents()
            If mp3btn.Enabled = True Then
              mp3btn_Click(Nothing, Nothing)
            End If
          Case "HK_Type_PlayAndStop"
            Application.DoEvents()
            g_strClipTmp = RTBMini.Text
            ' Uses the same copy sequence as the ToMp3 hotkey.
            WinAPI.keybd_event(Keys.ControlKey, 0, 0, 0)
            WinAPI.keybd_event(Keys.C, 0, 0, 0)
            WinAPI.keybd_event(Keys.C, 0, 2, 0)
            WinAPI.keybd_event(Keys.ControlKey, 0, 2, 0)
            Timer2.Enabled = True
            Threading.Thread.Sleep(300)
            Application.DoEvents()
            ' Direction 1 is set only by ChangeState("play"), so this stops an active reading.
            ' Otherwise play either starts or, after a pause (Direction 0 with IsReading still
            ' True), resumes.
            If PlayBtn.Direction = 1 Then
              If StopBtn.Enabled = True Then
                StopBtn_Click(Nothing, Nothing)
              End If
            Else
              If PlayBtn.Enabled = True Then
                ' While the preparing animation runs, clicks are ignored; PlayBtn_Click makes the
                ' same check.
                If Not PlayBtn.isAnimating Then
                  PlayBtn_Click(Nothing, Nothing)
                End If
              End If
            End If

          Case "HK_Type_SpeedUp"
            If settingbtn.Enabled = True Then
              ' The rate is kept within -10 to 10, one step per press; at 10, SpeedUp leaves it at
              ' 10.
              If G.Config.VoiceRate < 10 Then
                G.Config.VoiceRate += 1
              End If
            End If
          Case "HK_Type_SpeedDown"
            If settingbtn.Enabled = True Then
              If G.Config.VoiceRate > -10 Then
                G.Config.VoiceRate -= 1
              End If
            End If
          Case "HK_Type_Pause"
            ' Acts only while reading, since PlayBtn_Click pauses when Direction is 1. Resuming is
            ' left to the play or PlayAndStop paths.
            If PlayBtn.Direction = 1 Then
              If PlayBtn.Enabled = True Then
                If Not PlayBtn.isAnimating Then
                  PlayBtn_Click(Nothing, Nothing)
                End If
              End If
            End If
          Case Else
        End Select
      Case "NC_APIV2RST"
        If CType(SenderInfo, String) = "ERROR_NOENOUGHQUOTA" Then
          ' Speech is stopped first so it does not keep running behind the modal dialog.
          StopBtn_Click(Nothing, Nothing)
          G.Invoke.InvokeInMainThread(Sub() FrmReadLimited.ShowDialog())
        End If
      Case "NC_NetError"
      Case Else
        'do nothing
    End Select
  End Sub
  ''' <summary>
  ''' The pause state leaves IsReading True, which is what lets the next play click resume instead
  ''' of restarting.
  ''' </summary>
  Private Sub voicepause()
    ChangeState("pause")
  End Sub

  Private Sub voiceresume()
    ChangeState("play")
  End Sub

  ''' <summary>
  ''' Passes the position and length unchanged to TextPre.Pe_HL. The text box itself is updated only
  ''' in documenthighlighted, which handles TextPre's pe_highlight event.
  ''' </summary>
  Private Sub documenthighlight(ByVal P As Integer, ByVal L As Integer)
    G.TextPre.Pe_HL(P, L)
  End Sub

  ''' <summary>
  ''' Ends the animation that documentPrepare started, which makes PlayBtn clickable again.
  ''' </summary>
  Private Sub documentStart()
    ChangeState("play")
    PlayBtn.StopAnimate()
  End Sub

  ''' <summary>
  ''' While the animation runs, PlayBtn.isAnimating blocks play clicks and hotkeys, so speech cannot
  ''' be restarted during preparation.
  ''' </summary>
  Private Sub documentPrepare()
    ChangeState("play")
    PlayBtn.StartAnimate()
  End Sub

    ''' <summary>
    ''' Adds each highlighted length to g_nowreadchr (this method only adds to it) and uses
    ''' g_nowreadcishu to pick a limit pair. Crossing the limit stops speech, pumps messages so the
    ''' stop takes effect, and stores the matching time limit before FormAD opens modally. The test
    ''' is strict: with a limit of 1000 and a total of 990, a 15-character chunk gives 1005 and
    ''' stops, while a total of exactly 1000 does not.
    ''' </summary>
    Public Sub showlimit(ByVal strlen As Long)
        G.g_nowreadchr += strlen
        Select Case G.g_nowreadcishu
            Case 1
                If G.g_nowreadchr > G.g_charlimit1 Then
                    StopBtn_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit1
                    FormAD.ShowDialog()
                Else
                End If
            Case 2
                '播放字符超出限制的最大值，自动停止播放
                If G.g_nowreadchr > G.g_charlimit2 Then
                    StopBtn_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit2
                    FormAD.ShowDialog()
                Else
                End If
            Case 3
                '播放字符超出限制的最大值，自动停止播放
                If G.g_nowreadchr > G.g_charlimit3 Then
                    StopBtn_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit3
                    FormAD.ShowDialog()
                Else
                End If
            Case 4
                '播放字符超出限制的最大值，自动停止播放
                If G.g_nowreadchr > G.g_charlimit4 Then
                    StopBtn_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit4
                    FormAD.ShowDialog()
                Else
                End If
            Case 5
                '播放字符超出限制的最大值，自动停止播放
                If G.g_nowreadchr > G.g_charlimit5 Then
                    StopBtn_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit5
                    FormAD.ShowDialog()
                Else
                End If
            ' Values of 0, negative values and values above 5 all fall back to the fifth limit
            ' pair.
            Case Else
                '播放字符超出限制的最大值，自动停止播放
                If G.g_nowreadchr > G.g_charlimit5 Then
                    StopBtn_Click(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    G.HOLDTIMELIMITED = G.g_timelimit5
                    FormAD.ShowDialog()
                Else
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The count is checked before the selection moves, so if FormAD opens, the selection is
    ''' updated only after it closes.
    ''' </summary>
    Private Sub documenthighlighted(ByVal P As Integer, ByVal L As Integer)
        showlimit(L)
        '再加一个判断，是否符合字符限制
        RTBMini.SelectionStart = P
        RTBMini.SelectionLength = L
    End Sub

  ''' <summary>
  ''' A local voice speaks the whole text in one BeginSpeak, so its end always means done and only
  ''' clears the selection. For network voices, a manual stop just restores colours, while a natural
  ''' end fetches the next chunk, and a blank or whitespace-only chunk ends the reading.
  ''' </summary>
  Public Sub documentvoiceend(ByVal isManualStop As Boolean)
    If G.Config.IsNetVoice = 0 Then
            ChangeState("stop")
            RTBMini.SelectionLength = 0
            Exit Sub
        End If
        If isManualStop Then
            ' The colouring is restored before stopping. On the natural-end path it is restored
            ' before SetHighlight marks the next chunk.
            G.Document.ReturnColor(RTBMini)
            ChangeState("stop")
            Exit Sub
        End If
    G.Document.ReturnColor(RTBMini)
    Dim nextread As String = G.Document.getNextString(1)
    '判断
    If Trim(nextread) = "" Then
      ChangeState("stop")
      Exit Sub
    End If

    ' Speaks the next chunk in the 22 kHz, 16-bit mono SAPI format, the same settings as the first
    ' chunk.
    G.Voice.BeginSpeak(G.TextPre.InitReading(nextread), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
    ' TextPre.startpos comes from the document's start position for this chunk, whereas the first
    ' chunk uses the text box's selection start.
    G.TextPre.startpos = G.Document.m_StartPos
    G.Document.SetHighlight(RTBMini)

    ChangeState("play")
  End Sub

  ''' <summary>
  ''' Polls the pointer so the selection is copied as soon as it rests on PlayBtn or mp3btn, before
  ''' the click. On Error Resume Next keeps polling through failed calls.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    On Error Resume Next
    If WinAPI.GetMouseOver(PlayBtn.Handle) Or WinAPI.GetMouseOver(mp3btn.Handle) Then
      If ismouseover = 0 Then
        Application.DoEvents()
        g_strClipTmp = RTBMini.Text
        WinAPI.keybd_event(Keys.ControlKey, 0, 0, 0)
        WinAPI.keybd_event(Keys.C, 0, 0, 0)
        WinAPI.keybd_event(Keys.C, 0, 2, 0)
        WinAPI.keybd_event(Keys.ControlKey, 0, 2, 0)
        Timer2.Enabled = True
      End If
      ismouseover = 1
    Else
      ismouseover = 0
    End If

  End Sub
  ''' <summary>
  ''' Disables itself first, so one copy request leads to one clipboard read, delayed by the timer
  ''' interval so the other program can fill the clipboard.
  ''' </summary>
  Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
    On Error Resume Next
    Timer2.Enabled = False
    getclipboardtxt()
    Application.DoEvents()
  End Sub
  ''' <summary>
  ''' Changes the UI's state depending on playstate (State contains info about which buttons are enabled...).
  ''' </summary>
  ''' <param name="state"></param>
  ''' <remarks></remarks>
  Private Sub ChangeState(ByVal state As String)
    ' Play enables stop and locks settings. Pause locks settings and leaves IsReading as it was.
    ' Stop does the reverse of play and clears any leftover animation. Any other string changes
    ' nothing.
    Select Case state
      Case "play"
      
        G.Config.IsReading = True
        G.Config.IsCanChangeVoiceSet() = False
        PlayBtn.Direction = 1
      Case "pause"
        G.Config.IsCanChangeVoiceSet() = False
        PlayBtn.Direction = 0
      Case "stop"
        G.Config.IsReading = False
        G.Config.IsCanChangeVoiceSet() = True
        If PlayBtn.isAnimating Then
          PlayBtn.StopAnimate()
        End If
        PlayBtn.Direction = 0
    End Select
  End Sub

  ''' <summary>
  ''' The bindings name properties by string, so renaming IsReading or IsCanChangeVoiceSet on the
  ''' config makes these calls fail at run time.
  ''' </summary>
  Private Sub BindingControls()
    StopBtn.DataBindings.Add("Enabled", G.Config, "IsReading")
    settingbtn.DataBindings.Add("Enabled", G.Config, "IsCanChangeVoiceSet")
  End Sub

  Private Sub getclipboardtxt()
    '读取剪切板的文本，返回，并赋值给local变量到timer2
    Windows.Forms.Application.DoEvents()
    ' GetText returns an empty string when the clipboard holds no text, which here keeps the
    ' previous capture.
    Dim tmpstr As String = System.Windows.Forms.Clipboard.GetText
    If tmpstr = "" Then
      Exit Sub
    Else
      clipboardtext = tmpstr
    End If
  End Sub

  Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

  End Sub

  Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

  End Sub

  ''' <summary>
  ''' Toggles between the 108 and 310 pixel heights and swaps the arrow images to match.
  ''' </summary>
  Private Sub DownBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownBtn.Click
    If downflag = False Then

      downflag = True
      Me.Height = 310
      DownBtn.SetImage(G.Path.AppPath("res\floatingbar\shang_on.png"), G.Path.AppPath("res\floatingbar\shang_up.png"), G.Path.AppPath("res\floatingbar\shang_down.png"), Nothing, Nothing, Nothing)
      Application.DoEvents()

    Else

      downflag = False
      Me.Height = 108
      DownBtn.SetImage(G.Path.AppPath("res\floatingbar\xia_on.png"), G.Path.AppPath("res\floatingbar\xia_up.png"), G.Path.AppPath("res\floatingbar\xia_down.png"), Nothing, Nothing, Nothing)
      Application.DoEvents()

    End If
  End Sub

  Private Sub minbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minbtn.Click
    Me.WindowState = FormWindowState.Minimized
  End Sub

  Private Sub mainbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mainbtn.Click
    ' Speech is stopped before the main window replaces this bar.
    StopBtn_Click(Nothing, System.EventArgs.Empty)
    Application.DoEvents()
    Me.Close()
    G.frm_Main = New FrmMain
    G.frm_Main.Show()
    Me.Close()
  End Sub

  Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
    ' Ends the whole application rather than just closing this form.
    G.EndApplication()
  End Sub

  Public Sub PlayBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlayBtn.Click
    If PlayBtn.isAnimating Then Exit Sub
    ' Direction 0 with IsReading True means paused, so speech resumes. Direction 0 with IsReading
    ' False starts a new reading from clipboardtext. Direction 1 pauses.
    If PlayBtn.Direction = 0 Then
      If G.Config.IsReading Then
        G.Voice.ResumeSpeak()
      Else
        If clipboardtext = "" Then
          If IsMsgShowing = False Then
            IsMsgShowing = True
            MsgBox("No text selected!", MsgBoxStyle.OkOnly, "DallaRix")
            IsMsgShowing = False
            Exit Sub
          Else
            Exit Sub
          End If
        End If
        RTBMini.Text = clipboardtext
        ' Mono keeps the caret where the last reading left it when the same text is set again.
        RTBMini.SelectionStart = 0
        ' The document gets the whole text and starts at position 0, because the selection was
        ' just reset.
        G.Document.setTotalString(RTBMini.Text)
        G.Document.setStartpos(RTBMini.SelectionStart)
        If G.Config.IsNetVoice = 0 Then		'Speak calls vol/speed functions document voice end then speak calls again. so all we need is change the sub.
          G.Voice.BeginSpeak(G.TextPre.InitReading(RTBMini.Text), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
          G.TextPre.startpos = RTBMini.SelectionStart
        Else
          ' Network reading starts from the current chunk, and later chunks come through the
          ' delegate or the end handler.
          G.Document.setReadBy(0)
          G.Voice.BeginSpeak(G.TextPre.InitReading(G.Document.getCurrentString()), G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
          ' The delegate is assigned after BeginSpeak, so the first chunk never goes through it.
          G.Voice.VoiceDelegate = requestNext
          G.Document.SetHighlight(RTBMini)
          G.TextPre.startpos = RTBMini.SelectionStart

        End If
      End If
    Else
      G.Voice.PauseSpeak()
    End If
  End Sub
  ''' <summary>
  ''' Turns an empty result into Nothing, so the voice side gets a single value meaning no more
  ''' text. Being Shared, it reads no form state.
  ''' </summary>
  Private Shared Function getNextString() As String
    Dim nextread As String = G.TextPre.InitReading(G.Document.getNextStringByNet(1))
    If nextread = "" Then
      Return Nothing
    End If
    Return nextread
  End Function

  Public Sub StopBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopBtn.Click
    ' Changes no buttons itself; the state reset comes from documentvoiceend when VoiceEnd is
    ' raised.
    G.Voice.EndSpeak()
  End Sub

  Private Sub settingbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles settingbtn.Click
    ' Shows the settings form without blocking, so the bar stays usable.
    FrmFloatingbarSettings.Show()
  End Sub

  Private Sub screenocr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles screenocr.Click

  End Sub
    Private Sub mp3btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mp3btn.Click
    ' Reading is stopped and messages pumped so the stop reaches the UI before the modal
    ' conversion dialog opens.
    StopBtn_Click(Nothing, Nothing)
    Application.DoEvents()
        frmmp3update.ShowDialog()

    End Sub

    Private Sub FrmFloatingbar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

  End Sub

  Private Delegate Sub DELC_ScreenOCR()
End Class
