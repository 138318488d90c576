''' <summary>
''' Drives a sign-up window. An agreement toggle gates the sign-up button, and the fields are
''' validated locally before two calls to G.APIV2: an email-existence check, then account creation.
''' The selectflag field holds the toggle state shared by the load and toggle handlers. Panel4
''' starts hidden and is shown only after a successful creation. Other handlers close this form and
''' open a login dialog, either straight away or through a delayed invoke.
''' </summary>
Public Class FrmSignup
    ''' <summary>
    ''' Mirrors the agreement toggle. SignBtn is enabled exactly when this is True; Load forces it
    ''' to False, overriding this initializer.
    ''' </summary>
    Dim selectflag As Boolean = True
    Private Sub frmsignup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ORs CS_DROPSHADOW into the existing class style rather than replacing it, so other style
        ' bits are kept. The change applies to the window class, not just this instance.
        WinAPI.SetClassLong(Me.Handle, WinAPI.GCL_STYLE, WinAPI.GetClassLong(Me.Handle, WinAPI.GCL_STYLE) Or WinAPI.CS_DROPSHADOW)
        CloseBtn.SetImage(G.Path.AppPath("res\login\close_on.png"), G.Path.AppPath("res\login\close_up.png"), G.Path.AppPath("res\login\close_down.png"), Nothing, Nothing, Nothing)
        SignBtn.SetImage(G.Path.AppPath("res\login\sign_on.png"), G.Path.AppPath("res\login\sign_up.png"), G.Path.AppPath("res\login\sign_down.png"), G.Path.AppPath("res\login\sign_dis.png"), Nothing, Nothing)
        Facebookbtn.SetImage(G.Path.AppPath("res\login\signupfb_on.png"), G.Path.AppPath("res\login\signupfb_up.png"), G.Path.AppPath("res\login\signupfb_down.png"), Nothing, Nothing, Nothing)
        kuangbtn.SetImage(G.Path.AppPath("res\login\kuang.png"), Nothing, Nothing, Nothing, Nothing, Nothing)
        CloseBtn.Cursor = Cursors.Hand
        SignBtn.Cursor = Cursors.Hand
        kuangbtn.Cursor = Cursors.Hand
        Facebookbtn.Cursor = Cursors.Hand
        ' Starts in the "not agreed" state. The button is disabled and the unticked image is set,
        ' so the first toggle click enables signing.
        Panel4.Visible = False
        selectflag = False
        SignBtn.Enabled = False
    End Sub
    Private Sub kuangbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kuangbtn.Click
        ' Flips state, image and SignBtn together so they never disagree. Example: False becomes
        ' True, showing kuang1.png and enabling SignBtn.
        If selectflag = True Then
            selectflag = False
            kuangbtn.SetImage(G.Path.AppPath("res\login\kuang.png"), Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Pumps pending messages so the new image paints before the button state changes.
            Application.DoEvents()
            SignBtn.Enabled = False
        Else
            selectflag = True
            kuangbtn.SetImage(G.Path.AppPath("res\login\kuang1.png"), Nothing, Nothing, Nothing, Nothing, Nothing)
            Application.DoEvents()
            SignBtn.Enabled = True
        End If
    End Sub
    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
    Private Sub SignBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignBtn.Click
        ' Checks run in order, and the first failure shows a message, focuses the offending box
        ' and exits. Every check compares trimmed text, so whitespace-only input counts as empty.
        If Trim(TextBox1.Text) = "" Then
            MsgBox("You must fill-in all of the fields.", MsgBoxStyle.SystemModal, "DallaRix")
            TextBox1.Focus()
            Exit Sub
        ElseIf Trim(TextBox2.Text) = "" Then
            MsgBox("You must fill-in all of the fields.", MsgBoxStyle.SystemModal, "DallaRix")
            TextBox2.Focus()
            Exit Sub
        ElseIf G.Utils.IsValidEmail(Trim(TextBox2.Text)) = False Then
            MsgBox("Please enter a valid email address.", MsgBoxStyle.SystemModal, "DallaRix")
            TextBox2.Focus()
            Exit Sub
        ElseIf Trim(TextBox3.Text) = "" Or Trim(TextBox4.Text) = "" Then
            MsgBox("You must fill-in all of the fields.", MsgBoxStyle.SystemModal, "DallaRix")
            TextBox3.Focus()
            Exit Sub
        ElseIf Trim(TextBox3.Text).Length < 3 Or Trim(TextBox4.Text).Length < 3 Then
            MsgBox("The password must be at least 3 characters long.", MsgBoxStyle.SystemModal, "DallaRix")
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox3.Focus()
            Exit Sub
        ElseIf Trim(TextBox3.Text) <> Trim(TextBox4.Text) Then
            MsgBox("Your passwords do not match. Please try again.", MsgBoxStyle.SystemModal, "DallaRix")
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox3.Focus()
            Exit Sub
        End If

        Dim sFetch As ClsAPIV2.CommonErrorStc

        ' The server check runs only after all local checks pass. A result of ERROR_USEREXIST
        ' stops before creation.
        sFetch = G.APIV2.User_CheckUserEmail(TextBox2.Text)

        If sFetch.rst = "ERROR_USEREXIST" Then
            MsgBox("Sorry, the email address is already registered.", MsgBoxStyle.SystemModal, "DallaRix")
            TextBox2.Focus()
            Exit Sub
        End If

        sFetch = G.APIV2.User_CreateUser(TextBox2.Text, TextBox3.Text, TextBox1.Text, "nr12")

        ' In VB string comparison, Nothing equals "". So both a null result and an empty result
        ' take the timeout branch, as does any unrecognised code.
        Select Case sFetch.rst
            Case Nothing
                MsgBox("Connection Timeout.", MsgBoxStyle.OkOnly, "DallaRix")
            Case "OK"
                ' Success keeps the form open and reveals Panel4 instead of closing.
                Panel4.Visible = True
                Exit Sub
            Case "ERROR_USEREXIST"
                MsgBox("Sorry, the email address is already registered.", MsgBoxStyle.OkOnly, "DallaRix")
                Exit Sub
            Case Else
                MsgBox("Connection Timeout.", MsgBoxStyle.OkOnly, "DallaRix")
        End Select


    End Sub

    Private Sub Facebookbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Facebookbtn.Click
        ' Closes this form first, then points FrmFbLogin's browser at the OAuth dialog before
        ' showing it modally.
        Me.Close()
        FrmFbLogin.WebBrowser1.Navigate("https://www.facebook.com/dialog/oauth/?client_id=YOUR_FACEBOOK_APP_ID&redirect_uri=https://www.facebook.com/connect/login_success.html")
        FrmFbLogin.ShowDialog()
    End Sub

    Private Sub frmsignup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Only a held left button starts a window drag, so other buttons do nothing here.
        If Control.MouseButtons = MouseButtons.Left Then
            WinAPI.DragForm(Me)
        End If
    End Sub

    Private Sub link_agreement_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles link_agreement.LinkClicked
        G.Utils.ProcessOpenFileOrDir("http://www.speechsoft.example/agreement.php")
    End Sub

    Private Sub linkLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkLogin.Click
        ' Closes this form and pumps messages before the login dialog is scheduled, so the two
        ' windows do not overlap.
        Me.Close()
        Application.DoEvents()

        G.Invoke.DelayInvoke(New MethodInvoker(AddressOf FrmLoginDelayInvoke), 10)
    End Sub
    ''' <summary>
    ''' Shared, so the delayed call does not depend on this closed instance. Any exception from
    ''' showing the dialog is reported in a message box instead of propagating.
    ''' </summary>
    Private Shared Sub FrmLoginDelayInvoke()
        Try
            FrmLogin.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
