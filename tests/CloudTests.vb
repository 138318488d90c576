''' <summary>
''' The cloud documents panel against the API stand-in: list, read, edit, web view, upload, delete.
''' Each test logs in a new account and ends logged out on the My Documents panel.
''' </summary>
Public Class CloudTests

    ''' <summary>
    ''' Logs in as the saved login does at start, and waits until the account's list has been read.
    ''' </summary>
    Private Shared Sub LogIn()
        App.Run(Function() G.IsLogin)
        Dim email As String = "cloud" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@mail.com"
        G.APIV2.User_CreateUser(email, "secret", "Cloud", "nr12")
        G.Config.LoginType = "email"
        G.Config.UserEmail = email
        G.Config.UserPassword = "secret"
        G.Account.Login()
        Assert.True(App.WaitFor(Function() Rows().Count = 3 And G.CloudCtrl.ReadingState))
    End Sub

    ''' <summary>
    ''' Logs out in the account view, which refreshes the list into its not-logged-in view.
    ''' </summary>
    Private Shared Sub LogOut()
        App.Post(Sub() App.Click(G.frm_Main.btnLogin))
        Assert.True(App.WaitFor(Function() G.frm_Account IsNot Nothing AndAlso G.frm_Account.Visible))
        App.Run(Sub() App.Click(G.frm_Account.LogoutBtn))
        Assert.True(App.WaitFor(Function() Not G.IsLogin And Rows().Count = 0 And G.CloudCtrl.DocList1.lblDoc.Text = ""))
    End Sub

    ''' <summary>
    ''' A client of a server that does not answer.
    ''' </summary>
    Private Shared Function Offline() As ClsAPIV2
        Dim stand = Environment.GetEnvironmentVariable("NR12_API")
        Environment.SetEnvironmentVariable("NR12_API", "http://127.0.0.1:18615/")
        Offline = New ClsAPIV2
        Environment.SetEnvironmentVariable("NR12_API", stand)
    End Function

    Private Shared Function Rows() As List(Of Control)
        Return G.CloudCtrl.DocList1.FlowLayoutPanel1.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is NaIconButton).ToList()
    End Function

    Private Shared Sub Choose(b As Control)
        App.Run(Sub()
                    App.Hover(G.frm_Main.btnSwitch)
                    App.Click(b)
                End Sub)
    End Sub

    Private Shared Sub ShowCloudPanel(count As Integer)
        Choose(G.frm_Main.cloudydocbtn)
        Assert.True(App.WaitFor(Function() G.frm_Main.plMain.Controls.Contains(G.CloudCtrl) And Rows().Count = count And G.CloudCtrl.ReadingState))
    End Sub

    <Fact>
    Public Sub TheListShowsTheDocumentsAndItsTimeOutAndLoggedOutViews()
        LogIn()
        ShowCloudPanel(3)
        Assert.Equal({"Welcome to DallaRix", "Using the cloud", "A short story"}, App.Run(Function() Rows().Select(Function(r) r.Text).ToArray()))
        Dim api As ClsAPIV2 = G.APIV2
        G.APIV2 = Offline()
        App.Run(Sub() App.Click(G.CloudCtrl.DocList1.btnRefresh))
        Assert.True(App.WaitFor(Function() G.CloudCtrl.DocList1.btnTimeOutRefresh.Visible And Rows().Count = 0 And Not G.frm_Main.btnPlay.Enabled))
        G.APIV2 = api
        App.Run(Sub() App.Click(G.CloudCtrl.DocList1.btnTimeOutRefresh))
        Assert.True(App.WaitFor(Function() Rows().Count = 3 And G.frm_Main.btnPlay.Enabled))
        LogOut()
        Assert.True(App.Run(Function() G.CloudCtrl.panelBox.Visible And Not G.CloudCtrl.panel.Visible And Not G.frm_Main.btnPlay.Enabled))
        Choose(G.frm_Main.docbtn)
    End Sub

    <Fact>
    Public Sub ARowIsReadAloudOpenedOnTheWebAndEditedAsALocalCopy()
        LogIn()
        LogOut()
        Choose(G.frm_Main.cloudydocbtn)
        LogIn()
        App.Run(Sub() App.Click(Rows()(2)))
        Assert.True(App.WaitFor(Function() G.CloudCtrl.panel.Text.StartsWith("Once upon a time") And G.frm_Main.btnPlay.Enabled))
        ' X shows the text box, though the logins filled and emptied it before the panel was on the form.
        Dim box As IntPtr = App.Run(Function() G.CloudCtrl.panel.Handle)
        Dim x = Process.Start(New ProcessStartInfo("xwininfo", "-id " & box.ToInt64()) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.Contains("IsViewable", x.StandardOutput.ReadToEnd())
        App.Run(Sub() App.Click(G.frm_Main.btnPlay))
        Assert.True(App.WaitFor(Function() G.Config.IsReading))
        App.Run(Sub() App.Click(G.frm_Main.btnStop))
        Assert.True(App.WaitFor(Function() Not G.Config.IsReading))

        Dim opened As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "opened")
        File.WriteAllText(opened & ".sh", "echo ""$1"" >> " & opened)
        Environment.SetEnvironmentVariable("BROWSER", "sh " & opened & ".sh")
        App.Run(Sub() App.Click(G.CloudCtrl.btnDuee))
        Assert.True(App.WaitFor(Function() File.Exists(opened)))
        App.Run(Sub() App.Click(G.CloudCtrl.btnShare))
        Assert.True(App.WaitFor(Function() File.ReadAllLines(opened).Length = 2))
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
        Assert.StartsWith("http://www.reader-books.example/index.php?bookid=e0000003-", File.ReadAllLines(opened)(0))
        Assert.StartsWith("http://www.reader-books.example/nr_share.php?bookid=e0000003-", File.ReadAllLines(opened)(1))

        App.Post(Sub() App.Click(G.CloudCtrl.btnDownload))
        Assert.Equal(G.Msg_WantToEditDoc, App.Answer("OK"))
        Assert.True(App.WaitFor(Function() G.frm_Main.plMain.Controls.Contains(G.DocsCtrl) And G.DocsCtrl.rchtext.Text.StartsWith("Once upon a time") And G.DocsCtrl.MyDocL.objDocInfo.Last.title = "A short story"))
        LogOut()
    End Sub

    ''' <summary>
    ''' Adds a saved text file to My Documents and uploads it with UploadBtn.
    ''' </summary>
    Private Shared Sub Upload()
        Dim f As String = G.Path.ConfigPath("\Documents\upload me.txt")
        File.WriteAllText(f, "Text that goes to the cloud.")
        App.Post(Sub()
                     G.DocsCtrl.MyDocL.AddDoc("txt", "upload me", f)
                     G.DocsCtrl.old_filetext = G.DocsCtrl.rchtext.Text
                     App.Click(G.DocsCtrl.UploadBtn)
                 End Sub)
        Assert.Equal(G.Msg_WantToUploadDoc, App.Answer("Yes"))
    End Sub

    ''' <summary>
    ''' The upload panel shows and the wait window's modal loop has ended, so a click no longer
    ''' runs inside it, where the next open could not show the wait window again.
    ''' </summary>
    Private Shared Function UploadPanelShown() As Boolean
        Return G.frm_Main.uploadPanel.Visible And Not RalveRel.My.MyProject.Forms.FrmWait.IsHandleCreated
    End Function

    <Fact>
    Public Sub AnUploadBecomesACloudDocumentThatCanBeDeleted()
        LogIn()
        Upload()
        Assert.True(App.WaitFor(AddressOf UploadPanelShown))
        App.Run(Sub() App.Click(G.frm_Main.btnCloseInUpload))
        Assert.True(App.Run(Function() Not G.frm_Main.uploadPanel.Visible And G.frm_Main.plMain.Controls.Contains(G.DocsCtrl)))
        Upload()
        Assert.True(App.WaitFor(AddressOf UploadPanelShown))
        App.Run(Sub() App.Click(G.frm_Main.btnOpenInUpload))
        Assert.True(App.WaitFor(Function() Not G.frm_Main.uploadPanel.Visible And G.frm_Main.plMain.Controls.Contains(G.CloudCtrl) And Rows().Count = 5))
        App.Run(Sub() App.Click(Rows()(0)))
        Assert.True(App.WaitFor(Function() G.CloudCtrl.panel.Text = "Text that goes to the cloud." And G.CloudCtrl.ReadingState))
        App.Post(Sub() App.Click(G.CloudCtrl.btnRemove))
        Assert.Equal(G.Msg_WantToDeleteDoc, App.Answer("Yes"))
        Assert.True(App.WaitFor(Function() Rows().Count = 4))
        Assert.Single(G.APIV2.User_GetMixedArtList().list)
        LogOut()
        Choose(G.frm_Main.docbtn)
    End Sub

    <Fact>
    Public Sub AnUploadTheServerDoesNotTakeShowsItsToast()
        Dim api As ClsAPIV2 = G.APIV2
        G.APIV2 = Offline()
        Upload()
        Assert.True(App.WaitFor(Function() G.frm_Main.Controls.OfType(Of Panel).Any(Function(p) p.Controls.Count > 0 AndAlso p.Controls(0).Text = "Upload failed. Please try again.")))
        G.APIV2 = api
    End Sub
End Class
