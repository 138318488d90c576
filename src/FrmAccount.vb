' Shows the account window and switches its controls between a signed-out view and a signed-in
' view that displays the user's email. It also lets the user close the window, sign out or open
' web pages. Load reads shared state from G (the login flag, config and account) to decide what is
' visible. Logout clears that state and refreshes the cloud document list before the window
' closes.
Option Strict Off
Public Class FrmAccount

    Private Sub frmAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next

        Call WinAPI.SetClassLong(Me.Handle, WinAPI.GCL_STYLE, WinAPI.GetClassLong(Me.Handle, WinAPI.GCL_STYLE) Or WinAPI.CS_DROPSHADOW)

        closebtn.SetImage(G.Path.AppPath("res\login\close_on.png"), G.Path.AppPath("res\login\close_up.png"), G.Path.AppPath("res\login\close_down.png"))
        LogoutBtn.SetImage(G.Path.AppPath("res\login\log_on.png"), G.Path.AppPath("res\login\log_up.png"), G.Path.AppPath("res\login\log_down.png"))

        ' When signed out, only the picture is shown, and the logout button, the email, the info
        ' link and the subscription panel are hidden.
        If G.IsLogin = False Then
            LogoutBtn.Visible = False
            Label3.Visible = False
            panelSubscription.Visible = False
            linkMoreInfo.Visible = False
            lblEmail.Visible = False
            PictureBox1.Visible = True
        Else
            PictureBox1.Visible = False
            LogoutBtn.Visible = True
            Label3.Visible = True
            linkMoreInfo.Visible = True
            lblEmail.Visible = True
            lblEmail.Text = G.Config.UserEmail

            ' The subscription panel appears only for signed-in users whose account is not a
            ' one-year license.
            If G.Account.IsOneYearLicense Then
                panelSubscription.Visible = False
            Else
                panelSubscription.Visible = True
            End If

        End If

    End Sub

    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub LogoutBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutBtn.Click
        ' Sign-out clears the shared login flag, ends the account session and forces a refresh of
        ' the cloud document list, then closes this window.
        G.IsLogin = False
        G.Account.Logout()
        G.CloudCtrl.DocList1_RefreshDocuments(True)
        Me.Close()
    End Sub

    Private Sub linkMoreInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMoreInfo.LinkClicked
        G.Utils.ProcessOpenFileOrDir("http://www.tts-vendor.example/userinfo.php")
    End Sub

    Private Sub LinkCheckOut_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCheckOut.LinkClicked

        G.Utils.ProcessOpenFileOrDir("http://www.tts-vendor.example/order_information.php#cloud")
    End Sub

End Class
