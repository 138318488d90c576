' Links the main window to shared panels and the speech engine, and handles its title-bar buttons.
' Load subscribes handlers to the voice engine, the text preprocessor, the three document panels
' and four notification names, and FormClosed removes the same set, so the two lists must change
' together. Voice events set the play button's state and animation, while panel events switch
' documents, enable play, or stop reading when another document takes over. An upload runs on a
' worker thread and then a one-shot timer that re-arms itself until the article is ready, with
' results handed back to the main thread. Closing asks to save edited text before the application
' ends.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaximize.Click
        ' The window counts as maximized when its bounds equal the screen's working area, not when
        ' bIsMax is set. A window that happens to fill the working area is therefore restored on
        ' the next click.
        If Me.Bounds = My.Computer.Screen.WorkingArea Then
            ' restore to original size
            Me.Size = _lastSize
            Me.Location = _lastLocation
            bIsMax = False
            ' Direction picks which face the button shows: 0 while restored, 1 while maximized.
            btnMaximize.Direction = 0

        Else
            'Maximize 
            _lastSize = Me.Size
            _lastLocation = Me.Location

            ' Setting Bounds to the working area, rather than WindowState, keeps the taskbar area
            ' uncovered. It also keeps the equality test above true for the next click.
            Me.Bounds = My.Computer.Screen.WorkingArea
            bIsMax = True
            btnMaximize.Direction = 1
        End If


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim ext As String

        ' The user is asked only when the editor text differs from old_filetext. Edits that are
        ' typed and then undone back to the same text count as unchanged.
        If G.DocsCtrl.old_filetext <> G.DocsCtrl.rchtext.Text Then
            Select Case MsgBox("Do you want to save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    Try

                        ' The extension is lowercased so ".TXT" and ".Rtf" match too.
                        ext = LCase$(System.IO.Path.GetExtension(G.DocsCtrl.m_Currentfile))
                        ' Only a named .txt or .rtf file other than the bundled initial text is
                        ' saved in place. For example, "notes.RTF" gives ".rtf" and goes to
                        ' SaveFile. An unnamed document or any other extension goes through Save
                        ' As.
                        If (G.DocsCtrl.m_Currentfile <> "" And G.DocsCtrl.m_Currentfile <> G.Path.AppPath("\InitText.txt") And (ext = ".txt" Or ext = ".rtf")) Then
                            G.DocsCtrl.SaveFile(G.DocsCtrl.rchtext)
                        ElseIf (G.DocsCtrl.m_Currentfile = G.Path.AppPath("\InitText.txt")) Then
                            G.DocsCtrl.SaveAsFile(G.DocsCtrl.rchtext)
                        Else
                            G.DocsCtrl.SaveAsFile(G.DocsCtrl.rchtext)
                        End If


                        ' A save that was cancelled or failed (the save showed why) leaves the
                        ' window open.
                        If G.DocsCtrl.old_filetext <> G.DocsCtrl.rchtext.Text Then Exit Sub
                        ' Close runs before EndApplication so FormClosing and FormClosed still
                        ' take the panels out, remove the handlers and write the local file state.
                        Me.Close()
                        G.EndApplication()
                    Catch ex As Exception

                    End Try


                ' No discards the edits and closes without saving.
                Case MsgBoxResult.No
                    Me.Close()
                    G.EndApplication()

            End Select
        Else
            Me.Close()
            G.EndApplication()

        End If

    End Sub

    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A failure in one removal or in the save below does not stop the steps after it.
        On Error Resume Next

        RemoveHandler G.Voice.VoiceStart, AddressOf documentStart

        RemoveHandler G.Voice.VoicePreparing, AddressOf documentPrepare

        RemoveHandler G.TextPre.pe_highlight, AddressOf documenthighlighted

        RemoveHandler G.Voice.VoiceHighLight, AddressOf documenthighlight


        RemoveHandler G.Voice.VoiceEnd, AddressOf documentvoiceend

        RemoveHandler G.CloudCtrl.DownLoadText, AddressOf downloadText

        RemoveHandler G.EBookCtrl.DownLoadText, AddressOf downloadText

        RemoveHandler G.DocsCtrl.UploadDocument, AddressOf uploadDocument

        RemoveHandler G.DocsCtrl.ChangeDocument, AddressOf changeDocument
        ' The three panels share changeDocument, so each subscription is removed on its own.
        RemoveHandler G.CloudCtrl.ChangeDocument, AddressOf changeDocument
        RemoveHandler G.EBookCtrl.ChangeDocument, AddressOf changeDocument

        RemoveHandler G.Voice.VoicePausing, AddressOf voicepause

        RemoveHandler G.Voice.VoiceResuming, AddressOf voiceresume

        RemoveHandler G.EBookCtrl.Reading_State, AddressOf ebookreadstate

        RemoveHandler G.DocsCtrl.readready, AddressOf mydocready
        RemoveHandler G.CloudCtrl.Reading_State, AddressOf ebookreadstate

        RemoveHandler G.DocsCtrl.bSpellStr, AddressOf docspellsub


        ' The documents panel writes its local file state on each close of this window, including
        ' closes started by btnClose.
        G.DocsCtrl.savelocalfilebyxml()

        ' Listeners are removed by name and method, and these four names must match the ones added
        ' in Load.
        G.Notification.RemoveListener("NC_NetError", AddressOf Me.Notification)
        G.Notification.RemoveListener("NC_APIV2RST", AddressOf Me.Notification)
        G.Notification.RemoveListener("NC_HotKey", AddressOf Me.Notification)
        G.Notification.RemoveListener("NC_LoginStatus", AddressOf Me.Notification)
    End Sub

    ''' <summary>
    ''' Applies the configured font and colors to the three rich-text panels. BackColor does not
    ''' change per-character backgrounds, such as highlighting left by reading. Each panel's whole
    ''' text is therefore selected, given the configured background with SelectionBackColor, and the
    ''' selection is collapsed. For example, with 120 characters the selection runs from 0 to 120.
    ''' </summary>
    Sub SetColor()
        G.DocsCtrl.rchtext.Font = G.Config.Font
        G.DocsCtrl.rchtext.ForeColor = G.Config.picForeColor
        G.DocsCtrl.rchtext.BackColor = G.Config.picBackColor


        G.DocsCtrl.rchtext.SelectionStart = 0
        G.DocsCtrl.rchtext.SelectionLength = Len(G.DocsCtrl.rchtext.Text)
        G.DocsCtrl.rchtext.SelectionBackColor = G.Config.picBackColor
        ' Collapsing the selection leaves the caret at the start of the text.
        G.DocsCtrl.rchtext.SelectionLength = 0


        G.EBookCtrl.RichTextBox1.Font = G.Config.Font
        G.EBookCtrl.RichTextBox1.ForeColor = G.Config.picForeColor
        G.EBookCtrl.RichTextBox1.BackColor = G.Config.picBackColor

        G.EBookCtrl.RichTextBox1.SelectionStart = 0
        G.EBookCtrl.RichTextBox1.SelectionLength = Len(G.EBookCtrl.RichTextBox1.Text)
        G.EBookCtrl.RichTextBox1.SelectionBackColor = G.Config.picBackColor
        G.EBookCtrl.RichTextBox1.SelectionLength = 0

        G.CloudCtrl.panel.Font = G.Config.Font
        G.CloudCtrl.panel.ForeColor = G.Config.picForeColor
        G.CloudCtrl.panel.BackColor = G.Config.picBackColor

        G.CloudCtrl.panel.SelectionStart = 0
        G.CloudCtrl.panel.SelectionLength = Len(G.CloudCtrl.panel.Text)
        G.CloudCtrl.panel.SelectionBackColor = G.Config.picBackColor
        G.CloudCtrl.panel.SelectionLength = 0

    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The shared panels outlive this window, so they are taken out before it is disposed.
        plMain.Controls.Clear()
    End Sub

    ''' <summary>
    ''' The mirror of FrmMain_FormClosed: every handler and listener it removes is added here.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler G.Voice.VoiceStart, AddressOf documentStart
        AddHandler G.Voice.VoicePreparing, AddressOf documentPrepare
        AddHandler G.TextPre.pe_highlight, AddressOf documenthighlighted
        AddHandler G.Voice.VoiceHighLight, AddressOf documenthighlight
        AddHandler G.Voice.VoiceEnd, AddressOf documentvoiceend
        AddHandler G.CloudCtrl.DownLoadText, AddressOf downloadText
        AddHandler G.EBookCtrl.DownLoadText, AddressOf downloadText
        AddHandler G.DocsCtrl.UploadDocument, AddressOf uploadDocument
        AddHandler G.DocsCtrl.ChangeDocument, AddressOf changeDocument
        AddHandler G.CloudCtrl.ChangeDocument, AddressOf changeDocument
        AddHandler G.EBookCtrl.ChangeDocument, AddressOf changeDocument
        AddHandler G.Voice.VoicePausing, AddressOf voicepause
        AddHandler G.Voice.VoiceResuming, AddressOf voiceresume
        AddHandler G.EBookCtrl.Reading_State, AddressOf ebookreadstate
        AddHandler G.DocsCtrl.readready, AddressOf mydocready
        AddHandler G.CloudCtrl.Reading_State, AddressOf ebookreadstate
        AddHandler G.DocsCtrl.bSpellStr, AddressOf docspellsub
        G.Notification.AddListener("NC_NetError", Me, AddressOf Me.Notification)
        G.Notification.AddListener("NC_APIV2RST", Me, AddressOf Me.Notification)
        G.Notification.AddListener("NC_HotKey", Me, AddressOf Me.Notification)
        G.Notification.AddListener("NC_LoginStatus", Me, AddressOf Me.Notification)

        ' Each button loads four state images named after its lowercased name. For example,
        ' btnPlay reads res\main\btnplay_on.png, _up, _down and _dis. A button added to this list
        ' needs all four files.
        For Each b As NaTexturedButton In New NaTexturedButton() {btnPlay, btnStop, btnPrev, btnNext, btnMp3, btnOCR, btnSwitch, btnClose, btnMinimize, btnMaximize, btnSettings, btnMiniboard, btnUpgrade, btnhelp, btnLogin, btnIcon, btnFeedback, docbtn, cloudydocbtn, freebookbtn, seebtn, btnVoiceSelectOK, btnfreevoiceselect, btnOpenInUpload, btnCloseInUpload}
            Dim n As String = "res\main\" & b.Name.ToLower
            b.SetImage(G.Path.AppPath(n & "_on.png"), G.Path.AppPath(n & "_up.png"), G.Path.AppPath(n & "_down.png"), G.Path.AppPath(n & "_dis.png"))
            b.Cursor = Cursors.Hand
        Next
        ' The play button gets a second set of pause images for the face it shows while reading.
        btnPlay.SetNegativeImage(G.Path.AppPath("res\main\btnpause_on.png"), G.Path.AppPath("res\main\btnpause_up.png"), G.Path.AppPath("res\main\btnpause_down.png"), G.Path.AppPath("res\main\btnpause_dis.png"))
        ' The load.gif animation is what StartAnimate shows while speech is being prepared.
        btnPlay.SetAnimateImage(G.Cache.AcquireImage(G.Path.AppPath("res\main\load.gif")))
        btnLogin.SetAnimateImage(G.Cache.AcquireImage(G.Path.AppPath("res\main\load.gif")))

        ' A reopened main window binds the shared panels again, so their old bindings go first.
        For Each c As Control In New Control() {G.DocsCtrl, G.CloudCtrl, G.EBookCtrl}
            ClearBindings(c)
        Next
        ' Bindings are made again only after the loop above has cleared the old ones.
        BindingControls()
        NowPanel = 4
        SwitchToMyDocControl()
        ChangeState("stop")
        G.AddLocalCombo(CombLocal)
        G.AddLangCombo(CMBlang)
        ShowVoiceRate()
        ' The lookup reads the text of the network voice combo or the local voice combo, depending
        ' on IsNetVoice.
        G.GetVoiceIndex(G.Config.IsNetVoice, If(G.Config.IsNetVoice, CMBnetvoice.Text, CombLocal.Text))
        ShowVoiceBtn()
        ' Face 0 means logged in and 1 means logged out, the same meaning the NC_LoginStatus
        ' handling uses.
        btnLogin.Direction = If(G.IsLogin, 0, 1)
        G.g_FrmName = Me.Name
        ' The first-run panel shows only on the application's first run and is put above the other
        ' controls.
        Panel1.Visible = G.IsAppFirstRun
        Panel1.BringToFront()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the data bindings of the control and, recursively, of every control nested in it.
    ''' </summary>
    Private Sub ClearBindings(ByVal c As Control)
        c.DataBindings.Clear()
        For Each child As Control In c.Controls
            ClearBindings(child)
        Next
    End Sub

    ''' <summary>
    ''' Preparing starts the play button's animation and starting stops it. Both put the window in
    ''' the play state.
    ''' </summary>
    Private Sub documentStart()
        ChangeState("play")
        btnPlay.StopAnimate()
    End Sub

    Private Sub documentPrepare()
        ChangeState("play")
        btnPlay.StartAnimate()
    End Sub

    Private Sub voicepause()
        ChangeState("pause")
    End Sub

    Private Sub voiceresume()
        ChangeState("play")
    End Sub

    ''' <summary>
    ''' Another document or panel takes the reader's place, so reading stops.
    ''' </summary>
    Private Sub changeDocument()
        ' Reading is stopped through the same path as the Stop button, and only while reading is
        ' on.
        If G.Config.IsReading Then btnStop_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Play and MP3 are offered only while the shown panel holds a text.
    ''' </summary>
    Private Sub ebookreadstate(ByVal state As Boolean)
        btnPlay.Enabled = state
        btnMp3.Enabled = state
    End Sub

    Private Sub mydocready()
        SetColor()
    End Sub

    Private Sub docspellsub(ByVal str As String)
        ' The string is spoken with the current voice and rate only when no reading is in
        ' progress, so it never interrupts reading.
        If Not G.Config.IsReading Then G.Voice.BeginSpeak(str, G.Config.VoiceIndex, G.Config.VoiceRate, Nothing, "SAFT22kHz16BitMono")
    End Sub

    ''' <summary>
    ''' A cloud document or e-book becomes a local copy in My Documents, and is shown there. Cancel
    ''' at the save prompt, asked before the copy is written, leaves the editor, the list and the
    ''' files as they were.
    ''' </summary>
    Private Sub downloadText(ByVal strAddress As String, ByVal strTitle As String, ByVal strExtension As String)
        ' The copy's path comes from the title alone, so a download with an existing title
        ' overwrites that copy.
        Dim target As String = G.Path.ConfigPath("\Documents\" & strTitle & ".txt")
        ' The shown file name is kept so it can be put back if loading fails.
        Dim shown As String = G.DocsCtrl.g_filename
        SwitchToDocControl()
        ' The editor loads from the source address first. When loadfile sets openerror, nothing is
        ' copied and the earlier name returns.
        G.DocsCtrl.g_filename = strAddress
        G.DocsCtrl.loadfile(G.DocsCtrl.rchtext)
        If G.DocsCtrl.openerror Then
            G.DocsCtrl.g_filename = shown
            Exit Sub
        End If
        IO.File.Copy(strAddress, target, True)
        ' After the copy, the editor points at the local file, so later saves go there rather than
        ' to the source.
        G.DocsCtrl.g_filename = target
        G.DocsCtrl.m_Currentfile = target
        G.DocsCtrl.MyDocL.AddDoc("txt", strTitle, target)
    End Sub

    ''' <summary>
    ''' Uploads on a worker thread while the wait window shows, then polls the article's status
    ''' until the server has turned it into a cloud document.
    ''' </summary>
    Private Sub uploadDocument(ByVal strAddress As String, ByVal strTitle As String)
        Dim t As New Threading.Thread(Sub()
                                ' The uploaded name is the title plus the source's extension. For
                                ' example, "Report" and "x.docx" give "Report.docx".
                                Dim rst As ClsAPIV2.FilesHandleStc = G.APIV2.Files_UploadAndHandle(strAddress, strTitle & IO.Path.GetExtension(strAddress))
                                ' A missing article id counts as a failed upload, and the failure
                                ' is reported on the main thread.
                                If rst.articleid Is Nothing Then
                                    G.Invoke.InvokeInMainThread(AddressOf uploadFailed)
                                Else
                                    ' The timer fires once after 500 ms, and its Infinite period
                                    ' keeps it from repeating by itself.
                                    getartstatusTimer = New Threading.Timer(AddressOf getartstatus, rst.articleid, 500, Threading.Timeout.Infinite)
                                End If
                            End Sub)
        t.Start()
        ' The wait begins on the main thread just after the worker starts.
        G.BeginGlobalWait()
    End Sub

    Private Sub getartstatus(ByVal artid As Object)
        ' This runs on a timer thread, so results reach the form only through InvokeInMainThread.
        Dim st As ClsAPIV2.ArtStatusStc = G.APIV2.User_GetArtStatus(artid)
        ' A missing reply counts as a failure, the same as a failed upload.
        If st.rst Is Nothing Then
            G.Invoke.InvokeInMainThread(AddressOf uploadFailed)
        ElseIf st.status = "ready" Then
            G.Invoke.InvokeInMainThread(AddressOf uploadReady)
        Else
            ' Asked again a second after each reply, so a slow reply does not stack up calls that
            ' would each finish the upload.
            getartstatusTimer.Change(1000, Threading.Timeout.Infinite)
        End If
    End Sub

    Private Sub btnOpenInUpload_Click(sender As Object, e As EventArgs) Handles btnOpenInUpload.Click
        uploadPanel.Visible = False
        ' Any reading is stopped before the cloud panel is shown.
        changeDocument()
        SwitchToCloudDocControl()
    End Sub

    Private Sub btnCloseInUpload_Click(sender As Object, e As EventArgs) Handles btnCloseInUpload.Click
        uploadPanel.Visible = False
    End Sub

    ''' <summary>
    ''' Listens as the floating bar does; notifications from worker threads are handed to the main
    ''' thread first.
    ''' </summary>
    Private Sub Notification(ByVal NotificationName As String, ByVal UserInfo As Object, ByVal SenderInfo As Object)
        ' Calls from other threads are posted to the UI thread with the same arguments and then
        ' return, so everything below runs on the UI thread.
        If InvokeRequired Then
            BeginInvoke(New ClsNotification.NotificationEventHandler(AddressOf Notification), NotificationName, UserInfo, SenderInfo)
            Exit Sub
        End If
        Select Case NotificationName
            Case "NC_HotKey"
                Select Case CType(SenderInfo, String)
                    Case "HK_Type_PlayAndStop"
                        ' Face 1 on the play button means reading, so the hotkey stops it.
                        ' Otherwise it starts reading only when play is enabled and no preparation
                        ' animation is running.
                        If btnPlay.Direction = 1 Then
                            btnStop_Click(Nothing, Nothing)
                        ElseIf btnPlay.Enabled And Not btnPlay.isAnimating Then
                            btnPlay_Click(Nothing, Nothing)
                        End If
                    Case "HK_Type_ToMp3"
                        btnMp3_Click(Nothing, Nothing)
                    Case "HK_Type_Floatingbar"
                        btnMiniboard_Click(Nothing, Nothing)
                    Case "HK_Type_SpeedUp"
                        ' Each press moves the rate one step within -10 to 10, and only while
                        ' Settings is enabled. At 10, SpeedUp leaves it at 10, and the rate
                        ' display refreshes either way.
                        If btnSettings.Enabled And G.Config.VoiceRate < 10 Then G.Config.VoiceRate += 1
                        RefreshVoiceRate()
                    Case "HK_Type_SpeedDown"
                        If btnSettings.Enabled And G.Config.VoiceRate > -10 Then G.Config.VoiceRate -= 1
                        RefreshVoiceRate()
                    Case "HK_Type_ChangeSpeaker"
                        ' Moves to the next local voice and applies it. At the last voice nothing
                        ' changes, because there is no wrap to the first.
                        If btnSettings.Enabled And CombLocal.SelectedIndex < CombLocal.Items.Count - 1 Then
                            CombLocal.SelectedIndex += 1
                            btnfreevoiceselect_Click(Nothing, Nothing)
                        End If
                    Case "HK_Type_Pause"
                        ' Pause acts only while reading and not preparing, by pressing play while
                        ' it shows its pause face.
                        If btnPlay.Direction = 1 And Not btnPlay.isAnimating Then btnPlay_Click(Nothing, Nothing)
                End Select
            Case "NC_APIV2RST"
                ' A quota error stops reading and shows the limit window.
                If CType(SenderInfo, String) = "ERROR_NOENOUGHQUOTA" Then
                    btnStop_Click(Nothing, Nothing)
                    showlimitreadform()
                End If
            Case "NC_LoginStatus"
                Select Case CType(SenderInfo, String)
                    Case "LS_LoginStart"
                        btnLogin.StartAnimate()
                    Case "LS_LoginSuccess"
                        btnLogin.StopAnimate()
                        btnLogin.Direction = 0
                    ' A failed login and a logout both show face 1, the same logged-out face set
                    ' at Load.
                    Case "LS_LoginFailed", "LS_LogoutSuccess"
                        btnLogin.StopAnimate()
                        btnLogin.Direction = 1
                End Select
        End Select
    End Sub
End Class
