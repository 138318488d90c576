Imports RalveRel.G
Imports System.Threading
Public Class ClsAccount

    ''' <summary>
    ''' Cached result of the cloud quota check; it is only meaningful once IsCheckQuota is True.
    ''' </summary>
    Private bIsOneYearLicense As Boolean = False
    ''' <summary>
    ''' Set once a quota check gets a non-null answer, after which IsOneYearLicense stops calling
    ''' the server. Nothing shown resets it, Logout included, so the cached answer outlives a change
    ''' of user.
    ''' </summary>
    Private IsCheckQuota As Boolean = False

    ''' <summary>
    ''' Writes every current Config login field into the "Active" section of settings.xml, whatever
    ''' its value, so blank fields overwrite what was stored before.
    ''' </summary>
    Public Sub SaveLogin()
        Config.SetXML(Path.ConfigPath("\settings.xml"), "Active", "logintype", Config.LoginType)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "Active", "Email", Config.UserEmail)
        ' The password is kept encrypted for this Windows user, so the file never holds it in clear.
        Config.SetXML(Path.ConfigPath("\settings.xml"), "Active", "Password", Convert.ToBase64String(System.Security.Cryptography.ProtectedData.Protect(Text.Encoding.UTF8.GetBytes(Config.UserPassword), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser)))
        Config.SetXML(Path.ConfigPath("\settings.xml"), "Active", "fbid", Config.FBId)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "Active", "fbinfo", Config.FBInfo)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "Active", "fbpic", Config.FBPicUrl)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "Active", "name", Config.UserName)
    End Sub

    ''' <summary>
    ''' The fields are blanked in memory first so that SaveLogin then wipes the stored credentials.
    ''' Only after that are the server and the listeners told of the logout.
    ''' </summary>
    Public Sub Logout()
        Config.LoginType = ""
        Config.UserEmail = ""
        Config.UserPassword = ""
        Config.FBId = ""
        Config.FBInfo = ""
        Config.FBPicUrl = ""
        Config.UserName = ""
        SaveLogin()
        APIV2.User_Logout()
        Notification.Post("NC_LoginStatus", "LS_LogoutSuccess")
    End Sub

    ''' <summary>
    ''' Returns True only when the "cloud" quota check answers "OK". A null rst returns False
    ''' without caching, so the next call asks the server again. Any other non-null answer is cached
    ''' as False.
    ''' </summary>
    Public Function IsOneYearLicense() As Boolean
        If IsCheckQuota = False Then
            Dim tmp As ClsAPIV2.UserCheckQuotaStc = APIV2.User_CheckQuota("cloud")
            If tmp.rst IsNot Nothing Then
                IsCheckQuota = True
                If tmp.rst = "OK" Then
                    bIsOneYearLicense = True
                    Return bIsOneYearLicense
                Else
                    bIsOneYearLicense = False
                    Return bIsOneYearLicense
                End If
            Else
                Return False
            End If
        End If
        Return bIsOneYearLicense
    End Function

    ''' <summary>
    ''' Credentials are handed to the API only for types "fb" and "email". Any other non-blank type
    ''' still calls User_Login. A blank type skips the whole login, and no status notification is
    ''' posted.
    ''' </summary>
    Public Sub Login()
        If Config.LoginType = "fb" Then
            APIV2.FillFBLoginInfo(Config.FBId, Config.UserName, Config.UserEmail, Config.FBPicUrl, Config.FBInfo)
        ElseIf Config.LoginType = "email" Then
            APIV2.FillNaCloudLoginInfo(Config.UserEmail, Config.UserPassword)
        End If

        If Trim(Config.LoginType) <> "" Then
            ' IsLogining is True only for the duration of the User_Login call between these two
            ' lines.
            IsLogining = True
            Notification.Post("NC_LoginStatus", "LS_LoginStart")
            Dim tmp As ClsAPIV2.UserLoginStc = APIV2.User_Login()
            IsLogining = False
            If tmp.rst IsNot Nothing Then
                ' Success requires rst to be exactly "OK". Only then is the login persisted, so a
                ' failed attempt leaves settings.xml unchanged.
                If tmp.rst = "OK" Then
                    IsLogin = True
                    SaveLogin()
                    Notification.Post("NC_LoginStatus", "LS_LoginSuccess")
                    ' Primes the quota cache before the UI callback, so the check inside it
                    ' usually reads the cached value. If this first check got no rst, the callback
                    ' queries the server again.
                    IsOneYearLicense()
                    ' The form changes go through the main thread, because Login itself may be
                    ' running on another thread.
                    Invoke.InvokeInMainThread(Sub()
                                                  If G.frm_Account IsNot Nothing Then
                                                      G.frm_Account.PictureBox1.Visible = False
                                                      G.frm_Account.LogoutBtn.Visible = True
                                                      G.frm_Account.Label3.Visible = True
                                                      G.frm_Account.linkMoreInfo.Visible = True
                                                      G.frm_Account.lblEmail.Visible = True
                                                      G.frm_Account.lblEmail.Text = Config.UserEmail

                                                      If IsOneYearLicense() Then
                                                          G.frm_Account.panelSubscription.Visible = False
                                                      Else
                                                          G.frm_Account.panelSubscription.Visible = True
                                                      End If

                                                  End If
                                                  ' The new thread only passes InitCloudControl(True)
                                                  ' back to the main thread. The cloud control
                                                  ' therefore starts outside this callback rather than
                                                  ' inside it.
                                                  Dim cloudThread As New Thread(Sub()
                                                                                    Invoke.InvokeInMainThread(Sub()
                                                                                                                  If CloudCtrl IsNot Nothing Then CloudCtrl.InitCloudControl(True)
                                                                                                              End Sub)
                                                                                End Sub)
                                                  cloudThread.Start()
                                              End Sub)
                Else
                    ' Reached when the server gives a non-"OK" answer. A null rst takes the else
                    ' branch below with the same result.
                    IsLogin = False
                    Notification.Post("NC_LoginStatus", "LS_LoginFailed")
                End If
            Else
                IsLogin = False
                Notification.Post("NC_LoginStatus", "LS_LoginFailed")
            End If

        End If
    End Sub

End Class
