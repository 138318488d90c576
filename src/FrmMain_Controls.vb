Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaximize.Click
        ' Maximised is detected by the bounds matching the working area, not by WindowState. Once
        ' the window is moved or resized, the next click maximises again and overwrites the saved
        ' size and location.
        If Me.Bounds = My.Computer.Screen.WorkingArea Then
            ' restore to original size
            Me.Size = _lastSize
            Me.Location = _lastLocation
            bIsMax = False
            ' Direction is kept in step with bIsMax: 0 after restore, 1 after maximise.
            btnMaximize.Direction = 0

        Else
            'Maximize 
            _lastSize = Me.Size
            _lastLocation = Me.Location

            Me.Bounds = My.Computer.Screen.WorkingArea
            bIsMax = True
            btnMaximize.Direction = 1
        End If


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim i As Integer
        Dim ext As String

        ' The text counts as changed only if it differs from old_filetext. Equal text closes
        ' without asking.
        If G.DocsCtrl.old_filetext <> G.DocsCtrl.rchtext.Text Then
            i = MsgBox("Do you want to save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")
            Select Case i
                Case MsgBoxResult.Cancel
                    ' Cancel leaves the window open and the application running.
                    Exit Sub
                Case MsgBoxResult.Yes
                    Try

                        ext = LCase$(System.IO.Path.GetExtension(G.DocsCtrl.m_Currentfile))
                        ' Only a named .txt or .rtf file other than InitText.txt is saved in
                        ' place. Everything else goes through Save As.
                        If (G.DocsCtrl.m_Currentfile <> "" And G.DocsCtrl.m_Currentfile <> G.Path.AppPath("\InitText.txt") And (ext = ".txt" Or ext = ".rtf")) Then
                            G.DocsCtrl.SaveFile(G.DocsCtrl.rchtext)
                        ElseIf (G.DocsCtrl.m_Currentfile = G.Path.AppPath("\InitText.txt")) Then
                            ' InitText.txt goes through Save As, so it is not overwritten in
                            ' place.
                            G.DocsCtrl.SaveAsFile(G.DocsCtrl.rchtext)
                        Else
                            G.DocsCtrl.SaveAsFile(G.DocsCtrl.rchtext)
                        End If


                        ' If saving throws, the exception is swallowed before this line, and the
                        ' window stays open.
                        Me.Close()
                        G.EndApplication()
                    Catch ex As Exception

                    End Try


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
        ' Resume Next lets one failed detach fall through to the rest, so the later handlers are
        ' still removed and the local file list is still saved.
        On Error Resume Next

        RemoveHandler G.Voice.VoiceStart, AddressOf documentStart

        RemoveHandler G.Voice.VoicePreparing, AddressOf documentPrepare

        RemoveHandler G.TextPre.pe_highlight, AddressOf documentH

        RemoveHandler G.Voice.VoiceHighLight, AddressOf documenthighlight


        RemoveHandler G.Voice.VoiceEnd, AddressOf documentvoiceend

        ' downloadText is attached to two sources, so each one needs its own removal.
        RemoveHandler G.CloudCtrl.DownLoadText, AddressOf downloadText

        RemoveHandler G.EBookCtrl.DownLoadText, AddressOf downloadText

        RemoveHandler G.DocsCtrl.UploadDocument, AddressOf uploadDocument

        RemoveHandler G.DocsCtrl.ChangeDocument, AddressOf changeDocument
        RemoveHandler G.CloudCtrl.ChangeDocument, AddressOf changeDocument
        RemoveHandler G.EBookCtrl.ChangeDocument, AddressOf changeDocument

        RemoveHandler G.Voice.VoicePausing, AddressOf voicepause

        RemoveHandler G.Voice.VoiceResuming, AddressOf voiceresume

        RemoveHandler G.EBookCtrl.Reading_State, AddressOf ebookreadstate

        RemoveHandler G.DocsCtrl.readready, AddressOf mydocready
        RemoveHandler G.CloudCtrl.Reading_State, AddressOf ebookreadstate

        RemoveHandler G.DocsCtrl.bSpellStr, AddressOf docspellsub


        G.DocsCtrl.savelocalfilebyxml()

        G.Notification.RemoveListener("NC_NetError", AddressOf Me.Notification)
        G.Notification.RemoveListener("NC_APIV2RST", AddressOf Me.Notification)
        G.Notification.RemoveListener("NC_HotKey", AddressOf Me.Notification)
        G.Notification.RemoveListener("NC_LoginStatus", AddressOf Me.Notification)
    End Sub

    Sub SetColor()
        G.DocsCtrl.rchtext.Font = G.Config.Font
        G.DocsCtrl.rchtext.ForeColor = G.Config.picForeColor
        G.DocsCtrl.rchtext.BackColor = G.Config.picBackColor


        ' Setting BackColor alone leaves runs that carry their own background colour, so the whole
        ' text is selected and recoloured.
        G.DocsCtrl.rchtext.SelectionStart = 0
        G.DocsCtrl.rchtext.SelectionLength = Len(G.DocsCtrl.rchtext.Text)
        G.DocsCtrl.rchtext.SelectionBackColor = G.Config.picBackColor
        ' SelectionStart stays 0, so the caret ends at the start of the text.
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
    End Sub
End Class
