''' <summary>
''' The free e-books panel: a paged list of the books of ebook/getlist, one EbookItem a book, and
''' the chosen book's text, loaded from the e-book storage.
''' </summary>
Public Class EbookControl
    Public Event DownLoadText(ByVal strAddress As String, ByVal strTitle As String, ByVal strExtension As String)
    Public Event ChangeDocument()
    Public Event Reading_State(state As Boolean)
    ''' <summary>
    ''' True only while a book's text is displayed.
    ''' </summary>
    Public ReadingState As Boolean = False
    Private _page As Integer = 1
    Private _pages As Integer = 1
    Private _bookName As String

    Private Sub EbookControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then Exit Sub
        NaT_download.SetImage(G.Path.AppPath("res\ebooks\download_on.png"), G.Path.AppPath("res\ebooks\download_up.png"), G.Path.AppPath("res\ebooks\download_down.png"))
        LoadPage(1)
    End Sub

    ''' <summary>
    ''' Asks for one page of books on a worker thread and lists them on the main thread.
    ''' </summary>
    Public Sub LoadPage(ByVal page As Integer)
        Dim t As New Threading.Thread(Sub()
                                          Dim lst As ClsAPIV2.EbookListStc = G.APIV2.Ebook_GetArtList("", "", "", page, 12)
                                          G.Invoke.InvokeInMainThread(Sub() ShowPage(lst, page))
                                      End Sub)
        t.Start()
    End Sub

    Private Sub ShowPage(ByVal lst As ClsAPIV2.EbookListStc, ByVal page As Integer)
        flowBooks.Controls.Clear()
        If lst.list Is Nothing Then
            lblPage.Text = "The server is currently busy, please try again."
            Exit Sub
        End If
        _page = page
        _pages = Math.Max(1, Val(lst.pages))
        lblPage.Text = _page & " / " & _pages
        For Each book As ClsAPIV2.EbookListArt In lst.list
            Dim item As New EbookItem
            item.Lb_name.Text = book.bookname
            item.Lb_author.Text = book.authorname
            item.Lb_clikcnum.Text = book.clicknum
            Dim b As ClsAPIV2.EbookListArt = book
            For Each c As Control In New Control() {item.Panel1, item.Lb_name, item.Lb_author, item.Lb_clikcnum}
                AddHandler c.Click, Sub() OpenBook(b)
            Next
            flowBooks.Controls.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' The storage base points at this machine when the API setting does.
    ''' </summary>
    Private Sub OpenBook(ByVal book As ClsAPIV2.EbookListArt)
        Dim base As String = G.URL_APIV2StorageEbookBase
        Dim api As String = Environment.GetEnvironmentVariable("NR12_API")
        If api IsNot Nothing Then base = api & "v2/storage/ebook/"
        Try
            RaiseEvent ChangeDocument()
            Dim wc As New ClsWebClient
            wc.Encoding = System.Text.Encoding.UTF8
            RichTextBox1.Text = wc.DownloadString(base & book.contentpath)
            _bookName = book.bookname
            ReadingState = True
        Catch ex As Exception
            ReadingState = False
            MsgBox("Download failed. Please try again.", MsgBoxStyle.OkOnly, "DallaRix")
        End Try
        RaiseEvent Reading_State(ReadingState)
    End Sub

    Private Sub btnPrevPage_Click(sender As Object, e As EventArgs) Handles btnPrevPage.Click
        If _page > 1 Then LoadPage(_page - 1)
    End Sub

    Private Sub btnNextPage_Click(sender As Object, e As EventArgs) Handles btnNextPage.Click
        If _page < _pages Then LoadPage(_page + 1)
    End Sub

    ''' <summary>
    ''' Hands the shown book on as a text file, to become a local document.
    ''' </summary>
    Private Sub NaT_download_Click(sender As Object, e As EventArgs) Handles NaT_download.Click
        If Not ReadingState Then Exit Sub
        IO.File.WriteAllText(G.Path.TempPath("ebooktemp.txt"), RichTextBox1.Text, System.Text.Encoding.UTF8)
        RaiseEvent DownLoadText(G.Path.TempPath("ebooktemp.txt"), _bookName, "txt")
    End Sub

End Class
