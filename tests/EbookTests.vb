''' <summary>
''' The free e-books panel, with books the test writes into the API stand-in's e-book folder.
''' </summary>
Public Class EbookTests

    ''' <summary>
    ''' Hovering btnSwitch comes before the click, as in the test that returns to docbtn: the
    ''' freebookbtn is reached through that hover.
    ''' </summary>
    Private Shared Sub ShowBooks()
        App.Run(Sub()
                    App.Hover(G.frm_Main.btnSwitch)
                    App.Click(G.frm_Main.freebookbtn)
                End Sub)
    End Sub

    Private Shared Sub OpenShortTale()
        ' The book is written as "Title - Author.txt" under HOME/../api/ebooks. The assertion
        ' below expects it listed with name "Short Tale" and author "Ann Author", so the list
        ' splits the file name at " - ".
        Dim books As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "..", "api", "ebooks")
        IO.Directory.CreateDirectory(books)
        IO.File.WriteAllText(IO.Path.Combine(books, "Short Tale - Ann Author.txt"), "Once upon a time there was a short tale that ended soon.")
        ShowBooks()
        ' LoadPage(1) reloads the list after the file is written, so the new book is on the first
        ' page.
        App.Run(Sub() G.EBookCtrl.LoadPage(1))
        Assert.True(App.WaitFor(Function() G.frm_Main.plMain.Controls.Contains(G.EBookCtrl) And G.EBookCtrl.flowBooks.Controls.OfType(Of EbookItem).Any(Function(i) i.Lb_name.Text = "Short Tale" And i.Lb_author.Text = "Ann Author")))
        App.Run(Sub() App.Click(G.EBookCtrl.flowBooks.Controls.OfType(Of EbookItem).First(Function(i) i.Lb_name.Text = "Short Tale").Lb_name))
        ' An opened book shows its text in RichTextBox1, sets ReadingState and enables btnPlay.
        ' The test waits for all three together.
        Assert.True(App.WaitFor(Function() G.EBookCtrl.RichTextBox1.Text.StartsWith("Once upon a time") And G.EBookCtrl.ReadingState And G.frm_Main.btnPlay.Enabled))
    End Sub

    <Fact>
    Public Sub FreeBooksListsTheBooksAndOpensOneForReading()
        OpenShortTale()
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        Assert.True(App.WaitFor(Function() G.Config.IsReading))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        ' Going back through btnSwitch and docbtn leaves the main panel on the documents view
        ' again.
        App.Run(Sub()
                    App.Hover(G.frm_Main.btnSwitch)
                    App.Click(G.frm_Main.docbtn)
                End Sub)
    End Sub

    ''' <summary>
    ''' Changes the editor's text, clicks the download button, answers the save prompt about it and
    ''' waits until the click is done.
    ''' </summary>
    Private Shared Function Download(answer As String) As String
        ' done is set only after App.Click returns. Waiting on it proves the click's handler,
        ' including whatever follows the answered prompt, has finished.
        Dim done As Boolean = False
        ' Edited text lets the caller tell whether the download replaced the editor's content.
        App.Run(Sub() G.DocsCtrl.rchtext.Text = "Edited before the download.")
        ' Post, not Run: the click stays inside its prompt until App.Answer below answers it, so
        ' the test thread must not wait on the click.
        App.Post(Sub()
                     App.Click(G.EBookCtrl.NaT_download)
                     done = True
                 End Sub)
        ' App.Answer hands back the prompt's text, which the caller checks.
        Dim msg As String = App.Answer(answer)
        Assert.True(App.WaitFor(Function() done))
        Return msg
    End Function

    <Fact>
    Public Sub DownloadKeepsTheBookAsALocalDocumentUnlessCancelled()
        ' This is where a downloaded book is kept as a local document.
        Dim target As String = G.Path.ConfigPath("\Documents\Short Tale.txt")
        OpenShortTale()
        ' After Cancel, the editor keeps the edited text, no document entry points at the target,
        ' and no file is written.
        Assert.Equal("Do you want to save the file?", Download("Cancel"))
        Assert.True(App.Run(Function() G.DocsCtrl.rchtext.Text.StartsWith("Edited") And Not G.DocsCtrl.MyDocL.objDocInfo.Any(Function(d) d.address = target)))
        Assert.False(IO.File.Exists(target))
        ' The free-books panel is shown again before the second download.
        ShowBooks()
        ' After "No", the book replaces the editor's text. It also becomes the current entry at
        ' nDocIndex and is saved to the target file.
        Download("No")
        Assert.True(App.Run(Function() G.frm_Main.plMain.Controls.Contains(G.DocsCtrl) And G.DocsCtrl.rchtext.Text.StartsWith("Once upon") And G.DocsCtrl.MyDocL.objDocInfo(G.DocsCtrl.MyDocL.nDocIndex).address = target))
        Assert.StartsWith("Once upon", IO.File.ReadAllText(target))
    End Sub
End Class
