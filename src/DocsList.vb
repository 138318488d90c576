Public Class DocsList
    ''' <summary>
    ''' Buttons for the rows on the current page, rebuilt by LoadDocListAtCurrentPage; slot i holds
    ''' the i-th row shown.
    ''' </summary>
    Dim arrayBtn() As NaIconButton
    ''' <summary>
    ''' Rows on the current page: ten, except on the last page, where it is the remainder set by
    ''' GetDocNumAtPage.
    ''' </summary>
    Dim nDocNumAtPage As Integer
    ''' <summary>
    ''' Index into objDocInfo of the selected document, not its slot on the page; the slot is worked
    ''' out from this, nPageIndex and the sort order.
    ''' </summary>
    Public nDocIndex As Integer = 0
    Dim nPageIndex As Integer = 0
    ''' <summary>
    ''' Total page count once GetPageNum has finished; inside GetPageNum it briefly holds the
    ''' zero-based index of the last page.
    ''' </summary>
    Dim nPageNum As Integer
    ''' <summary>
    ''' When True, objDocInfo is shown in array order; when False, the last element is shown first,
    ''' so every index conversion in the class has two forms.
    ''' </summary>
    Dim isAsc As Boolean
    Dim isRefresh As Boolean
    Dim isBack As Boolean
    Dim isRemove As Boolean
    Private Const MAXDOC_PAGE As Integer = 10

    Public Structure DocInfo
        Dim title As String
        Dim extension As String
        Dim address As String
        Dim id As String
    End Structure
    ''' <summary>
    ''' Backing list that every paging and selection index refers to; AddDoc and RemoveDocByKey
    ''' change its length in place.
    ''' </summary>
    Public objDocInfo() As DocInfo

    ''' <summary>
    ''' nTabIndex is the row's slot on the current page, which the host passes back to
    ''' CompleteOpenDoc.
    ''' </summary>
    Public Event OpenDocument(ByVal address As String, ByVal nTabIndex As Integer)
    Public Event RefreshDocuments()
    Public Event EmptyDocument()
    Public Event RequestTimeOut()
    Public Event UserNotLogIn()
    Public Event BackToLibrary()
    Public Event RemoveDocument()
    Public nStatus As Integer

#Region "Private Methods"

    Private Sub DocList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Return

        Me.LoadBtnSkin()
    End Sub
    
    Private Sub LoadBtnSkin()
        ' Each SetImage call passes three state images followed by three Nothing values; the row
        ' buttons below use the sixth argument for their selected image.
        Me.btnBack.SetImage(G.Path.AppPath("res\cloud\back_on.png"), G.Path.AppPath("res\cloud\back_up.png"), G.Path.AppPath("res\cloud\back_down.png"), Nothing, Nothing, Nothing)
        Me.btnBack.Cursor = Cursors.Hand

        Me.btnRefresh.SetImage(G.Path.AppPath("res\cloud\refresh_on.png"), G.Path.AppPath("res\cloud\refresh_up.png"), G.Path.AppPath("res\cloud\refresh_down.png"), Nothing, Nothing, Nothing)
        Me.btnRefresh.SetAnimateImage(G.Cache.AcquireImage(G.Path.AppPath("res\cloud\reload.gif")))
        Me.btnRefresh.Cursor = Cursors.Hand

        Me.btnPrev.SetImage(G.Path.AppPath("res\ebooks\prevpage_on.png"), G.Path.AppPath("res\ebooks\prevpage_down.png"), G.Path.AppPath("res\ebooks\prevpage_down.png"), Nothing, Nothing, Nothing)
        Me.btnPrev.Cursor = Cursors.Hand
        Me.btnNext.SetImage(G.Path.AppPath("res\ebooks\nextpage_on.png"), G.Path.AppPath("res\ebooks\nextpage_down.png"), G.Path.AppPath("res\ebooks\nextpage_down.png"), Nothing, Nothing, Nothing)
        Me.btnNext.Cursor = Cursors.Hand

        Me.btnTimeOutRefresh.SetImage(G.Path.AppPath("res\cloud\timeoutrefresh_on.png"), G.Path.AppPath("res\cloud\timeoutrefresh_down.png"), G.Path.AppPath("res\cloud\timeoutrefresh_down.png"), Nothing, Nothing, Nothing)
        Me.btnTimeOutRefresh.Cursor = Cursors.Hand
        Me.btnTimeOutRefresh.Visible = False

        Me.btnRemove.SetImage(G.Path.AppPath("res\cloud\remove_on.png"), G.Path.AppPath("res\cloud\remove_up.png"), G.Path.AppPath("res\cloud\remove_down.png"), Nothing, Nothing, Nothing)
        Me.btnRemove.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Ends the refresh animation and hides the timeout button only when the refresh feature is on,
    ''' then shows the pager footer only if nPageNum is above zero.
    ''' </summary>
    Private Sub WaitingFinish()
        If isRefresh = True Then
            btnTimeOutRefresh.Visible = False
            btnRefresh.Visible = True
            btnRefresh.StopAnimate()
        End If

        If nPageNum > 0 Then
            FootPanel.Visible = True
        Else
            FootPanel.Visible = False
        End If
    End Sub

    Private Sub HideRemoveButton()
        btnRemove.Visible = False
    End Sub

    ''' <summary>
    ''' Rows on a page: ten, or ((Length - 1) Mod 10) + 1 on the last page, so 25 documents give 5
    ''' and 20 give 10 rather than 0.
    ''' </summary>
    Private Sub GetDocNumAtPage(ByVal pageindex As Integer)
        If pageindex + 1 = nPageNum Then
            nDocNumAtPage = ((objDocInfo.Length - 1) Mod MAXDOC_PAGE) + 1
        Else
            nDocNumAtPage = MAXDOC_PAGE
        End If
    End Sub

    ''' <summary>
    ''' WaitingFinish runs before the increment, while nPageNum is (Length - 1) \ 10, so the footer
    ''' appears only from 11 documents up (10 give 0, 11 give 1); after the increment 25 documents
    ''' give 3 pages.
    ''' </summary>
    Private Sub GetPageNum()
        nPageNum = (objDocInfo.Length - 1) \ MAXDOC_PAGE
        WaitingFinish()
        nPageNum += 1

        ' Pulls the page index back onto the last page when the list has shrunk, for example after
        ' a removal.
        If nPageIndex > nPageNum - 1 Then nPageIndex = nPageNum - 1
    End Sub

    Private Sub DockRemoveButton(ByVal nTabIndex As Integer)
        ' Centres the remove button vertically on the given row, measured from the top of the list
        ' panel; the left edge is fixed at 260.
        btnRemove.Top = Me.FlowLayoutPanel1.Top + arrayBtn(nTabIndex).Top + (arrayBtn(nTabIndex).Height - btnRemove.Height) / 2
        btnRemove.Left = 260
        btnRemove.Visible = True
    End Sub

#End Region

#Region "Public Methods"

    Public Sub SetIsAsc(ByVal bIsAsc As Boolean)
        isAsc = bIsAsc
    End Sub

    Public Sub SetIsRefresh(ByVal bIsRefresh As Boolean)
        isRefresh = bIsRefresh
    End Sub

    Public Sub SetIsBack(ByVal bIsBack As Boolean)
        isBack = bIsBack
    End Sub

    Public Sub SetIsRemove(ByVal bIsRemove As Boolean)
        isRemove = bIsRemove
    End Sub

    ''' <summary>
    ''' Replaces the list with a centred loading image that fills the panel and hides the footer and
    ''' remove button until the data arrives.
    ''' </summary>
    Public Sub StartWaiting()
        If isRefresh = True Then
            btnRefresh.Visible = True
            lblDoc.Text = "Loading..."
            btnRefresh.StartAnimate()
        End If

        FootPanel.Visible = False
        FlowLayoutPanel1.Controls.Clear()
        btnTimeOutRefresh.Visible = False

        Dim pb As New PictureBox()
        pb.Image = G.Cache.AcquireImage(G.Path.AppPath("res\cloud\loading.gif"))
        pb.Width = FlowLayoutPanel1.Width
        pb.Height = FlowLayoutPanel1.Height
        pb.SizeMode = PictureBoxSizeMode.CenterImage
        pb.BackColor = Color.Transparent
        FlowLayoutPanel1.Controls.Add(pb)

        HideRemoveButton()

    End Sub

    ''' <summary>
    ''' Same layout as StartWaiting, but with the not-logged-in image, and it raises UserNotLogIn.
    ''' </summary>
    Public Sub NotLogIn()
        If isRefresh = True Then
            btnRefresh.Visible = True
            lblDoc.Text = ""
            btnRefresh.StopAnimate()
        End If

        FootPanel.Visible = False
        FlowLayoutPanel1.Controls.Clear()
        btnTimeOutRefresh.Visible = False

        Dim pb = New PictureBox()
        pb.Image = G.Cache.AcquireImage(G.Path.AppPath("res\cloud\notlogin.png"))
        pb.Width = FlowLayoutPanel1.Width
        pb.Height = FlowLayoutPanel1.Height
        pb.SizeMode = PictureBoxSizeMode.CenterImage
        pb.BackColor = Color.Transparent
        FlowLayoutPanel1.Controls.Add(pb)

        HideRemoveButton()
        RaiseEvent UserNotLogIn()
    End Sub

    Public Sub LoadTimeOut()
        If isRefresh = True Then
            btnTimeOutRefresh.Visible = True
            ' Puts the retry button 50 pixels below the vertical middle of the list panel, over
            ' the timeout image.
            btnTimeOutRefresh.Top = Me.FlowLayoutPanel1.Top + Me.FlowLayoutPanel1.Height / 2 + 50
            btnRefresh.Visible = True
            lblDoc.Text = "Please refresh."
            btnRefresh.StopAnimate()
        End If

        FootPanel.Visible = False
        FlowLayoutPanel1.Controls.Clear()

        Dim pb = New PictureBox()
        pb.Image = G.Cache.AcquireImage(G.Path.AppPath("res\cloud\timeout.png"))
        pb.Width = FlowLayoutPanel1.Width
        pb.Height = FlowLayoutPanel1.Height
        pb.SizeMode = PictureBoxSizeMode.CenterImage
        pb.BackColor = Color.Transparent
        FlowLayoutPanel1.Controls.Add(pb)

        HideRemoveButton()
        RaiseEvent RequestTimeOut()
    End Sub

    ''' <summary>
    ''' Shown whenever objDocInfo is empty. It clears the rows and raises EmptyDocument.
    ''' </summary>
    Public Sub EmptyFile()
        If isRefresh = True Then
            btnRefresh.Visible = True
            lblDoc.Text = "0 Document"
            btnRefresh.StopAnimate()
        End If

        FootPanel.Visible = False
        FlowLayoutPanel1.Controls.Clear()
        btnTimeOutRefresh.Visible = False

        Dim pb As New PictureBox()

        pb.Image = G.Cache.AcquireImage(G.Path.AppPath("res\cloud\empty.png"))

        pb.Width = FlowLayoutPanel1.Width
        pb.Height = FlowLayoutPanel1.Height
        pb.SizeMode = PictureBoxSizeMode.CenterImage
        pb.BackColor = Color.Transparent
        FlowLayoutPanel1.Controls.Add(pb)

        HideRemoveButton()
        RaiseEvent EmptyDocument()
    End Sub

    ''' <summary>
    ''' Chooses the document to select, moves to its page, builds that page and asks the host to
    ''' open it. With -1 or an out-of-range index it picks the first shown entry, which is element 0
    ''' in ascending order and the last element in descending order.
    ''' </summary>
    Public Sub InitDocList(Optional ByVal docindex As Integer = -1)
        Dim nTabIndex As Integer
        Try
            ' With back navigation enabled, the back button takes the place of the document count
            ' label.
            If isBack = True Then
                lblDoc.Visible = False
                btnBack.Visible = True
            End If

            If objDocInfo.Length > 0 Then
                If docindex = -1 Then
                    If isAsc = True Then
                        nDocIndex = 0
                    Else
                        nDocIndex = objDocInfo.Length - 1
                    End If
                    nPageIndex = 0
                Else
                    If docindex > objDocInfo.Length - 1 Or docindex < 0 Then
                        If isAsc = True Then
                            nDocIndex = 0
                        Else
                            nDocIndex = objDocInfo.Length - 1
                        End If
                        nPageIndex = 0
                    Else
                        nDocIndex = docindex
                        If isAsc = True Then
                            nPageIndex = nDocIndex \ MAXDOC_PAGE
                        Else
                            ' In descending order element Length - 1 sits in the first row, so the
                            ' distance from the end sets the page; with 25 documents, index 12
                            ' gives (24 - 12) \ 10 = page 1.
                            nPageIndex = (objDocInfo.Length - 1 - nDocIndex) \ MAXDOC_PAGE
                        End If
                    End If
                End If

                LoadDocListAtCurrentPage()

                nTabIndex = 0
                If isAsc = True Then
                    nTabIndex = nDocIndex - MAXDOC_PAGE * nPageIndex
                Else
                    ' Same example: 24 - 12 - 10 gives slot 2, and row 2 of page 1 maps back to 24
                    ' - (10 + 2) = 12.
                    nTabIndex = objDocInfo.Length - 1 - nDocIndex - MAXDOC_PAGE * nPageIndex
                End If

                RaiseEvent OpenDocument(objDocInfo(nDocIndex).address, nTabIndex)
            Else
                Me.EmptyFile()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the rows for nPageIndex, updates the count and page labels, and marks the row
    ''' matching nDocIndex as selected. It expects nPageIndex to be in range; GetPageNum clamps it
    ''' first.
    ''' </summary>
    Public Sub LoadDocListAtCurrentPage()
        Dim i As Integer
        Dim listIndex As Integer
        Try
            If objDocInfo.Length > 0 Then

                GetPageNum()
                GetDocNumAtPage(nPageIndex)

                ' Sized once the page length is known; CompleteOpenDoc later walks exactly
                ' nDocNumAtPage entries of this array.
                ReDim arrayBtn(nDocNumAtPage - 1)

                If objDocInfo.Length > 1 Then
                    lblDoc.Text = objDocInfo.Length & " Documents"
                Else
                    lblDoc.Text = objDocInfo.Length & " Document"
                End If

                lblPage.Text = (nPageIndex + 1) & " / " & nPageNum

                btnTimeOutRefresh.Visible = False

                HideRemoveButton()
                ' The remove button is hidden and the old rows dropped before rebuilding; the loop
                ' shows the button again only on the selected row.
                FlowLayoutPanel1.Controls.Clear()

                For i = 0 To nDocNumAtPage - 1
                    arrayBtn(i) = New NaIconButton()
                    arrayBtn(i).Margin = New Padding(0, 0, 0, 0)

                    arrayBtn(i).Width = Me.FlowLayoutPanel1.Width
                    arrayBtn(i).Height = 54
                    arrayBtn(i).Cursor = Cursors.Hand
                    arrayBtn(i).SetImage(G.Path.AppPath("\res\cloud\list_btn_on.png"), Nothing, G.Path.AppPath("\res\cloud\list_btn_down.png"), Nothing, Nothing, G.Path.AppPath("\res\cloud\list_btn_sel.png"))

                    Dim sf As New StringFormat()
                    sf.LineAlignment = StringAlignment.Center
                    ' The text is placed 50 pixels from the left inside a 240-by-54 box,
                    ' vertically centred, leaving room for the type icon.
                    arrayBtn(i).SetTextLocation(50, 0, 240, 54, sf)
                    arrayBtn(i).Font = New Font("Arial", 10, FontStyle.Bold)

                    If isAsc = True Then
                        listIndex = MAXDOC_PAGE * nPageIndex + i
                    Else
                        ' Descending mapping: with 25 documents, row 0 of page 0 is element 24 and
                        ' row 4 of page 2 is element 24 - 24 = 0.
                        listIndex = objDocInfo.Length - 1 - (MAXDOC_PAGE * nPageIndex + i)
                    End If

                    ' The name carries the element index so RemoveDocByKey can find the row with
                    ' RemoveByKey.
                    arrayBtn(i).Name = "obj_" & listIndex
                    arrayBtn(i).Text = objDocInfo(listIndex).title

                    arrayBtn(i).Tag = objDocInfo(listIndex).address
                    ' Chooses the icon from the extension string, matched exactly; anything
                    ' unlisted gets the web icon, and ebook uses a slightly smaller 15 by 17 size.
                    Select Case objDocInfo(listIndex).extension
                        Case "doc"
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\doc.png"), 18, 20)
                        Case "epub"
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\epub.png"), 18, 20)
                        Case "rtf"
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\rtf.png"), 18, 20)
                        Case "txt"
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\txt.png"), 18, 20)
                        Case "web"
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\web.png"), 18, 20)
                        Case "pdf"
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\pdf.png"), 18, 20)
                        Case "ebook"
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\ebook.png"), 15, 17)
                        Case Else
                            arrayBtn(i).SetIcon(G.Path.AppPath("res\icon\web.png"), 18, 20)
                    End Select

                    FlowLayoutPanel1.Controls.Add(arrayBtn(i))
                    ' A fresh handler is added for each new button; the old buttons are only
                    ' removed from the panel.
                    AddHandler arrayBtn(i).Click, AddressOf ClickDocListAtTabIndex

                    If listIndex = nDocIndex Then
                        arrayBtn(i).IsSelected = True

                        If isRemove = True Then
                            DockRemoveButton(i)
                        End If
                    End If
                Next
            Else
                Me.EmptyFile()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Treats the clicked button's TabIndex as its slot on the page, the same i used when the row
    ''' was built, and converts it to an element index with the current page and sort order.
    ''' </summary>
    Public Sub ClickDocListAtTabIndex(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim listIndex As Integer = 0

        If isAsc = True Then
            listIndex = MAXDOC_PAGE * nPageIndex + sender.tabIndex
        Else
            listIndex = objDocInfo.Length - 1 - (MAXDOC_PAGE * nPageIndex + sender.tabIndex)
        End If

        ' Selection does not change here; it moves only when the host calls CompleteOpenDoc with a
        ' success result.
        RaiseEvent OpenDocument(objDocInfo(listIndex).address, sender.tabIndex)
    End Sub

    ''' <summary>
    ''' Called by the host once an open request has finished. On success it stores the new element
    ''' index and highlights only that slot, moving the remove button when enabled; on failure the
    ''' earlier selection stays.
    ''' </summary>
    Public Sub CompleteOpenDoc(ByVal bIsSuccessful As Boolean, ByVal nTabIndex As Integer)

        If bIsSuccessful = True Then
            If isAsc = True Then
                nDocIndex = MAXDOC_PAGE * nPageIndex + nTabIndex
            Else
                nDocIndex = objDocInfo.Length - 1 - (MAXDOC_PAGE * nPageIndex + nTabIndex)
            End If

            For i As Integer = 0 To nDocNumAtPage - 1
                If nTabIndex = i Then
                    arrayBtn(i).IsSelected = True

                    If isRemove = True Then
                        DockRemoveButton(i)
                    End If
                Else
                    arrayBtn(i).IsSelected = False
                End If
            Next
        Else

        End If
    End Sub

#End Region

#Region "Button Action"

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Page changes only rebuild the rows; nDocIndex is kept, so the selection mark reappears
        ' only on the page that holds it.
        If nPageIndex > 0 Then
            nPageIndex -= 1

            LoadDocListAtCurrentPage()
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If nPageIndex < nPageNum - 1 Then
            nPageIndex += 1

            LoadDocListAtCurrentPage()
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RaiseEvent RefreshDocuments()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        RaiseEvent BackToLibrary()
    End Sub

#End Region

#Region "Add/Remove"

    ''' <summary>
    ''' Grows objDocInfo by one, stores the new entry at the end without an id, selects it and jumps
    ''' to the page that shows it.
    ''' </summary>
    Public Sub AddDoc(ByVal strExtension As String, ByVal strTitle As String, ByVal strAddress As String)
        ReDim Preserve objDocInfo(objDocInfo.Length)

        objDocInfo(objDocInfo.Length - 1).title = strTitle
        objDocInfo(objDocInfo.Length - 1).extension = strExtension
        objDocInfo(objDocInfo.Length - 1).address = strAddress

        nDocIndex = objDocInfo.Length - 1
        If isAsc = True Then
            nPageIndex = nDocIndex \ MAXDOC_PAGE
        Else
            ' The new element is always Length - 1, so in descending order this is 0: the newest
            ' entry sits on the first page.
            nPageIndex = (objDocInfo.Length - 1 - nDocIndex) \ MAXDOC_PAGE
        End If

        LoadDocListAtCurrentPage()
    End Sub

    ''' <summary>
    ''' Removes the selected document from the panel and from objDocInfo, picks a neighbour,
    ''' rebuilds the page and asks the host to open the neighbour, or shows the empty state when
    ''' nothing is left.
    ''' </summary>
    Public Sub RemoveDocByKey()
        Dim nTabIndex As Integer
        Try
            If objDocInfo.Length > 0 Then
                FlowLayoutPanel1.Controls.RemoveByKey("obj_" & nDocIndex)

                'modify nDocIndex base on current pageIndex
                RemoveAt(objDocInfo, nDocIndex)

                ' In ascending order the index stays where it is, now pointing at the element that
                ' followed, unless the removed one was last; then it moves to the new last
                ' element, or to 0 when the list is empty.
                If isAsc = True Then
                    If nDocIndex > objDocInfo.Length - 1 And objDocInfo.Length > 0 Then
                        nDocIndex = objDocInfo.Length - 1
                    ElseIf objDocInfo.Length = 0 Then
                        nDocIndex = 0
                    End If
                Else
                    ' In descending order, stepping down one element selects the row that was just
                    ' below the removed one.
                    If nDocIndex > 0 Then nDocIndex -= 1
                End If

                ' GetPageNum inside this call pulls nPageIndex back if the last page vanished; the
                ' slot below is then computed from that page.
                LoadDocListAtCurrentPage()

                nTabIndex = 0
                If isAsc = True Then
                    nTabIndex = nDocIndex - MAXDOC_PAGE * nPageIndex
                Else
                    nTabIndex = objDocInfo.Length - 1 - nDocIndex - MAXDOC_PAGE * nPageIndex
                End If

                If objDocInfo.Length > 0 Then
                    RaiseEvent OpenDocument(objDocInfo(nDocIndex).address, nTabIndex)
                Else
                    Me.EmptyFile()
                End If
            Else
                Me.EmptyFile()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns, through ByRef, a new array one element shorter. Index 2 of a 5-element array copies
    ''' elements 0-1, then elements 3-4 into positions 2-3. Out-of-range indexes throw before
    ''' anything is copied.
    ''' </summary>
    Public Sub RemoveAt(Of T)(ByRef arr As T(), ByVal index As Integer)
        Dim uBound = arr.GetUpperBound(0)
        Dim lBound = arr.GetLowerBound(0)
        ' For a zero-based array this is Length - 1, so outArr(arrLen - 1) holds exactly one
        ' element fewer than the input.
        Dim arrLen = uBound - lBound

        If index < lBound OrElse index > uBound Then
            Throw New ArgumentOutOfRangeException( _
            String.Format("Index must be from {0} to {1}.", lBound, uBound))
        End If

        'create an array 1 element less than the input array
        Dim outArr(arrLen - 1) As T
        'copy the first part of the input array
        Array.Copy(arr, 0, outArr, 0, index)
        'then copy the second part of the input array
        Array.Copy(arr, index + 1, outArr, index, uBound - index)

        arr = outArr
    End Sub

#End Region

    ''' <summary>
    ''' Retry after a timeout takes the same path as the normal refresh button: the host is asked to
    ''' reload the list.
    ''' </summary>
    Private Sub btnTimeOutRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeOutRefresh.Click
        RaiseEvent RefreshDocuments()
    End Sub

    ''' <summary>
    ''' Only raises RemoveDocument; the host is expected to call RemoveDocByKey to change the list.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        RaiseEvent RemoveDocument()
    End Sub
End Class
