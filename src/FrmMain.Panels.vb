' Handles the main form's menu, toolbar and background events, and swaps which document view fills
' plMain. NowPanel records the hosted view: 1 for DocsCtrl, 2 for EBookCtrl, 3 for CloudCtrl, and
' 4 before any has been added. Each Switch method removes the current control, docks and adds the
' new one, sets NowPanel and calls ebookreadstate. Timer1 fires once to start BackgroundWorker1,
' whose DoWork stores the update check in g_checkupdate for RunWorkerCompleted to read afterwards.
' The upload handlers dispose getartstatusTimer and end the global wait before reporting.
Imports RalveRel.g
Imports System
Imports System.Threading
Imports System.ComponentModel
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        DocsCtrl.btnnew_click(Nothing, Nothing)
        ' btnnew_click sets cancelflag when the new document is abandoned, and then the clipboard
        ' text must not overwrite anything.
        If DocsCtrl.cancelflag Then Exit Sub
        DocsCtrl.rchtext.Text = Clipboard.GetText()
        Application.DoEvents()

        ' The size goes up one point and back, so it ends unchanged while the font is rebuilt with
        ' the style from g.Utils.GetFontStyle. For example, a 10-point font becomes 11 and then
        ' returns to 10.
        DocsCtrl.rchtext.Font = New Font(DocsCtrl.rchtext.Font.Name, DocsCtrl.rchtext.Font.Size + 1, g.Utils.GetFontStyle)
        DocsCtrl.rchtext.Font = New Font(DocsCtrl.rchtext.Font.Name, DocsCtrl.rchtext.Font.Size - 1, g.Utils.GetFontStyle)

        Application.DoEvents()
        ' Panel 1 already hosts DocsCtrl, so only the other views need switching to show the
        ' pasted text.
        Select Case NowPanel
            Case 1

            Case 2, 3, 4
                SwitchToDocControl()
        End Select

    End Sub


    Private Sub btnIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIcon.Click

        ' A y offset of minus the menu height places the menu's bottom edge on the button's top. A
        ' menu 120 pixels high is shown at y = -120, just above the button.
        ContextMenuStrip1.Show(btnIcon, 0, -ContextMenuStrip1.Height)
    End Sub

    Private Sub btnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpgrade.Click


        FrmUpgrade.ShowDialog()

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        On Error Resume Next
        ' This runs on the worker thread, and the result is kept only in g_checkupdate for
        ' RunWorkerCompleted. If the call raises an error, On Error Resume Next leaves the field
        ' unchanged.
        g_checkupdate = WsServer.checkupdatebyphp("105", g_SoftVer)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        On Error Resume Next



        ' A missing success value means no answer was parsed, so no update window opens.
        If g_checkupdate.success Is Nothing Then
            Exit Sub

        End If


        ' Lowercasing lets "True", "TRUE" and "true" all count as success.
        If g_checkupdate.success.ToLower = "true" Then
            Frmcheckupdate.Show()

        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        ' Disabling the timer first makes it start the worker once. RunWorkerAsync throws if it is
        ' called while the worker is still busy.
        Timer1.Enabled = False
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub btnFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFeedback.Click
        Utils.ProcessOpenFileOrDir("http://t.vendor.example/feedback.php?clientkey=YOUR_CLIENT_KEY")
    End Sub

    Public Sub btnfreevoiceselect_Click(sender As System.Object, e As System.EventArgs) Handles btnfreevoiceselect.Click
        ' Reading stops before the voice changes, so speech does not continue in the old voice.
        Me.btnStop_Click(sender, e)
        Application.DoEvents()
        Me.PanelVoice.Visible = False
        g.GetVoiceIndex(False, CombLocal.Text)
        ' Config keeps the combo index so showlimitreadform can restore the same selection later.
        Config.LocalVoiceIndex = CombLocal.SelectedIndex
        ' The local and net flags are always set as opposites here, so only one voice source is
        ' active.
        Config.IsLocalVoice = True
        Config.IsNetVoice = False
        Me.ShowVoiceBtn()

    End Sub

    Private Sub ShowVoiceRate()
        ' A TrackBar throws if Value falls outside its Minimum to Maximum range, so VoiceRate must
        ' stay within those bounds.
        gtbarSpeed.Value = g.Config.VoiceRate
    End Sub

    Private Sub RefreshVoiceRate()
        gtbarSpeed.Value = g.Config.VoiceRate
    End Sub

    Private Sub showlimitreadform()
        ' ShowDialog throws on a form that is already visible. The lines after it run only once
        ' the modal dialog closes.
        If FrmReadLimited.Visible = False Then
            FrmReadLimited.ShowDialog()
            ShowVoiceBtn()
            CombLocal.SelectedIndex = g.Config.LocalVoiceIndex
        End If
    End Sub


    Private Sub uploadFailed()
        ' The status timer is disposed so polling stops before the failure toast shows for 3000
        ' ms. An upload that fails before polling comes here too, and the first one finds no timer.
        getartstatusTimer?.Dispose()
        g.EndGlobalWait(False)
        ClsToast.DisplayToast(Me, "Upload failed. Please try again.", 3000)

    End Sub

    Private Sub uploadReady()
        getartstatusTimer.Dispose()
        ' The cloud list is fetched before DocList1 is refreshed, so the refresh shows the new
        ' upload.
        CloudCtrl.getCloudList()
        CloudCtrl.DocList1_RefreshDocuments()
        g.EndGlobalWait(False)
        uploadPanel.Visible = True
        ' DoEvents lets uploadPanel paint right away.
        Application.DoEvents()
    End Sub

    Private Sub switchToListControl()

        ' The DocsCtrl view becomes panel 1, and for panel 1 nothing changes.
        Select Case NowPanel
            Case 1

            Case 2
                plMain.Controls.Remove(g.EBookCtrl)
                DocsCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(DocsCtrl)
                ebookreadstate(True)
                NowPanel = 1
            Case 3
                plMain.Controls.Remove(g.CloudCtrl)
                DocsCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(DocsCtrl)
                ebookreadstate(True)
                NowPanel = 1
            Case 4
                ' Nothing is shown yet, so the documents are docked and added as at start.
                SwitchToMyDocControl()
        End Select

    End Sub

    Private Sub SwitchToMyDocControl()
        Select Case NowPanel
            Case 1
                ' Only this method enables the prev and next buttons when leaving panels 1, 2 or
                ' 3.
                btnPrev.Enabled = True
                btnNext.Enabled = True
            Case 2
                plMain.Controls.Remove(g.EBookCtrl)
                DocsCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(DocsCtrl)
                ebookreadstate(True)
                NowPanel = 1
                btnPrev.Enabled = True
                btnNext.Enabled = True
            Case 3
                plMain.Controls.Remove(g.CloudCtrl)
                DocsCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(DocsCtrl)
                ebookreadstate(True)
                NowPanel = 1
                btnPrev.Enabled = True
                btnNext.Enabled = True
            Case 4
                DocsCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(DocsCtrl)
                ebookreadstate(True)
                NowPanel = 1
        End Select

    End Sub

    Private Sub SwitchToEBookDocControl()
        Select Case NowPanel
            Case 1

                plMain.Controls.Remove(g.DocsCtrl)
                EBookCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(EBookCtrl)
                ' The If and Else pass the same value as EBookCtrl.ReadingState.
                If EBookCtrl.ReadingState = False Then
                    ebookreadstate(False)
                Else
                    ebookreadstate(True)
                End If
                NowPanel = 2

            ' The e-book view is already hosted, so nothing is moved.
            Case 2

            Case 3
                plMain.Controls.Remove(g.CloudCtrl)
                EBookCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(EBookCtrl)
                NowPanel = 2
                If EBookCtrl.ReadingState = False Then
                    ebookreadstate(False)
                Else
                    ebookreadstate(True)
                End If
            Case 4

                EBookCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(EBookCtrl)
                NowPanel = 2
                If EBookCtrl.ReadingState = False Then
                    ebookreadstate(False)
                Else
                    ebookreadstate(True)
                End If
        End Select
    End Sub

    Private Sub SwitchToCloudDocControl()

        Select Case NowPanel
            Case 1

                plMain.Controls.Remove(g.DocsCtrl)
                CloudCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(CloudCtrl)
                ' The cloud view passes its own ReadingState to ebookreadstate, the same way the
                ' e-book view does.
                If CloudCtrl.ReadingState = False Then
                    ebookreadstate(False)
                Else
                    ebookreadstate(True)
                End If
                NowPanel = 3
            Case 2

                plMain.Controls.Remove(g.EBookCtrl)
                CloudCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(CloudCtrl)
                If CloudCtrl.ReadingState = False Then
                    ebookreadstate(False)
                Else
                    ebookreadstate(True)
                End If
                NowPanel = 3
            Case 3

            Case 4
                CloudCtrl.Dock = DockStyle.Fill
                plMain.Controls.Add(CloudCtrl)
                If CloudCtrl.ReadingState = False Then
                    ebookreadstate(False)
                Else
                    ebookreadstate(True)
                End If
                NowPanel = 3
        End Select
    End Sub

#Region " 菜单栏菜单 "


    Private Sub menuTimer_Tick()
        ' menuTimer is cleared before the hide is queued.
        menuTimer = Nothing
        ' The hide is passed to g.Invoke.InvokeInMainThread as a MethodInvoker instead of setting
        ' Visible here.
        g.Invoke.InvokeInMainThread(New MethodInvoker(AddressOf HideSelectPanel))
    End Sub

    Private Sub HideSelectPanel()
        Me.Panelselect.Visible = False
    End Sub

#End Region

    Private Shared Function SpeakNextStr() As String
        Dim str As String = TextPre.InitReading(document.getNextStringByNet(1))
        ' In VB a Nothing string equals "", so both an empty result and a missing result return
        ' Nothing.
        If str = "" Then
            Return Nothing
        Else
            Return str
        End If
    End Function

#Region "定时自动显示排队等待的文本"
#End Region

End Class
