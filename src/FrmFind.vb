Option Strict ON
Public Class FrmFind

    ''' <summary>
    ''' The cmdFind caption holds the search state between clicks: "&amp;Find" searches from
    ''' position 0, and any other caption resumes after the current selection. Find selects the
    ''' match and returns its index, or -1 when none is left.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click

        On Error Resume Next

        Dim lFound As Long
        Dim lStart As Long
        Dim SearchAttributes As Integer

        'set search attributes
        If (chkWholeWord.Checked) Then
            ' Each flag is added at most once, so the sum equals combining them with Or.
            SearchAttributes = SearchAttributes + RichTextBoxFinds.WholeWord
        End If

        If (chkMatchCase.Checked) Then
            SearchAttributes = SearchAttributes + RichTextBoxFinds.MatchCase
        End If

        'find the text or renew the search
        If (cmdFind.Text = "&Find") Then

            'find the text
            lFound = G.DocsCtrl.rchtext.Find(TxtFind.Text, 0, -1, CType(SearchAttributes, RichTextBoxFinds))

            'reset the search button
            If (lFound = -1) Then

                MsgBox("Text not found.", , "DallaRix")
                cmdFind.Text = "&Find"

            Else

                ' Mono's Find does not select the match, so it is selected here.
                G.DocsCtrl.rchtext.Select(CInt(lFound), TxtFind.Text.Length)
                'set focus back to the rich text window and change the search button to find next
                G.DocsCtrl.rchtext.Focus()
                ' From here the next click continues from the end of this match.
                cmdFind.Text = "&Find Next"

            End If

        Else

            'set the lstart variable
            lStart = G.DocsCtrl.rchtext.SelectionStart + G.DocsCtrl.rchtext.SelectionLength

            'find the text
            lFound = G.DocsCtrl.rchtext.Find(TxtFind.Text, CInt(lStart), -1, CType(SearchAttributes, RichTextBoxFinds))

            'reset the search button
            If (lFound = -1) Then

                MsgBox("The specified region has been searched.", , "DallaRix")
                ' Resetting the caption makes the next click start again from the top of the
                ' document.
                cmdFind.Text = "&Find"

            Else

                G.DocsCtrl.rchtext.Select(CInt(lFound), TxtFind.Text.Length)
                'set the focus back to the rich text window
                G.DocsCtrl.rchtext.Focus()

            End If

        End If

        'exit the item
        Exit Sub

        'informs the user of an error
        MsgBox(Err.Description, , "DallaRix")

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close() 'Unloads form
    End Sub

    ''' <summary>
    ''' Text is replaced only when the selection already equals the find text, ignoring case through
    ''' UCase unless Match Case is on. Otherwise the click just finds the next match.
    ''' </summary>
    Private Sub cmdReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReplace.Click
        On Error Resume Next

        'change selected text to the TxtReplace.Text and continue on 
        If (chkMatchCase.Checked And Not (G.DocsCtrl.rchtext.SelectedText = TxtFind.Text)) Or _
        (Not chkMatchCase.Checked And Not (UCase(G.DocsCtrl.rchtext.SelectedText) = UCase(TxtFind.Text))) Then

            cmdFind_Click(sender, e)

        Else

            G.DocsCtrl.rchtext.SelectedText = TxtReplace.Text

            cmdFind_Click(sender, e)

        End If

    End Sub

    Private Sub cmdReplaceAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReplaceAll.Click

        On Error Resume Next

        Dim SearchAttributes As Integer
        Dim nCount As Integer

        'check to see if user entered text in the find box
        If (TxtFind.Text = "") Then Exit Sub

        'set the search parameters
        If (chkWholeWord.Checked) Then SearchAttributes = SearchAttributes + RichTextBoxFinds.WholeWord
        If (chkMatchCase.Checked) Then SearchAttributes = SearchAttributes + RichTextBoxFinds.MatchCase

        'loop through the RTF text and replace the text until all instances of it were found
        With G.DocsCtrl

            'zero out counter
            nCount = 0

            'set starting position
            Dim nPosition As Long = 0

            ' Each pass resumes after the inserted text, taken from the match start before
            ' replacing. For example, a match at 10 replaced with "abc" resumes at 13, so a
            ' replacement containing the find text is not matched again.
            Do
                'if search is not found exit the loop
                Dim nFound As Integer = .rchtext.Find(TxtFind.Text, CInt(nPosition), -1, CType(SearchAttributes, RichTextBoxFinds))
                If nFound = -1 Then

                    ' Nothing is shown when no replacement was made.
                    If (nCount > 0) Then MsgBox("The specified region has been searched." & vbCrLf &
                                                CStr(nCount) & " replacements have been made.", , "DallaRix")

                    'change text back to "Find"
                    cmdFind.Text = "&Find"

                    'exit sub
                    Exit Do

                End If

                .rchtext.Select(nFound, TxtFind.Text.Length)
                'set start position to the end of the replaced text
                nPosition = .rchtext.SelectionStart + Len(TxtReplace.Text)

                'count
                nCount += 1

                'change text
                G.DocsCtrl.rchtext.SelectedText = TxtReplace.Text

            Loop

        End With

        'exit the item
        Exit Sub

        'informs the user of an error
        MsgBox(Err.Description, , "DallaRix")

    End Sub

    Private Sub FrmFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        closebtn.SetImage(G.Path.AppPath("res\settings\close_on.png"), G.Path.AppPath("res\settings\close_up.png"), G.Path.AppPath("res\settings\close_down.png"), Nothing, Nothing, Nothing)
        Me.BackgroundImage = G.Cache.AcquireImage(G.Path.AppPath("res\main\find_bg.png"))
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles Label6.Click

    End Sub

    ''' <summary>
    ''' Label6 covers the top 482x52 strip of the borderless form, so a left press there drags the
    ''' window.
    ''' </summary>
    Private Sub Label6_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            WinAPI.DragForm(Me)
        End If
    End Sub

    Private Sub closebtn_Click(sender As System.Object, e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub
End Class
