''' <summary>
''' Sign up, log in, view the account and log out, against the API stand-in; and the protocol's own
''' branches, against a scripted server.
''' </summary>
Public Class AccountTests
    Private Shared ReadOnly Email As String = "reader" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@mail.com"

    ''' <summary>
    ''' Polls the open forms on the UI thread until one of type T is visible; the assertion fails
    ''' the test if none appears within WaitFor's 20 seconds.
    ''' </summary>
    Private Shared Function Form(Of T As Form)() As T
        Dim f As T = Nothing
        Assert.True(App.WaitFor(Function()
                                    f = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                    Return f IsNot Nothing AndAlso f.Visible
                                End Function))
        Return f
    End Function

    Private Shared Function SignUp(name As String, mail As String) As FrmSignup
        ' Post, not Run, because the login dialog opens modally and Run would block until it
        ' closed.
        App.Post(Sub() App.Click(G.frm_Main.btnLogin))
        Dim l As FrmLogin = Form(Of FrmLogin)()
        App.Run(Sub() App.Click(l.linkSignUp))
        Dim s As FrmSignup = Form(Of FrmSignup)()
        App.Post(Sub()
                     s.TextBox1.Text = name
                     s.TextBox2.Text = mail
                     s.TextBox3.Text = "secret"
                     s.TextBox4.Text = "secret"
                     App.Click(s.kuangbtn)
                     App.Click(s.SignBtn)
                 End Sub)
        Return s
    End Function

    <Fact>
    Public Sub SignUpLogInViewTheAccountAndLogOut()
        Dim s As FrmSignup = SignUp("Reader", Email)
        Assert.True(App.WaitFor(Function() s.Panel4.Visible))
        App.Run(Sub() s.Close())

        App.Post(Sub() App.Click(G.frm_Main.btnLogin))
        Dim l As FrmLogin = Form(Of FrmLogin)()
        App.Post(Sub()
                     l.TextBox1.Text = Email
                     l.TextBox2.Text = "wrong"
                     App.Click(l.LoginBtn)
                 End Sub)
        ' Answer presses OK on the message box and returns its text; the login form stays open, so
        ' the right password is then tried on the same form.
        Assert.Equal(G.Msg_LoginFailed, App.Answer("OK"))
        App.Post(Sub()
                     l.TextBox2.Text = "secret"
                     App.Click(l.LoginBtn)
                 End Sub)
        ' The login's cloud list has opened its document, so the log-out below does not read the list at the same time.
        Assert.True(App.WaitFor(Function() G.IsLogin And G.frm_Main.btnLogin.Direction = 0 And Not l.Visible And G.CloudCtrl.ReadingState))
        Dim settings As String = G.Path.ConfigPath("\settings.xml")
        Assert.Equal(Email, G.Config.LoadXML(settings, "Active", "Email", ""))
        Assert.Equal("email", G.Config.LoadXML(settings, "Active", "logintype", ""))
        ' The email and the login type are stored, but the password never appears as plain text in
        ' the file.
        Assert.DoesNotContain("secret", IO.File.ReadAllText(settings))

        App.Post(Sub() App.Click(G.frm_Main.btnLogin))
        Dim a As FrmAccount = Form(Of FrmAccount)()
        Assert.True(App.Run(Function() a.lblEmail.Text = Email And a.panelSubscription.Visible))
        App.Run(Sub() App.Click(a.LogoutBtn))
        Assert.True(App.WaitFor(Function() Not G.IsLogin And G.frm_Main.btnLogin.Direction = 1))
        ' The default "x" makes this fail if LoadXML falls back to its default.
        Assert.Equal("", G.Config.LoadXML(settings, "Active", "Email", "x"))
    End Sub

    <Fact>
    Public Sub SignUpWithARegisteredEmailIsRefused()
        Dim api As New ClsAPIV2
        ' The address is registered through the API first, so the form's sign-up meets an existing
        ' account.
        api.User_CreateUser("x" & Email, "secret", "Other", "nr12")
        Dim s As FrmSignup = SignUp("Other", "x" & Email)
        Assert.Equal(G.Msg_EmailExist, App.Answer("OK"))
        App.Run(Sub() s.Close())
    End Sub
End Class
