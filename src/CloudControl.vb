''' <summary>
''' A document panel that fetches the user's cloud list, shows the selected document's text and
''' offers edit, delete, view and share actions on it. getDocList reads the list through
''' getCloudList on a worker thread, fills DocList1.objDocInfo and marshals all display work back
''' through G.Invoke.InvokeInMainThread. Opening an entry downloads its text and records its address
''' in g_address, and every action button compares g_address with the selected entry's address
''' before it acts. ReadingState is kept in step with the empty, logged-out, timeout and open paths,
''' and Reading_State is raised only while G.CloudCtrl is among G.frm_Main.plMain's controls.
''' </summary>
Public Class CloudControl
    ''' <summary>
    ''' Address of the document whose text is in the panel and in the temp file. It is empty when
    ''' nothing is open, and it is set only after a download has completed.
    ''' </summary>
    Private g_address As String
    Public Event DownLoadText(ByVal strAddress As String, ByVal strTitle As String, ByVal strExtension As String)
    Public Event ChangeDocument()
    Public Event Reading_State(state As Boolean)
    ''' <summary>
    ''' True only while a downloaded document is shown. Every path that clears the panel sets it
    ''' back to False.
    ''' </summary>
    Public ReadingState As Boolean = False
    ''' <summary>
    ''' Last list read by getCloudList. It is given empty arrays when the user is logged out or the
    ''' read fails, so that getDocList's length sum comes to zero.
    ''' </summary>
    Private mixartlist As ClsAPIV2.MixedArtListStc
    Private Sub CloudDocControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        If (Me.DesignMode) Then
            Exit Sub
        End If
        loadBtnSkin()
        ' The panel is first shown after a login may have read the list, and StartWaiting clears
        ' it, so the list is read again.
        InitCloudControl(True)
    End Sub
    ''' <summary>
    ''' With bIsNeedLoad False the list is only read into objDocInfo. With True, getDocList also
    ''' rebuilds DocList1 with InitDocList(-1), since ntype is 0 here, and it switches between the
    ''' panel and the hint view.
    ''' </summary>
    Public Sub InitCloudControl(Optional ByVal bIsNeedLoad As Boolean = False)
        Me.DocList1.SetIsRefresh(True)
        Me.DocList1.SetIsAsc(True)
        Me.DocList1.SetIsRemove(True)
        Me.DocList1.StartWaiting()
        getDocList(0, bIsNeedLoad)
        ' Lets pending paint messages run while the worker thread reads the list.
        Application.DoEvents()
    End Sub
    Private Sub loadBtnSkin()
        btnDownload.SetImage(G.Path.AppPath("res\cloud\edit_on.png"), G.Path.AppPath("res\cloud\edit_up.png"), G.Path.AppPath("res\cloud\edit_down.png"))
        btnDownload.Cursor = Cursors.Hand
        btnRemove.SetImage(G.Path.AppPath("res\cloud\delete_on.png"), G.Path.AppPath("res\cloud\delete_down.png"), G.Path.AppPath("res\cloud\delete_down.png"))
        btnRemove.Cursor = Cursors.Hand
        btnShare.SetImage(G.Path.AppPath("res\cloud\share_on.png"), G.Path.AppPath("res\cloud\share_down.png"), G.Path.AppPath("res\cloud\share_down.png"))
        btnShare.Cursor = Cursors.Hand
        btnDuee.SetImage(G.Path.AppPath("res\cloud\view_on.png"), G.Path.AppPath("res\cloud\view_down.png"), G.Path.AppPath("res\cloud\view_down.png"))
        btnDuee.Cursor = Cursors.Hand
        panelBox.BackgroundImage = G.Cache.AcquireImage(G.Path.AppPath("res\cloud\hintbox.png"))
        PanelNoText.Visible = True
        PanelNoText.BackgroundImage = G.Cache.AcquireImage(G.Path.AppPath("res\cloud\cloud_bg.png"))

    End Sub
    ''' <summary>
    ''' Runs on the worker thread from getDocList, so any change to DocList1's display goes through
    ''' InvokeInMainThread.
    ''' </summary>
    Public Sub getCloudList()

        If Not (G.IsLogin) Then
            ' Logged out: the not-logged-in view, and no documents for getDocList to count.
            mixartlist = New ClsAPIV2.MixedArtListStc With {.list = {}, .sample = {}}
            G.Invoke.InvokeInMainThread(Sub() Me.DocList1.NotLogIn())
            Exit Sub
        End If

        ' A Nothing rst in the reply is treated as a failed or timed-out request.
        mixartlist = G.APIV2.User_GetMixedArtList()
        If (mixartlist.rst Is Nothing) Then
            mixartlist = New ClsAPIV2.MixedArtListStc With {.list = {}, .sample = {}}
            G.Invoke.InvokeInMainThread(Sub() Me.DocList1.LoadTimeOut())
            Exit Sub
        End If

        ' A server reply with both arrays empty keeps those arrays in mixartlist, so getDocList
        ' again sees a length of zero.
        If (mixartlist.sample.Length = 0 And mixartlist.list.Length = 0) Then
            ReadingState = False
            G.Invoke.InvokeInMainThread(Sub() Me.DocList1.EmptyFile())
            Exit Sub
        End If

        Dim nLen As Integer = mixartlist.sample.Length + mixartlist.list.Length
        If nLen > 0 Then
            ' User documents come first, then the samples follow them. For example, 3 list entries
            ' and 2 samples give indexes 0 to 4, and sample(0) lands at index 3.
            ReDim Me.DocList1.objDocInfo(0 To nLen - 1)
            Dim i As Integer = 0
            For i = 0 To mixartlist.list.Length - 1
                ' Names arrive as Base64 of UTF-8 bytes. A malformed value throws here, on the
                ' worker thread.
                Me.DocList1.objDocInfo(i).title = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(mixartlist.list(i).artname))
                Me.DocList1.objDocInfo(i).extension = mixartlist.list(i).doctype
                Me.DocList1.objDocInfo(i).address = mixartlist.list(i).addr
                Me.DocList1.objDocInfo(i).id = mixartlist.list(i).artid
            Next

            For i = 0 To mixartlist.sample.Length - 1
                Me.DocList1.objDocInfo(i + mixartlist.list.Length).title = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(mixartlist.sample(i).artname))
                Me.DocList1.objDocInfo(i + mixartlist.list.Length).extension = mixartlist.sample(i).doctype
                Me.DocList1.objDocInfo(i + mixartlist.list.Length).address = mixartlist.sample(i).addr
                Me.DocList1.objDocInfo(i + mixartlist.list.Length).id = mixartlist.sample(i).artid
            Next
        Else
            'empty file
        End If
    End Sub
    ''' <summary>
    ''' The read and all of the branching below happen off the UI thread. With isNeedData False
    ''' nothing but getCloudList runs.
    ''' </summary>
    Public Sub getDocList(Optional ByVal ntype As Integer = -1, Optional ByVal isNeedData As Boolean = False)

        Dim t1 As New System.Threading.Thread(Sub()
                                                  getCloudList()
                                                  If (isNeedData = True) Then

                                                      Dim nLen As Integer = mixartlist.sample.Length + mixartlist.list.Length
                                                      If nLen > 0 Then
                                                          ' An ntype of 0, as sent by InitCloudControl, always
                                                          ' rebuilds the list. The default of -1, used by
                                                          ' refresh, tries to keep the current page.
                                                          If (ntype = 0) Then
                                                              G.Invoke.InvokeInMainThread(Sub() Me.DocList1.InitDocList(-1))
                                                          ElseIf (Me.DocList1.nDocIndex > nLen - 1) Then
                                                              G.Invoke.InvokeInMainThread(Sub() Me.DocList1.InitDocList(-1))
                                                          ElseIf Not (Me.DocList1.objDocInfo(Me.DocList1.nDocIndex).address = g_address) Then
                                                              G.Invoke.InvokeInMainThread(Sub() Me.DocList1.InitDocList(-1))
                                                          Else
                                                              ' This branch is reached only when the selection
                                                              ' still points at g_address's document, so the open
                                                              ' text stays valid.
                                                              G.Invoke.InvokeInMainThread(Sub() Me.DocList1.LoadDocListAtCurrentPage())
                                                          End If
                                                          G.Invoke.InvokeInMainThread(Sub()
                                                                                          Me.panel.Visible = True
                                                                                          Me.PanelNoText.Visible = False
                                                                                      End Sub)
                                                      Else
                                                          ' No entries, or a failed or logged-out read, hides
                                                          ' the text panel and shows the hint background.
                                                          G.Invoke.InvokeInMainThread(Sub()
                                                                                          Me.panel.Visible = False
                                                                                          Me.PanelNoText.Visible = True
                                                                                      End Sub)
                                                      End If
                                                  End If
                                              End Sub)
        t1.Start()
    End Sub
    Private Sub enableButtons(ByVal enable As Boolean)
        btnRemove.Enabled = enable
        btnDownload.Enabled = enable
        btnShare.Enabled = enable
        btnDuee.Enabled = enable
    End Sub

    ''' <summary>
    ''' All three empty-state handlers clear g_address, so a later open cannot short-circuit to the
    ''' old document.
    ''' </summary>
    Private Sub DocList1_EmptyDocument() Handles DocList1.EmptyDocument
        ReadingState = False
        panel.Visible = False
        g_address = ""
        enableButtons(False)
        If (G.frm_Main.plMain.Controls.Contains(G.CloudCtrl)) Then
            RaiseEvent Reading_State(ReadingState)
        End If
    End Sub
    ''' <summary>
    ''' Goes through the same confirmation and the same address check as the Delete button.
    ''' </summary>
    Private Sub DocList1_RemoveDocument() Handles DocList1.RemoveDocument
        btnRemove_Click(Nothing, Nothing)
    End Sub
    Private Sub DocList1_UserNotLogIn() Handles DocList1.UserNotLogIn
        panelBox.Visible = True
        PanelNoText.Visible = True
        ' The logged-out view swaps the hint background for the instruction image that loadBtnSkin
        ' did not set.
        PanelNoText.BackgroundImage = G.Cache.AcquireImage(G.Path.AppPath("res\cloud\instruction.png"))
        ReadingState = False
        panel.Visible = False
        g_address = ""
        enableButtons(False)
        If (G.frm_Main.plMain.Controls.Contains(G.CloudCtrl)) Then
            RaiseEvent Reading_State(ReadingState)
        End If
    End Sub
    Private Sub DocList1_RequestTimeOut() Handles DocList1.RequestTimeOut
        ReadingState = False
        panel.Visible = False
        ' Cleared as in the other empty views, so the next successful read opens the document
        ' again and sets ReadingState.
        g_address = ""
        enableButtons(False)
        If (G.frm_Main.plMain.Controls.Contains(G.CloudCtrl)) Then
            RaiseEvent Reading_State(ReadingState)
        End If
    End Sub
    ''' <summary>
    ''' Used both as DocList1's refresh handler and from outside. The default of True rebuilds or
    ''' keeps the page through getDocList.
    ''' </summary>
    Public Sub DocList1_RefreshDocuments(Optional bNeedLoad As Boolean = True) Handles DocList1.RefreshDocuments
        DocList1.StartWaiting()
        getDocList(-1, bNeedLoad)
    End Sub
    Private Sub DocList1_OpenDocument(ByVal address As String, ByVal nTabIndex As Integer) Handles DocList1.OpenDocument
        ' Reopening the document already shown skips the download and reports success at once.
        If (g_address = address) Then
            DocList1.CompleteOpenDoc(True, nTabIndex)
        Else

            Try
                ' The old document stops counting as read before the new one arrives.
                ' ChangeDocument lets listeners react to the switch first.
                ReadingState = False
                If (G.frm_Main.plMain.Controls.Contains(G.CloudCtrl)) Then
                    RaiseEvent Reading_State(ReadingState)
                    RaiseEvent ChangeDocument()
                    Application.DoEvents()
                End If
                Dim Webclient As New ClsWebClient
                ' The download goes to a file of its own and replaces the temp file only once it
                ' has arrived, so the temp file always holds g_address's document. The Edit button
                ' later hands this path on, which is why the actions check g_address against the
                ' selection.
                Webclient.DownloadFileAsync(New Uri(address), G.Path.TempPath("clouddown.txt"))
                AddHandler Webclient.DownloadFileCompleted, Sub(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
                                                                ' On a cancel or error, g_address, ReadingState and
                                                                ' the panel keep the previous document.
                                                                If (e.Cancelled Or e.Error IsNot Nothing) Then
                                                                    MsgBox("Download failed. Please try again.", MsgBoxStyle.OkOnly, "DallaRix")
                                                                    Application.DoEvents()
                                                                    G.EndGlobalWait(False)
                                                                    Exit Sub
                                                                End If

                                                                ' Copied with overwrite, so earlier content is
                                                                ' replaced only after a successful download.
                                                                IO.File.Copy(G.Path.TempPath("clouddown.txt"), G.Path.TempPath("cloudtemp.txt"), True)
                                                                Me.panel.Text = System.IO.File.ReadAllText(G.Path.TempPath("cloudtemp.txt"), System.Text.Encoding.UTF8)
                                                                ' Sizing up by one and then back down leaves the
                                                                ' original size, with the style taken from
                                                                ' G.Utils.GetFontStyle().
                                                                Me.panel.Font = New Font(Me.panel.Font.Name, Me.panel.Font.Size + 1, G.Utils.GetFontStyle())
                                                                Me.panel.Font = New Font(Me.panel.Font.Name, Me.panel.Font.Size - 1, G.Utils.GetFontStyle())
                                                                PanelNoText.Visible = False
                                                                Me.panel.Visible = True
                                                                Application.DoEvents()
                                                                DocList1.CompleteOpenDoc(True, nTabIndex)
                                                                ' Set only after CompleteOpenDoc, which is the point
                                                                ' where the action buttons start accepting this
                                                                ' entry.
                                                                g_address = address
                                                                ReadingState = True
                                                                enableButtons(True)

                                                                If (G.frm_Main.plMain.Controls.Contains(G.CloudCtrl)) Then
                                                                    RaiseEvent Reading_State(ReadingState)
                                                                End If
                                                                G.EndGlobalWait(False)

                                                            End Sub
                ' The wait is begun only when the control is hosted, but the completion handler
                ' always calls EndGlobalWait.
                If (G.frm_Main.plMain.Controls.Contains(G.CloudCtrl)) Then
                    G.BeginGlobalWait()
                End If
            Catch ex As Exception
                DocList1.CompleteOpenDoc(False, nTabIndex)
                G.EndGlobalWait(False)
                MsgBox("The server is currently busy, please try again.", MsgBoxStyle.OkOnly, "DallaRix")
            End Try
        End If
    End Sub
    Private Sub setRightMargin()
        ' Reserves 47 pixels on the right. A width of 400 gives a margin of 353, while widths of
        ' 47 or less leave the margin unchanged.
        If (panel.Width - 12 - 35 > 0) Then
            panel.RightMargin = panel.Width - 12 - 35
        End If
    End Sub
    Private Sub CloudDocControl_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        setRightMargin()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Try
            ' Each action needs a non-empty list. Any exception inside the actions is swallowed.
            If (DocList1.objDocInfo.Length > 0) Then
                If (MsgBox("A local copy will be created in My Documents Tab in order to edit this file.", MsgBoxStyle.OkCancel, "DallaRix") = MsgBoxResult.Ok) Then
                    ' The temp file is handed on only when the selected entry is the one that was
                    ' downloaded.
                    If (g_address = DocList1.objDocInfo(DocList1.nDocIndex).address) Then
                        RaiseEvent DownLoadText(G.Path.TempPath("cloudtemp.txt"), DocList1.objDocInfo(DocList1.nDocIndex).title, DocList1.objDocInfo(DocList1.nDocIndex).extension)
                    Else
                        MsgBox("The document cannot be found.", MsgBoxStyle.OkOnly)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Try
            If (DocList1.objDocInfo.Length > 0) Then
                If (MsgBox("Do you want to delete the document?", MsgBoxStyle.YesNo, "DallaRix") = MsgBoxResult.Yes) Then
                    If (g_address = DocList1.objDocInfo(DocList1.nDocIndex).address) Then
                        Dim strBookId As String = DocList1.objDocInfo(DocList1.nDocIndex).id
                        ' The first two ids make no server call, and the third uses the sample
                        ' deletion call. In every case the entry is then removed from the list.
                        Select Case (strBookId)
                            Case "e0000001-0000-0000-0000-000000000000"
                                Exit Select
                            Case "e0000002-0000-0000-0000-000000000000"
                                Exit Select
                            Case "e0000003-0000-0000-0000-000000000000"
                                G.APIV2.User_DeleteSampleArt(DocList1.objDocInfo(DocList1.nDocIndex).id)
                                Exit Select
                            Case Else
                                G.APIV2.User_DeleteArt(DocList1.objDocInfo(DocList1.nDocIndex).id)
                        End Select
                        ' Only an entry that was deleted leaves the list, so none comes back on a
                        ' refresh.
                        DocList1.RemoveDocByKey()
                    Else
                        MsgBox("The document cannot be found.", MsgBoxStyle.OkOnly)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the reader page for the selected entry, and does so silently only when it is the
    ''' loaded document.
    ''' </summary>
    Private Sub btnDuee_Click(sender As Object, e As EventArgs) Handles btnDuee.Click
        Try
            If (DocList1.objDocInfo.Length > 0) Then
                If (g_address = DocList1.objDocInfo(DocList1.nDocIndex).address) Then
                    G.Utils.ProcessOpenFileOrDir("http://www.reader-books.example/index.php?bookid=" & DocList1.objDocInfo(DocList1.nDocIndex).id & "&bookname=DallaRixs&page=1&addr=" & DocList1.objDocInfo(DocList1.nDocIndex).address)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Like btnDuee, it builds a share page address from the entry's id and address, and does
    ''' nothing if another entry is selected.
    ''' </summary>
    Private Sub btnShare_Click(sender As Object, e As EventArgs) Handles btnShare.Click
        Try
            If (DocList1.objDocInfo.Length > 0) Then
                If (g_address = DocList1.objDocInfo(DocList1.nDocIndex).address) Then
                    G.Utils.ProcessOpenFileOrDir("http://www.reader-books.example/nr_share.php?bookid=" & DocList1.objDocInfo(DocList1.nDocIndex).id & "&addr=" & DocList1.objDocInfo(DocList1.nDocIndex).address)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
