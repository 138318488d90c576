' A document editor panel pairs a rich text box (rchtext) with a document list (MyDocL), whose
' entries (extension, title, address) are kept in Localfiles.xml under the config folder.
' Switching, opening, creating and uploading all run the same unsaved-changes check: old_filetext
' holds the text as last loaded or saved, and a mismatch with the editor brings up a Yes/No/Cancel
' prompt. On Yes, an existing .txt or .rtf file other than InitText.txt goes to SaveFile, and
' anything else goes to SaveAsFile. loadfile reads the path in g_filename and openfile reads a
' dialog choice, and both pick an extractor by extension. Callers read the outcome afterwards from
' the shared cancelflag and openerror fields. On load, the list is restored from XML or, failing
' that, seeded with one welcome entry for InitText.txt, and then readready is raised.
Imports System.Windows.Forms
Imports Xiph
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web

Public Class DocsControl

    ''' <summary>
    ''' Toolbar collapsed state, flipped by shoubtn_Click; it starts False, so the call in Load
    ''' collapses the toolbar.
    ''' </summary>
    Dim minflag As Boolean = False
    Public ErrPDFflag As Boolean = False
    ''' <summary>
    ''' Set True by rchtext_TextChanged, except for an empty new document; reset to False after
    ''' every successful load, save or new.
    ''' </summary>
    Public bIsTextChanged As Boolean = False
    ''' <summary>
    ''' Path the editor text was last loaded from or saved to, and empty for a new document; the
    ''' save routing depends on whether it is empty, InitText.txt, or a .txt/.rtf file.
    ''' </summary>
    Public m_Currentfile As String = ""
    ''' <summary>
    ''' Path requested for opening; loadfile reads it, and it can run ahead of m_Currentfile until a
    ''' load succeeds, while MyDocL_OpenDocument puts the old value back on cancel.
    ''' </summary>
    Public g_filename As String = ""

#Region "用于打开、另存为、保存等操作中存储打开文件完整路径及断点"
    ''' <summary>
    ''' Set True when a load starts and False only after it succeeds, so it stays True after a
    ''' failed or cancelled load.
    ''' </summary>
    Public g_openflag As Boolean = False
    Public OFD As OpenFileDialog = New OpenFileDialog
    ''' <summary>
    ''' Baseline for the unsaved-changes check; it is Nothing until the first load or save, and VB
    ''' string comparison treats Nothing as an empty string wherever it is compared directly.
    ''' </summary>
    Public old_filetext As String
    ''' <summary>
    ''' Records m_Currentfile whenever the user answers Yes or No to a save prompt.
    ''' </summary>
    Public g_strLastDoc As String

#End Region
    ''' <summary>
    ''' Result flag for the last open attempt: True on cancel, missing file, unreadable format or a
    ''' PDF without text, and False on success.
    ''' </summary>
    Public openerror As Boolean = False
    Public SFD As SaveFileDialog = New SaveFileDialog()
    ''' <summary>
    ''' Set by NewFile; TextChanged treats empty text in a new document as unchanged, and
    ''' MyDocL_OpenDocument skips its same-address shortcut while it is set.
    ''' </summary>
    Public IsNewFile As Boolean = False

    ''' <summary>
    ''' When this is 1, the next TextChanged calls Undo once and resets it to 0.
    ''' </summary>
    Private UNDO As Integer 'Controls Undo in the rch TextChange event
    ''' <summary>
    ''' MyDocL_OpenDocument checks this before openerror, so a cancelled switch restores g_filename
    ''' instead of removing the entry.
    ''' </summary>
    Public cancelflag As Boolean = False     'Used to determine whether the current action has been canceled in the save file dialog.

#Region "文本获取用的变量声明"
    Public g_txtstring As String    '供其它窗体获取当前文档文本用
#End Region

    ''' <summary>
    ''' Holds the previous g_filename while MyDocL_OpenDocument tries a new one, so a cancel can
    ''' restore it.
    ''' </summary>
    Public oldfileaddress As String

#Region "提供给外部程序取值的属性函数"
    Public FString As String
    Public PageNum As Long
    Public BasNum As Long
    Public SelectWordStr, SelectWordStr1, m_strFeedBack As String
    Public m_nReadMode As Integer
#End Region

    ''' <summary>
    ''' Raised once at the end of Load, after the document list is built.
    ''' </summary>
    Public Event readready()
    ''' <summary>
    ''' Carries the address and title of the current list entry, not m_Currentfile.
    ''' </summary>
    Public Event UploadDocument(ByVal strAddress As String, ByVal strTitle As String)
    ''' <summary>
    ''' Raised before a different document is loaded, so listeners see it even when the user then
    ''' cancels.
    ''' </summary>
    Public Event ChangeDocument()
    Public Event bSpellStr(ByVal str As String)

    ''' <summary>
    ''' Set up the toolbar images and the document list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MyDocControl_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles Me.Load
        ' The DesignMode guard keeps the designer from reading resource files or the config
        ' folder.
        If Not DesignMode Then
            ' Each button receives a hover image (_on) and a normal image (_up, used for the last
            ' two states as well) from res\doc, and a hand cursor; the delete button draws from
            ' res\cloud instead.
            Btnnew.SetImage(G.Path.AppPath("\res\doc\new_on.png"), G.Path.AppPath("\res\doc\new_up.png"), G.Path.AppPath("\res\doc\new_up.png"), Nothing, Nothing, Nothing)
            Btnnew.Cursor = Cursors.Hand

            BtnOpen.SetImage(G.Path.AppPath("\res\doc\open_on.png"), G.Path.AppPath("\res\doc\open_up.png"), G.Path.AppPath("\res\doc\open_up.png"), Nothing, Nothing, Nothing)
            BtnOpen.Cursor = Cursors.Hand

            BtnSave.SetImage(G.Path.AppPath("\res\doc\save_on.png"), G.Path.AppPath("\res\doc\save_up.png"), G.Path.AppPath("\res\doc\save_up.png"), Nothing, Nothing, Nothing)
            BtnSave.Cursor = Cursors.Hand

            Btncopy.SetImage(G.Path.AppPath("\res\doc\copy_on.png"), G.Path.AppPath("\res\doc\copy_up.png"), G.Path.AppPath("\res\doc\copy_up.png"), Nothing, Nothing, Nothing)
            Btncopy.Cursor = Cursors.Hand

            Btncut.SetImage(G.Path.AppPath("\res\doc\cut_on.png"), G.Path.AppPath("\res\doc\cut_up.png"), G.Path.AppPath("\res\doc\cut_up.png"), Nothing, Nothing, Nothing)
            Btncut.Cursor = Cursors.Hand

            Btnpaste.SetImage(G.Path.AppPath("\res\doc\paste_on.png"), G.Path.AppPath("\res\doc\paste_up.png"), G.Path.AppPath("\res\doc\paste_up.png"), Nothing, Nothing, Nothing)
            Btnpaste.Cursor = Cursors.Hand

            Btnundo.SetImage(G.Path.AppPath("\res\doc\undo_on.png"), G.Path.AppPath("\res\doc\undo_up.png"), G.Path.AppPath("\res\doc\undo_up.png"), Nothing, Nothing, Nothing)
            Btnundo.Cursor = Cursors.Hand

            Btnsearch.SetImage(G.Path.AppPath("\res\doc\search_on.png"), G.Path.AppPath("\res\doc\search_up.png"), G.Path.AppPath("\res\doc\search_up.png"), Nothing, Nothing, Nothing)
            Btnsearch.Cursor = Cursors.Hand

            BtnPE.SetImage(G.Path.AppPath("\res\doc\pe_on.png"), G.Path.AppPath("\res\doc\pe_up.png"), G.Path.AppPath("\res\doc\pe_up.png"), Nothing, Nothing, Nothing)

            BtnPE.Cursor = Cursors.Hand

            BtnXML.SetImage(G.Path.AppPath("\res\doc\cc_on.png"), G.Path.AppPath("\res\doc\cc_up.png"), G.Path.AppPath("\res\doc\cc_up.png"), Nothing, Nothing, Nothing)

            BtnXML.Cursor = Cursors.Hand

            Btnkey.SetImage(G.Path.AppPath("\res\doc\te_on.png"), G.Path.AppPath("\res\doc\te_up.png"), G.Path.AppPath("\res\doc\te_up.png"), Nothing, Nothing, Nothing)

            Btnkey.Cursor = Cursors.Hand

            Btnspellcheck.SetImage(G.Path.AppPath("\res\doc\sc_on.png"), G.Path.AppPath("\res\doc\sc_up.png"), G.Path.AppPath("\res\doc\sc_up.png"), Nothing, Nothing, Nothing)

            Btnspellcheck.Cursor = Cursors.Hand

            Btnwordp.SetImage(G.Path.AppPath("\res\doc\sh_on.png"), G.Path.AppPath("\res\doc\sh_up.png"), G.Path.AppPath("\res\doc\sh_up.png"), Nothing, Nothing, Nothing)

            Btnwordp.Cursor = Cursors.Hand

            shoubtn.SetImage(G.Path.AppPath("\res\doc\left_on.png"), G.Path.AppPath("\res\doc\left_up.png"), G.Path.AppPath("\res\doc\left_up.png"), Nothing, Nothing, Nothing)

            shoubtn.Cursor = Cursors.Hand

            deletebtn.SetImage(G.Path.AppPath("\res\cloud\delete_on.png"), G.Path.AppPath("\res\cloud\delete_down.png"), G.Path.AppPath("\res\cloud\delete_down.png"), Nothing, Nothing, Nothing)
            deletebtn.Cursor = Cursors.Hand

            UploadBtn.SetImage(G.Path.AppPath("\res\doc\cloud_on.png"), G.Path.AppPath("\res\doc\cloud_up.png"), G.Path.AppPath("\res\doc\cloud_up.png"), Nothing, Nothing, Nothing)
            UploadBtn.Cursor = Cursors.Hand

            ' The toolbar is given its full width first, and shoubtn_Click then flips minflag from
            ' False to True, so it starts collapsed.
            Panelnormaltool.Width = 471
            shoubtn_Click(sender, e)
            ' If Localfiles.xml is missing or unreadable, the swallowed exception leaves
            ' objDocInfo as Nothing, and the welcome branch below runs.
            loadlocalfilebyxml()

            Button3.Image = G.Cache.AcquireImage(G.Path.AppPath("res\main\previous.jpg"))
            Button4.Image = G.Cache.AcquireImage(G.Path.AppPath("res\main\next.jpg"))

            If MyDocL.objDocInfo Is Nothing Then
                ' A one-element array holds the welcome entry; InitDocList(-1) is used instead of
                ' the saved LastDocIndex, which may not fit a list of one.
                ReDim MyDocL.objDocInfo(0)
                MyDocL.objDocInfo(0).extension = "txt"
                MyDocL.objDocInfo(0).title = "Welcome to DallaRix"
                MyDocL.objDocInfo(0).address = G.Path.AppPath("\InitText.txt")
                MyDocL.SetIsAsc(False)
                MyDocL.SetIsRemove(True)
                MyDocL.InitDocList(-1)
                g_filename = G.Path.AppPath("\InitText.txt")
            Else
                MyDocL.SetIsAsc(False)
                MyDocL.SetIsRemove(True)
                MyDocL.InitDocList(G.Config.LastDocIndex)
                ' The entry chosen by InitDocList supplies the path that the next loadfile call
                ' will read.
                g_filename = MyDocL.objDocInfo(MyDocL.nDocIndex).address
            End If
            ' The editor starts out counted as unchanged.
            bIsTextChanged = False
            RaiseEvent readready()
        End If
    End Sub

    ''' <summary>
    ''' Collapse or expand the editing toolbar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub shoubtn_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles shoubtn.Click
        ' Collapsed, the panel is cut to Btncopy.Left, so only the buttons left of Copy remain;
        ' expanded, it reaches BtnXML's right edge plus 6 pixels.
        If minflag = False Then
            minflag = True
            shoubtn.SetImage(G.Path.AppPath("\res\doc\left_on.png"), G.Path.AppPath("\res\doc\left_up.png"), G.Path.AppPath("\res\doc\left_up.png"), Nothing, Nothing, Nothing)
            Panelnormaltool.Width = Btncopy.Left
            ' Left is recomputed so the right edge stays against Panelspecialtools; for example,
            ' Panelspecialtools.Left 600 and width 200 give Left 400.
            Panelnormaltool.Left = Panelspecialtools.Left - Panelnormaltool.Width
        Else
            minflag = False
            shoubtn.SetImage(G.Path.AppPath("\res\doc\right_on.png"), G.Path.AppPath("\res\doc\right_up.png"), G.Path.AppPath("\res\doc\right_up.png"), Nothing, Nothing, Nothing)
            Panelnormaltool.Width = BtnXML.Left + BtnXML.Width + 6
            Panelnormaltool.Left = Panelspecialtools.Left - Panelnormaltool.Width
        End If
    End Sub

    ''' <summary>
    ''' Remove a document
    ''' </summary>
    ''' <remarks>Remove a document</remarks>
    Private Sub MyDocL_RemoveDocument() Handles MyDocL.RemoveDocument
        ' A remove request from the list goes through the same protection, confirmation and disk
        ' deletion as the delete button.
        deletebtn_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Open selected document
    ''' </summary>
    ''' <param name="address"></param>
    ''' <param name="nTabIndex"></param>
    ''' <remarks>Open selected document</remarks>
    Private Sub MyDocL_OpenDocument(ByVal address As String, ByVal nTabIndex As Integer) Handles MyDocL.OpenDocument
        ' Selecting the already-loaded address only completes the tab switch without reloading, so
        ' edits are kept; for a new document the address is reloaded from disk instead.
        If g_filename = address Then
            If IsNewFile Then
            Else
                MyDocL.CompleteOpenDoc(True, nTabIndex)
                G.Config.LastDocIndex = MyDocL.nDocIndex

                Application.DoEvents()
                rchtext.Focus()
                Exit Sub
            End If
        End If
        ' The old path is saved first, because loadfile reads g_filename and a cancel must put it
        ' back.
        oldfileaddress = g_filename
        g_filename = address

        RaiseEvent ChangeDocument()
        Application.DoEvents()
        Debug.Print(1)
        ' The DoEvents calls around the load let the ChangeDocument listeners and the wait form
        ' repaint before and after the blocking extraction.
        loadfile(rchtext)
        Application.DoEvents()
        ' A cancel, including a Yes whose save did not happen (which also sets openerror), leaves
        ' the list selection unfinished and restores the old path.
        If cancelflag Then
            g_filename = oldfileaddress
        ElseIf openerror Then
            ' openerror is also set by extraction failures and text-less PDFs, so those entries
            ' are removed by this same branch after the message.
            MsgBox("The document cannot be found.", vbOKOnly, "DallaRix")
            MyDocL.CompleteOpenDoc(True, nTabIndex)
            Application.DoEvents()
            MyDocL.RemoveDocByKey()
        Else
            MyDocL.CompleteOpenDoc(True, nTabIndex)
        End If
        ' The last index is stored in every branch, so the next start reopens whichever entry the
        ' list now points to.
        G.Config.LastDocIndex = MyDocL.nDocIndex

        rchtext.Focus()
    End Sub

    ''' <summary>
    ''' ‘新’按钮事件处理函数
    ''' </summary>
    Public Sub Btnnew_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles Btnnew.Click
        ' NewFile does its own save prompt; the list is not changed here.
        NewFile(rchtext)
    End Sub


    ''' <summary>
    ''' ‘复制’按钮事件处理函数
    ''' </summary>
    Private Sub Btncopy_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles Btncopy.Click, ConToolCopy.Click
        Try
            ' Errors from clipboard access are swallowed, and focus goes back to the editor; each
            ' of these handlers serves both a toolbar button and a context menu item.
            rchtext.Copy() : rchtext.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ‘剪切’按钮事件处理函数
    ''' </summary>
    Private Sub Btncut_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles Btncut.Click, ConToolCut.Click
        Try
            rchtext.Cut() : rchtext.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ‘粘贴’按钮事件处理函数
    ''' </summary>
    Private Sub Btnpaste_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles Btnpaste.Click, ContoolPaste.Click
        Try
            rchtext.Paste()

            rchtext.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ‘撤销’按钮事件处理函数
    ''' </summary>
    Private Sub Btnundo_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles Btnundo.Click, ContoolUndo.Click
        Try
            rchtext.Undo() : rchtext.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ‘删除’按钮事件处理函数
    ''' </summary>
    Private Sub deletebtn_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles deletebtn.Click
        ' The welcome text file is protected from deletion.
        If MyDocL.objDocInfo(MyDocL.nDocIndex).address = G.Path.AppPath("\InitText.txt") Then
            MsgBox("This document can't be deleted. ", vbOKOnly, "DallaRix")
        Else
            If (MsgBox("Do you want to delete the document?", vbYesNo, "DallaRix") = vbYes) Then
                ' Only files inside the config Documents folder are deleted from disk, found by an
                ' exact, case-sensitive string compare of the folder; other files are only dropped
                ' from the list.
                If IO.Path.GetDirectoryName(MyDocL.objDocInfo(MyDocL.nDocIndex).address) = G.Path.ConfigPath("\Documents") Then
                    File.Delete(MyDocL.objDocInfo(MyDocL.nDocIndex).address)
                End If

                ' deleteflag lets the next loadfile skip its save prompt for the text of the
                ' removed document; loadfile clears it again.
                deleteflag = True
                MyDocL.RemoveDocByKey()
            End If
        End If

        ' The list is written back to XML on every path, including the refusal and the No answer.
        Call savelocalfilebyxml()
    End Sub

    ''' <summary>
    ''' ‘打开’按钮事件处理函数
    ''' </summary>
    Public Sub BtnOpen_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles BtnOpen.Click
        Dim docType As String = ""
        ' openfile reports through openerror; on success m_Currentfile holds the chosen path.
        openfile(rchtext)
        If openerror = True Then
        Else
            Dim openedPath As String
            Dim extension As String

            openedPath = m_Currentfile
            ' .docx is listed as "doc", and an extension outside this set leaves docType empty.
            extension = LCase(IO.Path.GetExtension(openedPath))
            If extension = ".pdf" Then
                docType = "pdf"
            ElseIf extension = ".doc" Then
                docType = "doc"
            ElseIf extension = ".rtf" Then
                docType = "rtf"
            ElseIf extension = ".txt" Then
                docType = "txt"
            ElseIf extension = ".docx" Then
                docType = "doc"
            End If

            If openerror = False Then
                MyDocL.AddDoc(docType, IO.Path.GetFileNameWithoutExtension(openedPath), openedPath)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reentrancy guard for loadfile, needed because DoEvents can dispatch another list click
    ''' mid-load; every exit path resets it.
    ''' </summary>
    Dim IsLoadFile As Boolean = False
    Public Sub loadfile(ByVal rch As RichTextBox)
        If IsLoadFile Then Return
        IsLoadFile = True

        Try
            cancelflag = False
            ' The prompt appears only once a baseline exists, the text differs from it, and no
            ' delete is in progress.
            If old_filetext Is Nothing = False Then
                If old_filetext = rch.Text = False And deleteflag = False Then
                    Select Case MsgBox("Do you want to save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")
                        Case MsgBoxResult.Cancel
                            ' Cancel sets both cancelflag and openerror, and MyDocL_OpenDocument
                            ' checks cancelflag first.
                            cancelflag = True
                            IsNewFile = False
                            openerror = True
                            bIsTextChanged = False
                            IsLoadFile = False
                            deleteflag = False
                            Return
                        Case MsgBoxResult.Yes
                            Dim extension As String
                            Try
                                ' Save routing: an existing .txt/.rtf that is not InitText.txt is
                                ' overwritten in place, and everything else, including an empty
                                ' path, goes through Save As.
                                extension = LCase(IO.Path.GetExtension(m_Currentfile))
                                If m_Currentfile <> "" And m_Currentfile <> G.Path.AppPath("\InitText.txt") And _
                                (extension = ".txt" Or extension = ".rtf") Then
                                    SaveFile(rch)
                                ElseIf m_Currentfile = G.Path.AppPath("\InitText.txt") Then
                                    SaveAsFile(rch)
                                Else
                                    SaveAsFile(rch)
                                End If
                            Catch ex As Exception

                            End Try
                            ' Not saved (Save As cancelled, or the write failed): kept as on Cancel.
                            If old_filetext <> rch.Text Then
                                cancelflag = True
                                openerror = True
                                IsLoadFile = False
                                Return
                            End If

                            ' Reached only when the save matched the baseline to the editor text.
                            IsNewFile = False
                            g_strLastDoc = m_Currentfile
                        Case MsgBoxResult.No
                            IsNewFile = False
                            g_strLastDoc = m_Currentfile
                    End Select
                End If
            End If

            ' deleteflag is cleared here, because its only job was to suppress the prompt above.
            g_openflag = True
            deleteflag = False
            Try
                ' A missing file returns with openerror True, which the list handler reports as
                ' "cannot be found".
                If File.Exists(g_filename) = False Then
                    openerror = True
                    IsLoadFile = False
                    deleteflag = False
                    Return
                End If

                If LCase(IO.Path.GetExtension(g_filename)) = ".pdf" Then
                    ' The wait form is shown and DoEvents lets it paint before the blocking
                    ' extraction.
                    FrmWait.Show(Me)

                    Application.DoEvents()


                    Dim getfiletext As String
                    getfiletext = FileExtraer.PDFExtraer(g_filename)

                    ' A blank result without the extractor's error flag means the PDF has no text
                    ' layer. When the flag is set and the text is blank, neither branch runs: the
                    ' editor keeps its previous text, and the load still completes for this path.
                    If Trim(getfiletext) = "" And FileExtraer.ErrPDFflag = False Then
                        MsgBox("Sorry, we could not find any text. This PDF file may be a scanned document or is a protected document. ", vbOKOnly, "DallaRix")
                        FrmWait.Close()
                        openerror = True
                        IsLoadFile = False

                        Exit Sub
                    End If

                    If Trim(getfiletext) <> "" Then
                        rch.Text = getfiletext
                        g_txtstring = getfiletext
                    End If

                    FrmWait.Close()
                ElseIf UCase(Strings.Right(g_filename, 3)) = "TXT" Then

                    ' Takes the folder part up to the last separator. A path without one
                    ' makes Mid throw, and the catch below reports "Invalid file format."
                    Dim strDir As String = Mid(g_filename, 1, InStrRev(g_filename, IO.Path.DirectorySeparatorChar) - 1)

                    ' The case-insensitive folder test decides the reader: files in the config
                    ' documents folder are read as UTF-8, and others go through
                    ' RichTextBox.LoadFile as plain text.
                    If UCase(strDir) = UCase(G.Path.ConfigPath("documents")) Then
                        g_txtstring = File.ReadAllText(g_filename, System.Text.Encoding.UTF8)
                        rch.Text = g_txtstring
                    Else
                        rch.LoadFile(g_filename, RichTextBoxStreamType.PlainText)
                        g_txtstring = rch.Text
                    End If
                ElseIf UCase(Strings.Right(g_filename, 3)) = "RTF" Then
                    ' RTF is read as a UTF-8 string and handed to the Rtf property, and
                    ' g_txtstring is then replaced with the plain text.
                    g_txtstring = File.ReadAllText(g_filename, System.Text.Encoding.UTF8)
                    rch.Rtf = g_txtstring
                    g_txtstring = rch.Text
                Else
                    ' Any extension not matched above, such as .doc or .docx, goes to the Office
                    ' extractor.
                    FrmWait.Show(Me)

                    Application.DoEvents()

                    g_txtstring = FileExtraer.OfficeExtraer(g_filename)
                    rch.Text = g_txtstring
                    FrmWait.Close()
                End If
                ' Bumping the size up and back down leaves the size unchanged and reapplies the
                ' configured font style to the whole loaded text.
                rch.Font = New Font(rch.Font.Name, rch.Font.Size + 1, G.Utils.GetFontStyle())
                rch.Font = New Font(rch.Font.Name, rch.Font.Size - 1, G.Utils.GetFontStyle())
                Application.DoEvents()
                ' The baseline is set after the font pass, so later prompts compare against the
                ' text as displayed.
                old_filetext = rch.Text
                bIsTextChanged = False
            Catch ex As Exception
                ' Any read or extraction exception ends up here; FrmWait.Close is called even when
                ' the wait form was never shown.
                MsgBox("Invalid file format.", vbOKOnly, "DallaRix")
                openerror = True
                FrmWait.Close()
                IsLoadFile = False
                Exit Sub
            End Try

            g_openflag = False
            ' Only a successful load makes the requested path current.
            m_Currentfile = g_filename
            openerror = False
            bIsTextChanged = False
            deleteflag = False

        Catch ex As Exception
            ' The outer catch only releases the guard; openerror keeps whatever value it had.
            IsLoadFile = False
        End Try

        IsLoadFile = False
        deleteflag = False
    End Sub

    ''' <summary>
    ''' Like loadfile, but the path comes from the open dialog; it has no Nothing check on the
    ''' baseline and no deleteflag exemption.
    ''' </summary>
    Public Sub openfile(ByVal rch As RichTextBox)
        Try
            cancelflag = False
            If (old_filetext <> rch.Text) Then
                Select Case MsgBox("Do you want to save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")
                    Case MsgBoxResult.Cancel
                        cancelflag = True
                        IsNewFile = False
                        openerror = True
                        bIsTextChanged = False
                        Exit Sub
                    Case MsgBoxResult.Yes
                        Dim extension As String
                        Try
                            extension = LCase(IO.Path.GetExtension(m_Currentfile))
                            If m_Currentfile <> "" And m_Currentfile <> G.Path.AppPath("\InitText.txt") And _
                            (extension = ".txt" Or extension = ".rtf") Then
                                SaveFile(rch)
                            ElseIf m_Currentfile = G.Path.AppPath("\InitText.txt") Then
                                SaveAsFile(rch)
                            Else
                                SaveAsFile(rch)
                            End If
                        Catch ex As Exception

                        End Try
                        ' Not saved: nothing is opened over the edits, as on Cancel.
                        If old_filetext <> rch.Text Then
                            cancelflag = True
                            openerror = True
                            Exit Sub
                        End If

                        g_strLastDoc = m_Currentfile
                        IsNewFile = False
                    Case MsgBoxResult.No
                        g_strLastDoc = m_Currentfile
                End Select
            End If
            OFD.Filter = "All supported files|*.rtf;*.txt;*.pdf;*.doc;*.docx|RTF Files (*.rtf)|*.rtf|text files|*.txt|PDF Files(*.pdf)|*.pdf|Word(*.doc,*.docx)|*.doc;*.docx"
            
            ' Clearing FileName first makes an empty name afterwards mean the dialog was
            ' cancelled.
            OFD.FileName = ""
            g_openflag = True

            Dim dlg As DialogResult = OFD.ShowDialog

            Try
                ' A dialog cancel sets openerror but leaves cancelflag False; BtnOpen_Click only
                ' checks openerror.
                If OFD.FileName = "" Then
                    openerror = True
                    Exit Sub
                End If

                If dlg = DialogResult.OK Then
                    Dim filename As String = OFD.FileName

                    If LCase(IO.Path.GetExtension(filename)) = ".pdf" Then
                        FrmWait.Show(Me)
                        Application.DoEvents()

                        Dim getfiletext As String

                        getfiletext = FileExtraer.PDFExtraer(filename)


                        If Trim(getfiletext) = "" And FileExtraer.ErrPDFflag = False Then
                            MsgBox("Sorry, we could not find any text. This PDF file may be a scanned document or is a protected document. ", vbOKOnly, "DallaRix")
                            FrmWait.Close()
                            openerror = True
                            Exit Sub
                        End If

                        If Trim(getfiletext) <> "" Then
                            rch.Text = getfiletext
                            g_txtstring = getfiletext
                            old_filetext = getfiletext
                        End If
                        FrmWait.Close()
                    ElseIf UCase(Strings.Right(OFD.FileName, 3)) = "TXT" Then
                        ' The same folder rule as in loadfile: UTF-8 for the config documents
                        ' folder, and RichTextBox plain text loading elsewhere.
                        Dim strDir As String = Mid(OFD.FileName, 1, InStrRev(OFD.FileName, IO.Path.DirectorySeparatorChar) - 1)
                        If UCase(strDir) = UCase(G.Path.ConfigPath("documents")) Then
                            g_txtstring = File.ReadAllText(OFD.FileName, System.Text.Encoding.UTF8)
                            rch.Text = g_txtstring
                        Else
                            rch.LoadFile(OFD.FileName, RichTextBoxStreamType.PlainText)
                            g_txtstring = rch.Text
                        End If
                        old_filetext = rch.Text
                    ElseIf UCase(Strings.Right(OFD.FileName, 3)) = "RTF" Then
                        ' Unlike loadfile, RTF here is loaded directly as rich text by the
                        ' control.
                        rch.LoadFile(OFD.FileName, RichTextBoxStreamType.RichText)
                        g_txtstring = rch.Text
                        old_filetext = rch.Text
                    Else
                        FrmWait.Show(Me)
                        Application.DoEvents()

                        g_txtstring = FileExtraer.OfficeExtraer(filename)
                        rch.Text = g_txtstring
                        FrmWait.Close()
                    End If

                End If
                rch.Font = New Font(rch.Font.Name, rch.Font.Size + 1, G.Utils.GetFontStyle())
                rch.Font = New Font(rch.Font.Name, rch.Font.Size - 1, G.Utils.GetFontStyle())
                Application.DoEvents()
                bIsTextChanged = False
                ' The baseline and g_filename are synced to the new file, so the list handler's
                ' same-address check recognises it later.
                old_filetext = rch.Text
                g_filename = OFD.FileName
            Catch ex As Exception
                MsgBox("Invalid file format.", vbOKOnly, "DallaRix")
                openerror = True
                FrmWait.Close()
                Exit Sub
            End Try

            g_openflag = False
            m_Currentfile = OFD.FileName
            openerror = False
            bIsTextChanged = False

        Catch ex As Exception
            openerror = True
        End Try
    End Sub

    ''' <summary>
    ''' Callers learn whether the save happened only by whether old_filetext now equals the editor
    ''' text.
    ''' </summary>
    Public Sub SaveAsFile(ByVal rch As RichTextBox)
        IsNewFile = False

        SFD.Filter = "RTF Files (*.rtf)|*.rtf|Text files (*.txt)|*.txt"

        ' The dialog result is ignored; clearing FileName first makes an empty name mean the
        ' dialog was cancelled.
        SFD.FileName = ""
        SFD.ShowDialog()

        If SFD.FileName = "" Then Exit Sub

        ' The old paths are kept so a failed write can restore them.
        Dim oldfile As String = m_Currentfile, oldname As String = g_filename
        m_Currentfile = SFD.FileName
        g_filename = m_Currentfile
        Try
            ' Only a name ending in "RTF" (any case) is written as rich text; every other name is
            ' written as plain text and listed as "txt".
            If UCase(Strings.Right(m_Currentfile, 3)) = "RTF" Then
                rch.SaveFile(m_Currentfile, RichTextBoxStreamType.RichText)
                MyDocL.AddDoc("rtf", IO.Path.GetFileNameWithoutExtension(m_Currentfile), m_Currentfile)
            Else
                rch.SaveFile(m_Currentfile, RichTextBoxStreamType.PlainText)
                MyDocL.AddDoc("txt", IO.Path.GetFileNameWithoutExtension(m_Currentfile), m_Currentfile)
            End If

            old_filetext = rch.Text
            bIsTextChanged = False

        Catch ex As Exception
            ' The document stays the one that was last written.
            m_Currentfile = oldfile
            ' The write error is shown to the user, and old_filetext is left unmatched, so callers
            ' treat the save as not done.
            g_filename = oldname
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DallaRix")
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites m_Currentfile in the format its extension implies; an empty path is a no-op that
    ''' leaves the baseline unmatched.
    ''' </summary>
    Public Sub SaveFile(ByVal rch As RichTextBox)
        IsNewFile = False
        If m_Currentfile = "" Then Exit Sub

        Try
            If UCase(Strings.Right(m_Currentfile, 3)) = "RTF" Then
                rch.SaveFile(m_Currentfile, RichTextBoxStreamType.RichText)
            Else
                rch.SaveFile(m_Currentfile, RichTextBoxStreamType.PlainText)
            End If

            old_filetext = rch.Text
            bIsTextChanged = False
        Catch ex As Exception
            ' On failure the baseline is not updated, so the caller's check sees unsaved text.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DallaRix")
        End Try

    End Sub

    ''' <summary>
    ''' IsNewFile is set before the editor is cleared, so the TextChanged fired by clearing keeps
    ''' bIsTextChanged False.
    ''' </summary>
    Public Sub NewFile(ByVal rch As RichTextBox)
        IsNewFile = True
        cancelflag = False
        Try
            If old_filetext <> rch.Text Then
                Select Case MsgBox("Do you want to save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")
                    Case MsgBoxResult.Cancel
                        IsNewFile = False
                        cancelflag = True
                        openerror = True
                        Exit Sub
                    Case MsgBoxResult.Yes
                        Dim extension As String
                        Try
                            extension = LCase(IO.Path.GetExtension(m_Currentfile))
                            If m_Currentfile <> "" And m_Currentfile <> G.Path.AppPath("\InitText.txt") And _
                            (extension = ".txt" Or extension = ".rtf") Then
                                SaveFile(rch)
                            ElseIf m_Currentfile = G.Path.AppPath("\InitText.txt") Then
                                SaveAsFile(rch)
                            Else
                                SaveAsFile(rch)
                            End If
                        Catch ex As Exception

                        End Try
                        ' Not saved: the editor keeps the edits, as on Cancel.
                        If old_filetext <> rch.Text Then
                            ' If the save did not happen, the new document is abandoned and the
                            ' edits stay in the editor.
                            IsNewFile = False
                            cancelflag = True
                            openerror = True
                            Exit Sub
                        End If

                        m_Currentfile = ""
                        rch.Text = ""
                        old_filetext = ""
                        bIsTextChanged = False
                        IsNewFile = True
                    Case MsgBoxResult.No
                        rch.Text = ""
                        m_Currentfile = ""
                        old_filetext = ""
                        bIsTextChanged = False
                        IsNewFile = True
                End Select
            Else
                ' With no changes there is no prompt, and IsNewFile stays True from the start of
                ' this method.
                m_Currentfile = ""
                rch.Text = ""
                old_filetext = ""
                rch.Focus()
                bIsTextChanged = False
            End If
            openerror = False
        Catch ex As Exception
            openerror = True
        End Try
    End Sub

    ''' <summary>
    ''' Extracts text without touching the editor, returning it through g_txtstring; when a PDF
    ''' yields blank text, g_txtstring keeps and returns its previous value.
    ''' </summary>
    Public Function getfiletxt(ByVal filename As String)
        Dim getfiletext As String

        If LCase(IO.Path.GetExtension(filename)) = ".pdf" Then
            Application.DoEvents()

            getfiletext = FileExtraer.PDFExtraer(filename)

            If Trim(getfiletext) = "" And FileExtraer.ErrPDFflag = False Then

            Else
                If Trim(getfiletext) <> "" Then g_txtstring = getfiletext
            End If
        ElseIf UCase(Strings.Right(filename, 3)) = "TXT" Then
            ' .txt is read with File.ReadAllText's default encoding detection, and any other
            ' non-PDF extension, .rtf included, goes to the Office extractor.
            g_txtstring = File.ReadAllText(filename)
        Else
            Application.DoEvents()

            g_txtstring = FileExtraer.OfficeExtraer(filename)
        End If

        Return g_txtstring
    End Function

    ''' <summary>
    ''' 保存本地文件的列表到xml文件中
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub savelocalfilebyxml()
        ' Nothing is written when the list was never created, so an existing XML file is kept as
        ' is.
        Try
            If MyDocL.objDocInfo Is Nothing Then Return
            Dim xmlfile As String
            xmlfile = G.Path.ConfigPath("\Localfiles.xml")
            Dim xmldoc As New Xml.XmlDocument
            Dim xmlnode As Xml.XmlElement
            Dim mycontent As Xml.XmlText
            ' Layout: a <categories> root holding one filesN element per entry, whose three
            ' children are the title text, an empty element named after the extension, and the
            ' address text; for example, entry 0 {txt, Notes, C:\a.txt} becomes <files0>Notes<txt
            ' />C:\a.txt</files0>.
            xmlnode = xmldoc.CreateElement("", "categories", "")
            mycontent = xmldoc.CreateTextNode("")
            xmlnode.AppendChild(mycontent)
            xmldoc.AppendChild(xmlnode)
            Dim i As Integer
            For i = 0 To MyDocL.objDocInfo.Length - 1
                Dim xmlindex As Xml.XmlElement
                Dim extension, title, address As Xml.XmlNode
                xmlindex = xmldoc.CreateElement("", "files" & i, "")
                title = xmldoc.CreateTextNode(MyDocL.objDocInfo(i).title)
                ' An extension that is not a valid XML name makes CreateNode throw, and the catch
                ' then drops the whole save.
                extension = xmldoc.CreateNode(Xml.XmlNodeType.Element, MyDocL.objDocInfo(i).extension, "")
                address = xmldoc.CreateTextNode(MyDocL.objDocInfo(i).address)
                xmlindex.AppendChild(title)
                xmlindex.AppendChild(extension)
                xmlindex.AppendChild(address)
                xmldoc.ChildNodes.Item(0).AppendChild(xmlindex)
            Next
            xmldoc.Save(xmlfile)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds objDocInfo from Localfiles.xml; child positions 0, 1 and 2 must match the order
    ''' written by savelocalfilebyxml.
    ''' </summary>
    Public Sub loadlocalfilebyxml()
        Try
            Dim index As Integer
            Dim xmlfile As String
            Dim xmlnode As Xml.XmlElement
            xmlfile = G.Path.ConfigPath("\Localfiles.xml")
            Dim xmldoc As Xml.XmlDocument = New Xml.XmlDocument
            ' With no resolver, any external DTDs or entities referenced by the file are not
            ' fetched.
            xmldoc.XmlResolver = Nothing
            xmldoc.Load(xmlfile)
            xmlnode = xmldoc.ChildNodes.Item(0)
            If xmlnode Is Nothing Then Exit Sub
            For index = 0 To xmlnode.ChildNodes.Count - 1
                ' ReDim Preserve grows the array one slot per entry, so it ends with exactly one
                ' element per filesN node; an empty root leaves the existing array untouched.
                ReDim Preserve MyDocL.objDocInfo(index)
                MyDocL.objDocInfo(index).title = xmlnode.ChildNodes.Item(index).ChildNodes.Item(0).InnerText
                MyDocL.objDocInfo(index).extension = xmlnode.ChildNodes.Item(index).ChildNodes.Item(1).Name
                MyDocL.objDocInfo(index).address = xmlnode.ChildNodes.Item(index).ChildNodes.Item(2).InnerText
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Opens the save menu just below the button; ToolStripMenuItem5 saves and
        ' ToolStripMenuItem6 saves as.
        ContextMenuStrip8.Show(BtnSave, 0, BtnSave.Height)

    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            ' The same routing as the save prompts: in-place save only for an existing .txt/.rtf
            ' that is not InitText.txt.
            Dim extension As String = LCase(IO.Path.GetExtension(m_Currentfile))
            If m_Currentfile <> "" And m_Currentfile <> G.Path.AppPath("\InitText.txt") And _
            (extension = ".txt" Or extension = ".rtf") Then
                SaveFile(rchtext)
            ElseIf m_Currentfile = G.Path.AppPath("\InitText.txt") Then
                SaveAsFile(rchtext)
            Else
                SaveAsFile(rchtext)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        SaveAsFile(rchtext)
    End Sub

#Region "余白を設定する"
    Private Sub setRightMargin()
        ' The margin is kept 47 pixels inside the box width and applied only when positive; for
        ' example, width 500 gives margin 453.
        If rchtext.Width - 12 - 35 > 0 Then rchtext.RightMargin = rchtext.Width - 12 - 35
    End Sub

    Private Sub MyDocControl_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        setRightMargin()
    End Sub
#End Region

    ''' <summary>
    ''' Set by deletebtn_Click just before the entry is removed; loadfile reads it to skip its save
    ''' prompt and clears it on every exit.
    ''' </summary>
    Dim deleteflag As Boolean = False

    ''' <summary>
    ''' Upload document to DallaRix My Cloud
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Raises the document upload event</remarks>
    Private Sub UploadBtn_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles UploadBtn.Click
        ' An upload sends the stored file, so unsaved edits must be saved first; No ends without
        ' uploading.
        cancelflag = False
        If old_filetext Is Nothing = False Then
            If old_filetext = rchtext.Text = False Then
                Select Case MsgBox("You have to save the file first. Do you want to save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")
                    Case MsgBoxResult.Cancel
                        cancelflag = True
                        IsNewFile = False
                        openerror = True
                        bIsTextChanged = False
                        Exit Sub
                    Case MsgBoxResult.Yes
                        Dim extension As String
                        Try
                            extension = LCase(IO.Path.GetExtension(m_Currentfile))
                            If m_Currentfile <> "" And m_Currentfile <> G.Path.AppPath("\InitText.txt") And _
                            (extension = ".txt" Or extension = ".rtf") Then
                                SaveFile(rchtext)
                            ElseIf m_Currentfile = G.Path.AppPath("\InitText.txt") Then
                                SaveAsFile(rchtext)
                            Else
                                SaveAsFile(rchtext)
                            End If
                        Catch ex As Exception

                        End Try
                        ' Not saved: the file on disk lacks the edits, so nothing is uploaded.
                        If old_filetext <> rchtext.Text Then Exit Sub
                        IsNewFile = False
                        g_strLastDoc = m_Currentfile
                    Case MsgBoxResult.No
                        IsNewFile = False
                        g_strLastDoc = m_Currentfile
                        Exit Sub
                End Select
            End If
        End If

        ' The upload uses the selected list entry's address and title.
        If MsgBox("Do you want to upload it to DallaRix My Cloud?", MsgBoxStyle.YesNo, "DallaRix") = MsgBoxResult.Yes Then
            RaiseEvent UploadDocument(MyDocL.objDocInfo(MyDocL.nDocIndex).address, MyDocL.objDocInfo(MyDocL.nDocIndex).title)
        End If
    End Sub

    Private Sub ContextMenuStrip6_ItemClicked(ByVal sender As System.Object, _
                                              ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip6.ItemClicked
        ' Any item click re-syncs the three check marks from the stored configuration.
        If G.Config.ChkLetter = True Then
            ToolStripMenuItem2.Checked = True
        Else
            ToolStripMenuItem2.Checked = False
        End If
        If G.Config.ChkWord = True Then
            ToolStripMenuItem3.Checked = True
        Else
            ToolStripMenuItem3.Checked = False
        End If
        If G.Config.ChkSentence = True Then
            ToolStripMenuItem4.Checked = True
        Else
            ToolStripMenuItem4.Checked = False
        End If
    End Sub

    Private Sub BtnPE_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles BtnPE.Click
        ' The dialogs in these handlers are modal; the editor waits until they close.
        frmpeup.ShowDialog()
    End Sub

    Private Sub BtnXML_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles BtnXML.Click
        frmccup.ShowDialog()
    End Sub

    Private Sub Btnsearch_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles Btnsearch.Click
        FrmFind.ShowDialog()
    End Sub

    Private Sub rchtext_TextChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles rchtext.TextChanged
        Try
            ' Clearing a new document does not count as a change, while any other edit does.
            If IsNewFile And rchtext.Text = "" Then
                bIsTextChanged = False
            Else
                bIsTextChanged = True
            End If
            ' A pending undo request is consumed by the first text change after it is set.
            Select Case UNDO
                Case 1
                    rchtext.Undo()
                    UNDO = 0
            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the three check states into the configuration, as the reverse of the sync in
    ''' ContextMenuStrip6_ItemClicked.
    ''' </summary>
    Private Sub SelectChk()
        If ToolStripMenuItem2.Checked = True Then
            G.Config.ChkLetter = True
        Else
            G.Config.ChkLetter = False
        End If
        If ToolStripMenuItem3.Checked = True Then
            G.Config.ChkWord = True
        Else
            G.Config.ChkWord = False
        End If
        If ToolStripMenuItem4.Checked = True Then
            G.Config.ChkSentence = True
        Else
            G.Config.ChkSentence = False
        End If
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Try
            ' SelectAll failures are swallowed, like the other editing commands.
            rchtext.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Each toggle flips its own check mark and then writes all three states to the
        ' configuration.
        ToolStripMenuItem2.Checked = Not ToolStripMenuItem2.Checked
        SelectChk()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ToolStripMenuItem3.Checked = Not ToolStripMenuItem3.Checked
        SelectChk()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ToolStripMenuItem4.Checked = Not ToolStripMenuItem4.Checked
        SelectChk()
    End Sub

    
End Class
