''' <summary>
''' Login window that saves the typed email and password into the shared G.Config and runs
''' G.Account.Login on a background thread. It then returns to the UI thread, which closes the form
''' when G.IsLogin is set and shows G.Msg_LoginFailed otherwise. Other controls open a browser-based
''' login dialog, a password-reset page or the signup dialog. The form can also be dragged by its
''' body.
''' </summary>
Public Class FrmLogin
    Public Sub New()
        InitializeComponent()
        ' LoginBtn has no Handles clause, so this line is its only subscription; adding Handles as
        ' well would run the login twice per click.
        AddHandler LoginBtn.Click, AddressOf LoginBtn_Click
    End Sub

    Private Sub frmlogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ORs the drop-shadow bit into the existing class style, so the style bits already set are
        ' kept.
        WinAPI.SetClassLong(Me.Handle, WinAPI.GCL_STYLE, WinAPI.GetClassLong(Me.Handle, WinAPI.GCL_STYLE) Or WinAPI.CS_DROPSHADOW)

        closebtn.SetImage(G.Path.AppPath("res\login\close_on.png"), G.Path.AppPath("res\login\close_up.png"), G.Path.AppPath("res\login\close_down.png"))

        LoginBtn.SetImage(G.Path.AppPath("res\login\login_on.png"), G.Path.AppPath("res\login\login_up.png"), G.Path.AppPath("res\login\login_down.png"))

        facebookbtn.SetImage(G.Path.AppPath("res\login\loginfb_on.png"), G.Path.AppPath("res\login\loginfb_up.png"), G.Path.AppPath("res\login\loginfb_down.png"))

        closebtn.Cursor = Cursors.Hand
        LoginBtn.Cursor = Cursors.Hand
        facebookbtn.Cursor = Cursors.Hand
    End Sub

    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Logs in with the typed email and password on a worker thread; the form closes on success.
    ''' </summary>
    Private Sub LoginBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only the email is trimmed, so a whitespace-only email is rejected but a password of
        ' spaces passes.
        If Trim(TextBox1.Text) = "" Or TextBox2.Text = "" Then
            MsgBox("You must fill-in all of the fields.", MsgBoxStyle.SystemModal, "DallaRix")
            Exit Sub
        End If
        ' Login takes no arguments and reads the credentials from G.Config, so they must be stored
        ' before the thread starts.
        G.Config.LoginType = "email"
        G.Config.UserEmail = Trim(TextBox1.Text)
        G.Config.UserPassword = TextBox2.Text
        ' Disabling the button blocks a second concurrent login; the UI-thread callback re-enables
        ' it on both success and failure.
        LoginBtn.Enabled = False
        Dim t As New Threading.Thread(Sub()
                                          G.Account.Login()
                                          ' Controls may only be touched on the UI thread, so the
                                          ' result is handled through InvokeInMainThread.
                                          G.Invoke.InvokeInMainThread(Sub()
                                                                          LoginBtn.Enabled = True
                                                                          If G.IsLogin Then
                                                                              Me.Close()
                                                                          Else
                                                                              MsgBox(G.Msg_LoginFailed, MsgBoxStyle.OkOnly, "DallaRix")
                                                                          End If
                                                                      End Sub)
                                      End Sub)
        t.Start()
    End Sub

    Public Sub AuthFailed()
        MsgBox("Authorization failed.", MsgBoxStyle.OkOnly, "DallaRix")

    End Sub

    Private Sub facebookbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles facebookbtn.Click
        FrmFbLogin.WebBrowser1.Navigate("https://www.facebook.com/dialog/oauth/?client_id=YOUR_FACEBOOK_APP_ID&redirect_uri=https://www.facebook.com/connect/login_success.html")
        ' ShowDialog blocks until the dialog closes; the browser is navigated first so the page is
        ' already loading when it appears.
        FrmFbLogin.ShowDialog()


    End Sub

    Private Sub frmlogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            ' Lets a left-button press anywhere on the form's own surface move the window.
            WinAPI.DragForm(Me)
        End If
    End Sub

    Private Sub linkForgot_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkForgot.LinkClicked
        G.Utils.ProcessOpenFileOrDir("http://www.textvoice.example/resetpassword/resetpasswordsendEmail.php")
    End Sub


    Private Sub linkSignUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkSignUp.Click
        Me.Close()
        ' Pending messages are processed so the login window is gone before the delayed call opens
        ' the signup dialog; any exception from that dialog is shown as a message.
        Application.DoEvents()
        G.Invoke.DelayInvoke(Sub()

                                 Try
                                     FrmSignup.ShowDialog()
                                 Catch ex As Exception
                                     MsgBox(ex.Message)
                                 End Try

                             End Sub, 10)
    End Sub
End Class
