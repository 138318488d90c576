' Runs a Facebook sign-in inside an embedded browser. When the browser lands on the success page
' with a code, the code is traded for an access token and the profile JSON is fetched into
' G.Config. The account login then starts on a background thread. The fbcode and fbauthtoken
' fields carry each step's result into the next, so the steps must run in this order.
Option Strict Off
Public Class FrmFbLogin

    ''' <summary>
    ''' Field names match the profile JSON keys so Json.NET can fill them, and nested values are
    ''' kept as Object.
    ''' </summary>
    Public Structure fbinfo
        Dim id As String
        Dim name As String
        Dim first_name As String
        Dim last_name As String
        Dim link As String
        Dim birthday As String
        Dim hometown As Object
        Dim location As Object
        Dim favorite_teams As Object
        Dim favorite_athletes As Object
        Dim education As Object
        Dim gender As String
        Dim email As String
        Dim timezone As String
        Dim locale As String
        Dim languages As Object
        Dim verified As String
        Dim updated_time As String
    End Structure
    Dim fbresult As fbinfo
    Dim fbcode As String = ""
    Dim fbauthtoken As String = ""

    Public Sub New()
        InitializeComponent()
        AddHandler WebBrowser1.DocumentCompleted, AddressOf WebBrowser1_DocumentCompleted
    End Sub

    ''' <summary>
    ''' When Facebook redirects to login_success.html with a code, the code is exchanged for a
    ''' token, the profile is read, and the Facebook login starts on a worker thread.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        If Not e.Url.AbsoluteUri.Contains("login_success.html?code=") Then Exit Sub
        ' Keeps everything after "code=" in the query, so "?code=abc" gives "abc".
        fbcode = e.Url.Query.Substring(e.Url.Query.IndexOf("code=") + 5)
        getaccess()
        getfbinfo()
        ' Stops when no token was obtained, because getaccess has already shown the failure
        ' message.
        If fbauthtoken = "" Then Exit Sub
        ' Parses the profile JSON that getfbinfo stored in G.Config.FBInfo.
        fbresult = Newtonsoft.Json.JsonConvert.DeserializeObject(Of fbinfo)(G.Config.FBInfo)
        G.Config.LoginType = "fb"
        G.Config.FBId = fbresult.id
        G.Config.UserName = fbresult.name
        G.Config.UserEmail = fbresult.email
        G.Config.FBPicUrl = "https://graph.facebook.com/" & fbresult.id & "/picture"
        Me.Close()
        ' Login runs on a new thread after this form closes, so the UI thread does not wait for
        ' it.
        Dim t As New Threading.Thread(AddressOf G.Account.Login)
        t.Start()
    End Sub

    Private Sub getaccess()
        Dim client As Net.WebClient = New Net.WebClient
        Dim url As String
        Dim json As String

        url = "https://graph.facebook.com/oauth/access_token?"
        url += "&client_id=YOUR_FACEBOOK_APP_ID"
        url += "&redirect_uri=https://www.facebook.com/connect/login_success.html"
        url += "&client_secret=YOUR_FACEBOOK_APP_SECRET"
        url = url & "&code=" & fbcode

        json = client.DownloadString(url)

        ' Splits the response into key=value pairs on "&" and keeps the access_token value, so
        ' "access_token=T&expires=60" gives "T".
        For Each i In json.Split("&")
            Dim x() As String = i.Split("=")
            If x.Length > 1 And x(0) = "access_token" Then
                fbauthtoken = x(1)
            End If
        Next


        If fbauthtoken = "" Then
            MsgBox("Authorization failed.", MsgBoxStyle.OkOnly, "DallaRix")
        End If

    End Sub

    Private Sub getfbinfo()

        ' Fetches the profile only when a token exists, and stores the raw JSON in config for the
        ' caller to parse.
        If fbauthtoken <> "" Then
            Dim client As Net.WebClient = New Net.WebClient
            G.Config.FBInfo = client.DownloadString("https://graph.facebook.com/me?access_token=" & fbauthtoken)
        End If

    End Sub

End Class
