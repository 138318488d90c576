Imports System.IO.Compression

''' <summary>
''' The My Documents panel: list, new, open (txt, pdf, docx), save, remove, switch, edit, find.
''' </summary>
Public Class DocumentTests
    ''' <summary>
    ''' Under HOME the files outlive a run, which the write-once check in MakeFiles relies on.
    ''' </summary>
    Private Shared ReadOnly Dir As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "rrdocs")

    ''' <summary>
    ''' The command is wrapped in double quotes for bash -c, so it must not hold a double quote
    ''' itself; MakeFiles ignores the exit code.
    ''' </summary>
    Private Shared Function Shell(cmd As String) As Integer
        Dim p = Process.Start(New ProcessStartInfo("bash", "-c """ & cmd & """") With {.UseShellExecute = False})
        p.WaitForExit()
        Return p.ExitCode
    End Function

    ''' <summary>
    ''' Builds the sample files on first call and returns their folder; two.pdf alone stands for the
    ''' whole set, so when it exists note.txt, locked.pdf and memo.docx are taken to exist too.
    ''' </summary>
    Private Shared Function MakeFiles() As String
        Directory.CreateDirectory(Dir)
        ' Written once: the program may still hold a file it has read (Mono shares a file
        ' Windows-style within the process).
        If Not File.Exists(IO.Path.Combine(Dir, "two.pdf")) Then
            File.WriteAllText(IO.Path.Combine(Dir, "note.txt"), "A plain note to read.")
            ' The \f form feed makes enscript start a new page, so two.pdf has Alpha on page one
            ' and Beta on page two; qpdf then copies it to locked.pdf with 256-bit encryption and
            ' pw as both user and owner password.
            Shell("cd " & Dir & " && printf 'Alpha page text.\\fBeta page text.\\n' | enscript -B -q -o - | ps2pdf - two.pdf && qpdf --encrypt pw pw 256 -- two.pdf locked.pdf")
            ' The docx is a zip holding only word/document.xml with two w:p paragraphs of one run
            ' each; the open test expects them back as two lines.
            Using z = ZipFile.Open(IO.Path.Combine(Dir, "memo.docx"), ZipArchiveMode.Create)
                Using w As New StreamWriter(z.CreateEntry("word/document.xml").Open())
                    w.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body><w:p><w:r><w:t>Memo first line.</w:t></w:r></w:p><w:p><w:r><w:t>Memo second line.</w:t></w:r></w:p></w:body></w:document>")
                End Using
            End Using
        End If
        Return Dir
    End Function

    ''' <summary>
    ''' Opens a file through BtnOpen and its file dialog, answering the save prompt with No.
    ''' </summary>
    Private Shared Sub OpenThroughDialog(file As String, Optional password As String = Nothing)
        ' Making old_filetext match the editor's text marks the editor as unchanged, the state in
        ' which the other tests meet no save prompt, so the open is not stopped by one.
        App.Run(Sub() G.DocsCtrl.old_filetext = G.DocsCtrl.rchtext.Text)
        ' Posted because BtnOpen shows a modal file dialog; Answer types the full path into its
        ' text field and presses Open, returning before the file is loaded, so callers wait for
        ' the result.
        App.Post(Sub() App.Click(G.DocsCtrl.BtnOpen))
        App.Answer("Open", IO.Path.Combine(MakeFiles(), file))
    End Sub

    ''' <summary>
    ''' Lists the note and clicks its row, without waiting.
    ''' </summary>
    Private Shared Function ClickNoteRow() As String
        Dim f As String = IO.Path.Combine(MakeFiles(), "note.txt")
        App.Run(Sub()
                    G.DocsCtrl.MyDocL.AddDoc("txt", "note", f)
                    ' g_filename is emptied so a caller can tell afterwards whether the row's
                    ' document was taken; the failed-save test expects it still empty.
                    G.DocsCtrl.g_filename = ""
                End Sub)
        ' The row is found by its Tag holding the file path; the click is posted because it may
        ' raise a save prompt, which the caller answers.
        App.Post(Sub() App.Click(G.DocsCtrl.MyDocL.FlowLayoutPanel1.Controls.Cast(Of Control).First(Function(b) b.Tag = f)))
        Return f
    End Function

    <Fact>
    Public Sub OpenReadsTextPdfAndWordFilesIntoTheEditorAndTheList()
        OpenThroughDialog("two.pdf")
        ' Both pages' text must be present, so reading only the first page would fail.
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text.Contains("Alpha page") And G.DocsCtrl.rchtext.Text.Contains("Beta page")))
        Assert.True(App.WaitFor(Function() G.DocsCtrl.MyDocL.objDocInfo.Last.address.EndsWith("two.pdf")))
        OpenThroughDialog("memo.docx")
        ' Either line break is accepted between the two docx paragraphs.
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text.Contains("Memo first line." & vbLf & "Memo second line.") Or G.DocsCtrl.rchtext.Text.Contains("Memo first line." & vbCrLf & "Memo second line.")))
        OpenThroughDialog("note.txt")
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = "A plain note to read." And G.DocsCtrl.MyDocL.objDocInfo.Last.extension = "txt"))
    End Sub

    <Fact>
    Public Sub APasswordPdfAsksForThePasswordAndAWrongOneIsRefused()
        OpenThroughDialog("locked.pdf")
        ' The password prompt is an input box: Answer types pw into its text field before pressing
        ' OK.
        App.Answer("OK", "pw")
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text.Contains("Alpha page")))
        App.Run(Sub() G.DocsCtrl.rchtext.Text = "before")
        OpenThroughDialog("locked.pdf")
        App.Answer("OK", "wrong")
        ' The first Answer gave the wrong password; this one presses OK on the message box that
        ' follows and returns its text, and the editor must still hold "before".
        Assert.Equal("The password is incorrect. Please try again.", App.Answer("OK"))
        Assert.Equal("before", App.Run(Function() G.DocsCtrl.rchtext.Text))
    End Sub

    <Fact>
    Public Sub AnUnsupportedFileLeavesTheEditorEmpty()
        File.WriteAllText(IO.Path.Combine(MakeFiles(), "data.xyz"), "not a document")
        App.Run(Sub() G.DocsCtrl.rchtext.Text = "before")
        OpenThroughDialog("data.xyz")
        ' The editor is emptied rather than kept, while m_Currentfile still records the
        ' unsupported file.
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = "" And G.DocsCtrl.m_Currentfile.EndsWith("data.xyz")))
    End Sub

    <Fact>
    Public Sub ClickingARowStopsReadingAndOpensItsDocument()
        Dim f As String = IO.Path.Combine(MakeFiles(), "note.txt")
        App.Run(Sub()
                    G.DocsCtrl.MyDocL.AddDoc("txt", "note", f)
                    ' A long text keeps reading going, so the row click lands while IsReading is
                    ' still true.
                    G.DocsCtrl.rchtext.Text = "Some words to read aloud for a while, before the reader switches to another document."
                    ' With old_filetext matching, the row click below meets no save prompt and can
                    ' run through App.Run without blocking.
                    G.DocsCtrl.old_filetext = G.DocsCtrl.rchtext.Text
                    G.DocsCtrl.g_filename = ""
                    App.Click(G.frm_Main.btnPlay)
                End Sub)
        Assert.True(App.WaitFor(Function() G.Config.IsReading))
        App.Run(Sub() App.Click(G.DocsCtrl.MyDocL.FlowLayoutPanel1.Controls.Cast(Of Control).First(Function(b) b.Tag = f)))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading And G.DocsCtrl.rchtext.Text = "A plain note to read."))
    End Sub

    <Fact>
    Public Sub TheListPagesByTen()
        Dim f As String = IO.Path.Combine(MakeFiles(), "note.txt")
        Dim firstRows = App.Run(Function()
                                    ' The list is shared across tests and may already hold
                                    ' documents, so rows are added only until there are at least
                                    ' 12, more than one page of 10.
                                    While G.DocsCtrl.MyDocL.objDocInfo.Length < 12
                                        G.DocsCtrl.MyDocL.AddDoc("txt", "note" & G.DocsCtrl.MyDocL.objDocInfo.Length, f)
                                    End While
                                    G.DocsCtrl.MyDocL.InitDocList(G.DocsCtrl.MyDocL.objDocInfo.Length - 1)
                                    Return G.DocsCtrl.MyDocL.FlowLayoutPanel1.Controls.Count
                                End Function)
        Assert.Equal(10, firstRows)
        Dim rows As String() = App.Run(Function()
                                           App.Click(G.DocsCtrl.MyDocL.btnNext)
                                           Return G.DocsCtrl.MyDocL.FlowLayoutPanel1.Controls.Cast(Of Control).Select(Function(b) b.Text).ToArray()
                                       End Function)
        ' The next page's count is only bounded, since documents left by other tests change it.
        Assert.True(rows.Length >= 2 And rows.Length < 10)
        Assert.Equal(10, App.Run(Function()
                                     App.Click(G.DocsCtrl.MyDocL.btnPrev)
                                     Return G.DocsCtrl.MyDocL.FlowLayoutPanel1.Controls.Count
                                 End Function))
    End Sub

    <Fact>
    Public Sub CutPasteAndPasteAsANewDocumentUseTheClipboard()
        App.Run(Sub()
                    G.DocsCtrl.rchtext.Text = "hello world"
                    ' Select(6, 5) marks "world" in "hello world", so the cut leaves "hello " and
                    ' puts "world" on the clipboard.
                    G.DocsCtrl.rchtext.Select(6, 5)
                    App.Click(G.DocsCtrl.Btncut)
                End Sub)
        Assert.Equal("hello ", App.Run(Function() G.DocsCtrl.rchtext.Text))
        Assert.Equal("world", App.Run(Function() Clipboard.GetText()))
        App.Run(Sub()
                    G.DocsCtrl.rchtext.Select(0, 0)
                    App.Click(G.DocsCtrl.Btnpaste)
                End Sub)
        Assert.StartsWith("worldhello ", App.Run(Function() G.DocsCtrl.rchtext.Text))
        App.Post(Sub()
                     ' old_filetext differs from the editor's text, so ToolStripMenuItem5, which
                     ' opens the clipboard as a new document, first asks to save; posted because
                     ' the prompt is modal, and Cancel keeps the old text.
                     G.DocsCtrl.old_filetext = "saved"
                     Clipboard.SetText("Pasted as a new document.")
                     G.frm_Main.ToolStripMenuItem5.PerformClick()
                 End Sub)
        Assert.Equal("Do you want to save the file?", App.Answer("Cancel"))
        Assert.StartsWith("worldhello ", App.Run(Function() G.DocsCtrl.rchtext.Text))
        App.Run(Sub()
                    ' Now the text counts as unchanged, so no prompt comes and the editor takes
                    ' the clipboard text.
                    G.DocsCtrl.old_filetext = G.DocsCtrl.rchtext.Text
                    G.frm_Main.ToolStripMenuItem5.PerformClick()
                End Sub)
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = "Pasted as a new document."))
    End Sub

    <Fact>
    Public Sub NewAsksToSaveChangedTextThenEmptiesTheEditor()
        ' Marked unchanged first, so the row click in ClickNoteRow opens the note without a
        ' prompt.
        App.Run(Sub() G.DocsCtrl.old_filetext = G.DocsCtrl.rchtext.Text)
        Dim f As String = ClickNoteRow()
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = "A plain note to read."))
        App.Run(Sub() G.DocsCtrl.rchtext.Text = "changed")
        App.Post(Sub() App.Click(G.DocsCtrl.Btnnew))
        Assert.Equal("Do you want to save the file?", App.Answer("No"))
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = ""))
        ' The emptied editor has nothing to save, and the note's row opens the note again.
        App.Post(Sub() App.Click(G.DocsCtrl.MyDocL.FlowLayoutPanel1.Controls.Cast(Of Control).First(Function(b) b.Tag = f)))
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = "A plain note to read."))
        ' Yes, then Cancel in Save As: nothing was saved, so the new text stays.
        App.Run(Sub()
                    ' The note opened from its row is unchanged, so this New runs without a
                    ' prompt, and the typed text is then a change that makes the next New ask.
                    App.Click(G.DocsCtrl.Btnnew)
                    G.DocsCtrl.rchtext.Text = "typed"
                End Sub)
        App.Post(Sub() App.Click(G.DocsCtrl.Btnnew))
        Assert.Equal("Do you want to save the file?", App.Answer("Yes"))
        App.Answer("Cancel")
        ' It also waits until no modal form is visible, so no dialog is left over for the next
        ' test.
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = "typed" And Not Application.OpenForms.Cast(Of Form).Any(Function(x) x.Modal And x.Visible)))
        App.Run(Sub() G.DocsCtrl.old_filetext = G.DocsCtrl.rchtext.Text)
    End Sub

    <Fact>
    Public Sub AFailedSaveIsToldAndTheEditsAreKept()
        App.Run(Sub()
                    ' m_Currentfile names a file in a folder that does not exist and the text
                    ' differs from old_filetext, so every save this test asks for fails and the
                    ' error names the path.
                    G.DocsCtrl.m_Currentfile = "/missing-folder/edited.txt"
                    G.DocsCtrl.old_filetext = "saved"
                    G.DocsCtrl.rchtext.Text = "edited"
                End Sub)
        App.Post(Sub() App.Click(G.DocsCtrl.Btnnew))
        Assert.Equal("Do you want to save the file?", App.Answer("Yes"))
        Assert.Contains("missing-folder", App.Answer("OK"))
        ClickNoteRow()
        Assert.Equal("Do you want to save the file?", App.Answer("Yes"))
        Assert.Contains("missing-folder", App.Answer("OK"))
        ' The list's choice is not opened over the edits.
        Assert.True(App.WaitFor(Function() G.DocsCtrl.g_filename = "" And G.DocsCtrl.rchtext.Text = "edited"))
        App.Run(Sub()
                    ' Restores an unchanged, unnamed editor so later tests meet neither a prompt
                    ' nor a failing save.
                    G.DocsCtrl.old_filetext = G.DocsCtrl.rchtext.Text
                    G.DocsCtrl.m_Currentfile = ""
                End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheFileAndRemoveDeletesOnlyFromDocuments()
        Dim target As String = G.Path.ConfigPath("\Documents\kept.txt")
        App.Run(Sub() G.DocsCtrl.rchtext.Text = "Saved words.")
        ' ToolStripMenuItem6 acts as Save As here; posted because it shows a modal save dialog,
        ' answered by typing the target path and pressing Save.
        App.Post(Sub() G.DocsCtrl.ToolStripMenuItem6.PerformClick())
        App.Answer("Save", target)
        Assert.True(App.WaitFor(Function() File.Exists(target) AndAlso File.ReadAllText(target).Contains("Saved words.")))
        ' The saved file becomes the list's current entry at nDocIndex, the one deletebtn then
        ' removes.
        Assert.True(App.Run(Function() G.DocsCtrl.MyDocL.objDocInfo(G.DocsCtrl.MyDocL.nDocIndex).address = target))
        App.Post(Sub() App.Click(G.DocsCtrl.deletebtn))
        Assert.Equal("Do you want to delete the document?", App.Answer("Yes"))
        Assert.True(App.WaitFor(Function() Not File.Exists(target) And Not G.DocsCtrl.MyDocL.objDocInfo.Any(Function(d) d.address = target)))
        ' Waits for Localfiles.xml to exist before reading it; the deleted file must no longer be
        ' named in the saved list.
        Assert.True(App.WaitFor(Function() File.Exists(G.Path.ConfigPath("\Localfiles.xml"))))
        Assert.DoesNotContain("kept.txt", File.ReadAllText(G.Path.ConfigPath("\Localfiles.xml")))
    End Sub

    <Fact>
    Public Sub TheSavedListOpensItsLastDocumentAtStart()
        Dim f As String = IO.Path.Combine(MakeFiles(), "note.txt")
        App.Run(Sub()
                    G.DocsCtrl.MyDocL.AddDoc("txt", "note", f)
                    ' LastDocIndex points at the note just added, and savelocalfilebyxml writes
                    ' the list that a new DocsControl reads.
                    G.Config.LastDocIndex = G.DocsCtrl.MyDocL.nDocIndex
                    G.DocsCtrl.savelocalfilebyxml()
                End Sub)
        Dim text As String = App.Run(Function()
                                         Dim fresh As New DocsControl
                                         ' CreateControl builds the control without putting it on
                                         ' a form; its text must then be the note, opened from the
                                         ' saved list.
                                         fresh.CreateControl()
                                         Return fresh.rchtext.Text
                                     End Function)
        Assert.Equal("A plain note to read.", text)
    End Sub

    <Fact>
    Public Sub FindAndReplaceAllCountsTheReplacements()
        App.Run(Sub() G.DocsCtrl.rchtext.Text = "cat and cat and dog")
        ' Posted so the find window can open without blocking; the wait below makes sure it is
        ' open before its fields are filled.
        App.Post(Sub() App.Click(G.DocsCtrl.Btnsearch))
        Assert.True(App.WaitFor(Function() Application.OpenForms.OfType(Of FrmFind).Any()))
        App.Post(Sub()
                     Dim f As FrmFind = Application.OpenForms.OfType(Of FrmFind).First()
                     f.TxtFind.Text = "cat"
                     f.TxtReplace.Text = "cow"
                     ' Replace all reports its count in a message box, so this is posted too;
                     ' "cat" appears twice, hence the 2 replacements that Answer returns.
                     App.Click(f.cmdReplaceAll)
                 End Sub)
        Dim msg As String = App.Answer("OK")
        Assert.Contains("2 replacements", msg)
        Assert.True(App.WaitFor(Function() G.DocsCtrl.rchtext.Text = "cow and cow and dog"))
        App.Run(Sub() Application.OpenForms.OfType(Of FrmFind).First().Close())
    End Sub

End Class
