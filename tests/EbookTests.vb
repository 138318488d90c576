''' <summary>
''' The free e-books panel, with books the test writes into the API stand-in's e-book folder.
''' </summary>
Public Class EbookTests

    <Fact>
    Public Sub FreeBooksListsTheBooksAndOpensOneForReading()
        Dim books As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "..", "api", "ebooks")
        IO.Directory.CreateDirectory(books)
        IO.File.WriteAllText(IO.Path.Combine(books, "Short Tale - Ann Author.txt"), "Once upon a time there was a short tale that ended soon.")
        App.Run(Sub()
                    App.Hover(G.frm_Main.btnSwitch)
                    App.Click(G.frm_Main.freebookbtn)
                    G.EBookCtrl.LoadPage(1)
                End Sub)
        Assert.True(App.WaitFor(Function() G.frm_Main.plMain.Controls.Contains(G.EBookCtrl) And G.EBookCtrl.flowBooks.Controls.OfType(Of EbookItem).Any(Function(i) i.Lb_name.Text = "Short Tale" And i.Lb_author.Text = "Ann Author")))
        App.Run(Sub() App.Click(G.EBookCtrl.flowBooks.Controls.OfType(Of EbookItem).First(Function(i) i.Lb_name.Text = "Short Tale").Lb_name))
        Assert.True(App.WaitFor(Function() G.EBookCtrl.RichTextBox1.Text.StartsWith("Once upon a time") And G.EBookCtrl.ReadingState And G.frm_Main.btnPlay.Enabled))
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        Assert.True(App.WaitFor(Function() G.Config.IsReading))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))
        App.Run(Sub()
                    App.Hover(G.frm_Main.btnSwitch)
                    App.Click(G.frm_Main.docbtn)
                End Sub)
    End Sub
End Class
