Imports Newtonsoft
Imports Amazon
Imports Amazon.S3
Imports Amazon.S3.Model
Imports System.Guid

''' <summary>
''' The shared state is api_base and s3client. Every public call goes through the same BaseAPI
''' instance, so a token refreshed during one call is reused by later calls.
''' </summary>
Public Class ClsAPIV2

    ''' <summary>
    ''' Holds connection settings and tokens for one client and owns the retry logic. Its fields
    ''' persist between calls for as long as the outer instance lives.
    ''' </summary>
    Private Class BaseAPI
        ''' <summary>
        ''' Compared with the whole response body by exact string equality in Api and
        ''' RefreshUserToken. A body carrying the same code with extra whitespace or extra fields is
        ''' not treated as a token error.
        ''' </summary>
        Private Const ERROR_INVALIDREQUESTTOKEN As String = "{""rst"":""ERROR_INVALIDREQUESTTOKEN""}"
        Private Const ERROR_INVALIDUSERTOKEN As String = "{""rst"":""ERROR_INVALIDUSERTOKEN""}"

        ''' <summary>
        ''' Result of Api: type is the response Content-type header and rst is the raw body. A
        ''' default value, with type Nothing, means the call failed on every try. StringifyApiRst
        ''' and TTS_TTS test type for that.
        ''' </summary>
        Public Structure ApiRst
            Public type As String
            Public rst As Byte()
        End Structure

        ''' <summary>
        ''' Login fields sent to user/login when the last prepared login kind is "fb". The info
        ''' field holds the Base64 form of the UTF-8 text given to FillFBLoginInfo.
        ''' </summary>
        Private Structure FBLoginStc
            Public source As String
            Public sourceid As String
            Public email As String
            Public info As String
        End Structure
        ''' <summary>
        ''' Login fields sent for every kind other than "fb". They are kept between calls so
        ''' RefreshUserToken can log in again without asking for them.
        ''' </summary>
        Private Structure NaCloudLoginStc
            Public source As String
            Public email As String
            Public password As String
        End Structure
        ''' <summary>
        ''' Shape of the auth/requesttoken reply. The rst field must equal the text "true" for the
        ''' token to be accepted.
        ''' </summary>
        Private Structure RequestTokenStc
            Public rst As String
            Public requesttoken As String
        End Structure
        ''' <summary>
        ''' Shape of the user/login reply. The last one parsed is kept in _lastusertokenstc, so
        ''' User_Login can report its rst and info even when the login fails.
        ''' </summary>
        Public Structure UserTokenStc
            Public rst As String
            Public usertoken As String
            Public info As String
        End Structure

        Private Property _appid As String
        Private Property _appsecret As String
        Private Property _defaulttimeout As Integer
        Private Property _basever As String
        Private Property _baseurl As String

        ''' <summary>
        ''' Each of these is added to an Api request when it is set. A usertoken takes precedence:
        ''' recognkey is sent only while there is no user token.
        ''' </summary>
        Public Property RequestToken As String = Nothing
        Public Property UserToken As String = Nothing
        Public Property RecognKey As String = Nothing
        Private _fbloginstc As FBLoginStc
        Private _nacloudloginstc As NaCloudLoginStc
        ''' <summary>
        ''' Built from the login kind and id, e.g. "fb." &amp; "123" gives "fb.123". It becomes
        ''' RecognKey only after a login succeeds, so a failed login leaves the previous key in
        ''' place.
        ''' </summary>
        Private _loginprepareRecognKey As String
        ''' <summary>
        ''' Empty until a Fill...LoginInfo call. RefreshUserToken reads it to choose which login
        ''' fields to send, and treats empty as no prepared login.
        ''' </summary>
        Private lastLoginType As String = ""

        ''' <summary>
        ''' Stored as plain Delegate and run through DynamicInvoke with no arguments, so each
        ''' callback must take no parameters.
        ''' </summary>
        Private _logincb, _logoutcb As [Delegate]
        Private _begintipcb, _endtipcb As [Delegate]

        ''' <summary>
        ''' Must run before Api or either refresh, since every URL is built as BaseUrl &amp; BaseVer
        ''' &amp; path. For example, with the defaults, user/login is posted to BaseUrl &amp; "v2/"
        ''' &amp; "user/login". This means BaseVer needs its trailing slash.
        ''' </summary>
        Public Sub Init(AppID As String, AppSecret As String, _
                        Optional DefaultTimeOut As Integer = 30000, Optional BaseVer As String = "v2/", Optional BaseUrl As String = "https://api.example/")
            _appid = AppID : _appsecret = AppSecret : _defaulttimeout = DefaultTimeOut
            _basever = BaseVer : _baseurl = BaseUrl
        End Sub
        ''' <summary>
        ''' Posts params and returns the body with its content type, making at most three tries. A
        ''' try is repeated only after a token error. The first ERROR_INVALIDREQUESTTOKEN triggers
        ''' RefreshRequestToken, and the first ERROR_INVALIDUSERTOKEN triggers RefreshUserToken. A
        ''' second error of the same kind, a failed refresh, a missing body, a body starting with
        ''' "Error" or a short audio body all end the loop and return a default ApiRst. BeginTip and
        ''' EndTip bracket the call on every exit path.
        ''' </summary>
        Public Function Api(path As String, params As System.Collections.Specialized.NameValueCollection) As ApiRst
            BeginTip()
            ' One client serves all tries. Its ResponseHeaders are read after UploadValues to tell
            ' an audio reply from a text one.
            Dim wc As New ClsWebClient : wc.timeOutms = _defaulttimeout : wc.Encoding = Text.Encoding.UTF8
            Dim requesttokenfailed As Boolean = False
            Dim usertokenfailed As Boolean = False
            ' Three passes allow one request-token refresh and one user-token refresh before a
            ' final attempt. For example, pass 0 gets the request-token error, pass 1 gets the
            ' user-token error, and pass 2 succeeds.
            For i As Integer = 0 To 2
                ' A Nothing collection is replaced so that tokens can be added. Otherwise the
                ' tokens are written into the caller's own collection.
                If params Is Nothing Then params = New System.Collections.Specialized.NameValueCollection()
                ' Set again on each try, so a retry carries the token a refresh has just got.
                If RequestToken IsNot Nothing Then params.Set("requesttoken", RequestToken)
                If UserToken IsNot Nothing Then
                    params.Set("usertoken", UserToken)
                Else
                    ' Add is used only when the caller gave no recognkey. This keeps an explicit
                    ' value and stops repeated passes from adding a second entry.
                    If RecognKey IsNot Nothing And params.Get("recognkey") Is Nothing Then params.Add("recognkey", RecognKey)
                End If
                Dim bytesresult() As Byte = Nothing
                ' A failed post is only printed here. bytesresult stays Nothing, and the checks
                ' below then end the loop.
                Try
                    bytesresult = wc.UploadValues(_baseurl & _basever & path, params)
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try
                ' When ResponseHeaders is Nothing, this pass neither returns nor exits, so the
                ' loop simply tries again, up to the three-pass limit.
                If wc.ResponseHeaders IsNot Nothing Then
                    If wc.ResponseHeaders.Get("Content-type") = "audio/mp3" Then
                        If bytesresult IsNot Nothing Then
                            ' An audio body of 100 bytes or fewer is not returned as audio. It
                            ' ends the loop, and the caller gets a default ApiRst.
                            If bytesresult.Length > 100 Then
                                Dim result As New ApiRst() With {
                                    .type = "audio/mp3", .rst = bytesresult
                                }
                                EndTip()
                                Return result
                            Else
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                    Else
                        If bytesresult IsNot Nothing Then
                            Dim strresult As String = Text.Encoding.UTF8.GetString(bytesresult)
                            ' The match must be exact. A refreshed token is picked up by the
                            ' params.Set at the top of the next pass.
                            If strresult = ERROR_INVALIDREQUESTTOKEN Then
                                If Not requesttokenfailed Then
                                    requesttokenfailed = True
                                    If Not RefreshRequestToken() Then Exit For
                                Else
                                    Exit For
                                End If
                            ElseIf strresult = ERROR_INVALIDUSERTOKEN Then
                                ' RefreshUserToken may show a message and end the application if a
                                ' user token was already obtained since the last logout.
                                If Not usertokenfailed Then
                                    usertokenfailed = True
                                    If Not RefreshUserToken() Then Exit For
                                Else
                                    Exit For
                                End If
                            Else
                                ' Any other text starting with "Error" counts as a failure.
                                ' Everything else, including JSON whose rst is not OK, is returned
                                ' for the caller to judge.
                                If strresult.StartsWith("Error") Then
                                    Exit For
                                Else
                                    Dim result As New ApiRst() With {
                                        .type = wc.ResponseHeaders.Get("Content-type"), .rst = bytesresult
                                    }
                                    EndTip()
                                    Return result
                                End If
                            End If
                        Else
                            Exit For
                        End If
                    End If
                End If
            Next
            EndTip()
            Return Nothing
        End Function

        ''' <summary>
        ''' Each callback is run with no arguments at the start and end of every Api call. Either
        ''' may be Nothing.
        ''' </summary>
        Public Sub SetDefaultTip(begincb As [Delegate], endcb As [Delegate])
            _begintipcb = begincb : _endtipcb = endcb
        End Sub
        ''' <summary>
        ''' RefreshUserToken runs logincb when no login kind has been set, and then requires
        ''' lastLoginType to be non-empty. The callback must therefore end up calling a
        ''' Fill...LoginInfo method.
        ''' </summary>
        Public Sub SetAuthPrepare(logincb As [Delegate], logoutcb As [Delegate])
            _logincb = logincb : _logoutcb = logoutcb
        End Sub
        Private Sub BeginTip()
            If _begintipcb IsNot Nothing Then
                _begintipcb.DynamicInvoke()
            End If
        End Sub
        Private Sub EndTip()
            If _endtipcb IsNot Nothing Then
                _endtipcb.DynamicInvoke()
            End If
        End Sub

        ''' <summary>
        ''' Only prepares state; nothing is sent until RefreshUserToken runs. The info text is
        ''' carried as Base64 of its UTF-8 bytes, e.g. "hi" becomes "aGk=".
        ''' </summary>
        Public Sub FillFBLoginInfo(fbid As String, name As String, email As String, pic As String, info As String)
            _fbloginstc.info = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(info))
            _fbloginstc.source = "fb"
            _fbloginstc.sourceid = fbid
            _fbloginstc.email = email
            _loginprepareRecognKey = "fb." & fbid
            lastLoginType = "fb"
        End Sub
        ''' <summary>
        ''' Prepares the "na" login. The recognition key becomes "na." &amp; email, so the same
        ''' email always maps to the same key.
        ''' </summary>
        Public Sub FillNaCloudLoginInfo(email As String, password As String)
            _nacloudloginstc.password = password
            _nacloudloginstc.source = "na"
            _nacloudloginstc.email = email
            _loginprepareRecognKey = "na." & email
            lastLoginType = "na"
        End Sub

        ''' <summary>
        ''' Gets a new request token from auth/requesttoken using the app id and secret. It stores
        ''' the token only when the reply parses and its rst is "true". Network, parse and rejection
        ''' failures all return False and leave RequestToken unchanged.
        ''' </summary>
        Public Function RefreshRequestToken() As Boolean
            Dim wc As New ClsWebClient() : wc.timeOutms = _defaulttimeout : wc.Encoding = Text.Encoding.UTF8
            Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("appid", _appid, "appsecret", _appsecret)
            Dim rstbytes() As Byte = Nothing
            Try
                rstbytes = wc.UploadValues(_baseurl & _basever & "auth/requesttoken", params)
            Catch ex As Exception
            End Try
            If rstbytes IsNot Nothing Then
                Dim rststr As String = Text.Encoding.UTF8.GetString(rstbytes)
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                ' Extra fields in the reply are ignored instead of making deserialization fail.
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Dim rst As New RequestTokenStc()
                Try
                    rst = Newtonsoft.Json.JsonConvert.DeserializeObject(rststr, GetType(RequestTokenStc), jsintegerconfig)
                Catch ex As Exception
                    ' Assigning Nothing to a structure resets it to its default. rst.rst is then
                    ' Nothing, and the check below returns False.
                    rst = Nothing
                End Try
                If rst.rst IsNot Nothing Then
                    If rst.rst = "true" Then
                        RequestToken = rst.requesttoken
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Written even when the login fails. A parse error stores the default value, whose rst is
        ''' Nothing, and User_Login reads that as a network error.
        ''' </summary>
        Public _lastusertokenstc As UserTokenStc
        ''' <summary>
        ''' Set to False after the first successful login and back to True by User_Logout. While it
        ''' is False, a user-token refresh does not log in again.
        ''' </summary>
        Public _isfirstlogin As Boolean = True

        ''' <summary>
        ''' Logs in with the prepared fields and stores the returned user token and recognition key.
        ''' If a login has already succeeded since the last logout, it shows a message box and calls
        ''' EndApplication instead of logging in again. It returns True only when the reply's rst is
        ''' "OK" and it carries a usertoken.
        ''' </summary>
        Public Function RefreshUserToken() As Boolean
            If Not _isfirstlogin Then
                MsgBox("This account has been logged in another location. Please restart DallaRix.", MsgBoxStyle.OkOnly, "DallaRix")
                EndApplication() : Return False
            End If
            Dim wc As New ClsWebClient() : wc.timeOutms = _defaulttimeout : wc.Encoding = Text.Encoding.UTF8
            Dim requesttokenfailed As Boolean = False
            ' With no prepared login, the login callback gets one chance to supply it. The method
            ' fails if there is no callback, or if the callback leaves the kind empty.
            If lastLoginType = "" Then
                If _logincb Is Nothing Then
                    Return False
                Else
                    _logincb.DynamicInvoke()
                    If lastLoginType = "" Then Return False
                End If
            End If
            ' Two passes allow one request-token refresh between them. Pass 0 may get
            ' ERROR_INVALIDREQUESTTOKEN and refresh, and pass 1 then retries with the new token.
            For i As Integer = 0 To 1
                Dim params As System.Collections.Specialized.NameValueCollection = Nothing
                ' Any kind other than "fb" sends the "na" fields.
                If lastLoginType = "fb" Then
                    params = ClsWebClient.MakeNameValueCollection("requesttoken", RequestToken, "source", _fbloginstc.source, "sourceid", _fbloginstc.sourceid, "email", _fbloginstc.email, "info", _fbloginstc.info)
                Else
                    params = ClsWebClient.MakeNameValueCollection("requesttoken", RequestToken, "source", _nacloudloginstc.source, "email", _nacloudloginstc.email, "password", _nacloudloginstc.password)
                End If
                Dim rstbytes() As Byte = Nothing
                Try
                    rstbytes = wc.UploadValues(_baseurl & _basever & "user/login", params)
                Catch ex As Exception
                End Try
                If rstbytes IsNot Nothing Then
                    Dim rststr As String = Text.Encoding.UTF8.GetString(rstbytes)
                    If rststr = ERROR_INVALIDREQUESTTOKEN Then
                        If Not requesttokenfailed Then
                            requesttokenfailed = True
                            If Not RefreshRequestToken() Then Return False
                        Else
                            Return False
                        End If
                    Else
                        Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                        jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                        Dim ut As New UserTokenStc()
                        Try
                            ut = Newtonsoft.Json.JsonConvert.DeserializeObject(rststr, GetType(UserTokenStc), jsintegerconfig)
                        Catch ex As Exception
                            ut = Nothing
                        End Try
                        ' Stored before it is checked, so callers can see the server's rst even
                        ' when the login fails.
                        _lastusertokenstc = ut
                        ' A reply without a usertoken neither succeeds nor fails here. The loop
                        ' moves on to its next pass and, after the second pass, returns False.
                        If ut.usertoken IsNot Nothing Then
                            If ut.rst = "OK" Then
                                _isfirstlogin = False
                                ' RecognKey changes only on success. From then on, Api sends
                                ' usertoken instead of recognkey.
                                UserToken = ut.usertoken : RecognKey = _loginprepareRecognKey
                                Return True
                            Else
                                Return False
                            End If
                        Else
                        End If
                    End If
                Else
                    Return False
                End If
            Next
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Public copy of the login reply, filled by User_Login from _lastusertokenstc.
    ''' </summary>
    Public Structure UserLoginStc
        Public rst As String
        Public usertoken As String
        Public info As String
    End Structure
    Public Structure UserCheckQuotaStc
        Public rst As String
        Public expiredate As String
    End Structure
    ''' <summary>
    ''' Reply of user/getuserinfo. The userinfo field is Base64 of UTF-8 JSON, and its shape depends
    ''' on source.
    ''' </summary>
    Private Structure getuserinfoRstStc
        Public rst As String
        Public recokey As String
        Public userinfo As String
        Public source As String
    End Structure
    Private Structure getuserinfo_userinfo_fbinfoRstStc
        Public email As String
        Public id As String
        Public name As String
    End Structure
    Private Structure getuserinfo_userinfo_nainfoRstStc
        Public email As String
        Public name As String
    End Structure
    Public Structure UserInfoStc
        Public source As String
        Public email As String
        Public name As String
        Public picurl As String
    End Structure
    ''' <summary>
    ''' One article entry. The same shape is used for the queue, list and sample arrays of
    ''' MixedArtListStc.
    ''' </summary>
    Public Structure mixdartlist_itemStc
        Public artid As String
        Public spindex As Integer
        Public artname As String
        Public createtime As String
        Public doctype As String
        Public addr As String
        Public spcount As String
        Public queueindex As Integer
        Public audiosize As Integer
    End Structure
    Public Structure MixedArtListStc
        Public rst As String
        Public queue() As mixdartlist_itemStc
        Public list() As mixdartlist_itemStc
        Public sample() As mixdartlist_itemStc
    End Structure
    Public Structure ArtStatusStc
        Public rst As String
        Public artid As String
        Public status As String
        Public doctype As String
        Public spcount As String
        Public address As String
        Public articlename As String
        Public createtime As String
    End Structure
    Public Structure FilesHandleStc
        Public rst As String
        Public articleid As String
    End Structure
    Public Structure voiceItemStc
        Public vindex As String
        Public vlang As String
        Public vlangc As String
        Public vname As String
        Public vkey As String
        Public vlock As String
    End Structure
    Public Structure VoiceListStc
        Public rst As String
        Public listkey As String
        Public voicecount As String
        Public voicelist() As voiceItemStc

    End Structure
    ''' <summary>
    ''' Shape for replies that carry only a result code. The first two constants below name such
    ''' codes.
    ''' </summary>
    Public Structure CommonErrorStc
        Public rst As String
    End Structure
    Public Const ERROR_NOENOUGHQUOTA As String = "ERROR_NOENOUGHQUOTA"
    Public Const ERROR_USEREXIST As String = "ERROR_USEREXIST"
    ''' <summary>
    ''' Returned as the picurl value for "na" users by User_GetUserInfo.
    ''' </summary>
    Public Const URL_GUESTIMAGEADDR As String = "URL_GUESTIMAGEADDR"

    ''' <summary>
    ''' Turns an ApiRst into text. It returns Nothing when Api failed (type is Nothing) or when the
    ''' body is missing or empty, and callers treat Nothing as a network error. The body is decoded
    ''' as UTF-8 whatever its content type.
    ''' </summary>
    Private Function StringifyApiRst(rst As BaseAPI.ApiRst) As String
        If rst.type Is Nothing Then Return Nothing
        If rst.rst Is Nothing Then
            Return Nothing
        Else
            If rst.rst.Length = 0 Then
                Return Nothing
            End If
            Return System.Text.Encoding.UTF8.GetString(rst.rst)
        End If
    End Function

    ''' <summary>
    ''' The single BaseAPI instance, so tokens and login state are shared by every method of this
    ''' class.
    ''' </summary>
    Private api_base As New BaseAPI()
    ''' <summary>
    ''' Sets up the S3 client and the API base with a 30000 ms timeout and the "v2/" version path.
    ''' </summary>
    Public Sub New()
        s3client = AWSClientFactory.CreateAmazonS3Client("YOUR_AWS_ACCESS_KEY", "YOUR_AWS_SECRET_KEY")
        ' NR12_API points the client at another server, as NR12_HOME does for the app folder.
        api_base.Init("YOUR_APP_ID", "YOUR_APP_SECRET", 30000, "v2/", If(Environment.GetEnvironmentVariable("NR12_API"), "https://api.example/"))
    End Sub
    Public Sub FillFBLoginInfo(fbid As String, name As String, email As String, pic As String, info As String)
        api_base.FillFBLoginInfo(fbid, name, email, pic, info)
    End Sub
    Public Sub FillNaCloudLoginInfo(email As String, password As String)
        api_base.FillNaCloudLoginInfo(email, password)
    End Sub
    Public Function RefreshUserToken() As Boolean
        Return api_base.RefreshUserToken()
    End Function
    ''' <summary>
    ''' Lets a key be set before login. Api sends it as recognkey only while no user token is held.
    ''' </summary>
    Public Sub SetRecognkey(recognkey As String)
        api_base.RecognKey = recognkey
    End Sub
    ''' <summary>
    ''' Logs in and returns the reply on success. On failure it returns a default structure. It
    ''' posts NC_NetError when no reply was parsed (rst is Nothing), and NC_APIV2RST with the
    ''' server's rst otherwise.
    ''' </summary>
    Public Function User_Login() As UserLoginStc
        If api_base.RefreshUserToken() Then
            Dim result As UserLoginStc
            result.info = api_base._lastusertokenstc.info
            result.rst = api_base._lastusertokenstc.rst
            result.usertoken = api_base._lastusertokenstc.usertoken
            Return result
        Else
            If api_base._lastusertokenstc.rst Is Nothing Then
                Notification.Post("NC_NetError", Nothing)
            Else
                Dim result As UserLoginStc
                result.info = api_base._lastusertokenstc.info
                result.rst = api_base._lastusertokenstc.rst
                result.usertoken = api_base._lastusertokenstc.usertoken
                Notification.Post("NC_APIV2RST", result.rst)
            End If
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Clearing UserToken makes Api send recognkey again. Resetting _isfirstlogin lets the next
    ''' user-token error lead to a real login instead of ending the application. RecognKey and the
    ''' prepared login fields are kept.
    ''' </summary>
    Public Sub User_Logout()
        api_base.UserToken = Nothing
        api_base._isfirstlogin = True
    End Sub
    ''' <summary>
    ''' Returns the parsed quota reply without checking rst, so callers compare rst themselves. A
    ''' parse error returns a default structure and posts no notification.
    ''' </summary>
    Public Function User_CheckQuota(quotatype As String) As UserCheckQuotaStc
        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("quotatype", quotatype)
        Dim jsonstr = StringifyApiRst(api_base.Api("user/checkquota", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Dim result As UserCheckQuotaStc = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(UserCheckQuotaStc), jsintegerconfig)
                Return result
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    ''' <summary>
    ''' Fetches profile data and maps both login kinds onto UserInfoStc. A non-OK rst posts only the
    ''' rst code, not the whole reply.
    ''' </summary>
    Public Function User_GetUserInfo() As UserInfoStc
        Dim jsonstr = StringifyApiRst(api_base.Api("user/getuserinfo", Nothing))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Dim rst As getuserinfoRstStc = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(getuserinfoRstStc), jsintegerconfig)
                If rst.rst <> "OK" Then
                    Notification.Post("NC_APIV2RST", rst.rst)
                    Return Nothing
                End If
                Dim result As New UserInfoStc()
                ' Any source other than "na" is decoded with the "fb" shape. For that shape,
                ' picurl is the graph address with the id and "/picture" appended.
                If rst.source = "na" Then
                    ' Decoding runs in the order Base64, then UTF-8, then JSON. An invalid Base64
                    ' string throws, is caught below, and the method returns a default structure.
                    Dim nainfo As getuserinfo_userinfo_nainfoRstStc = Newtonsoft.Json.JsonConvert.DeserializeObject(System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(rst.userinfo)), GetType(getuserinfo_userinfo_nainfoRstStc), jsintegerconfig)
                    result.email = nainfo.email
                    result.name = nainfo.name
                    result.picurl = URL_GUESTIMAGEADDR
                Else
                    Dim fbinfo As getuserinfo_userinfo_fbinfoRstStc = Newtonsoft.Json.JsonConvert.DeserializeObject(System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(rst.userinfo)), GetType(getuserinfo_userinfo_fbinfoRstStc), jsintegerconfig)
                    result.email = fbinfo.email
                    result.name = fbinfo.name
                    result.picurl = "https://graph.facebook.com/" & fbinfo.id & "/picture"
                End If
                Return result
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    Public Function User_GetMixedArtList() As MixedArtListStc
        Dim jsonstr = StringifyApiRst(api_base.Api("user/getmixedartlist", Nothing))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Dim rst As MixedArtListStc = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(MixedArtListStc), jsintegerconfig)
                ' Unlike User_GetUserInfo, this method posts the whole JSON text with NC_APIV2RST.
                If rst.rst <> "OK" Then
                    Notification.Post("NC_APIV2RST", jsonstr)
                    Return Nothing
                End If
                Return rst
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    Public Function User_GetArtStatus(artid As String) As ArtStatusStc
        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("artid", artid)
        Dim jsonstr = StringifyApiRst(api_base.Api("user/getartstatus", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Dim rst As ArtStatusStc = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(ArtStatusStc), jsintegerconfig)
                If rst.rst <> "OK" Then
                    Notification.Post("NC_APIV2RST", jsonstr)
                    Return Nothing
                End If
                Return rst
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    ''' <summary>
    ''' The parsed reply is returned whether its rst is OK or not. Only a missing reply posts a
    ''' notification.
    ''' </summary>
    Public Function User_DeleteArt(bookid As String) As CommonErrorStc
        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("artid", bookid)
        Dim jsonstr = StringifyApiRst(api_base.Api("user/removeart", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Return Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(CommonErrorStc), jsintegerconfig)
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    Public Function User_DeleteSampleArt(bookid As String) As CommonErrorStc
        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("artid", bookid)
        Dim jsonstr = StringifyApiRst(api_base.Api("user/deletesampleart", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Return Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(CommonErrorStc), jsintegerconfig)
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    ''' <summary>
    ''' Returns the server's code for the email. Interpreting that code, for example
    ''' ERROR_USEREXIST, is left to the caller.
    ''' </summary>
    Public Function User_CheckUserEmail(email As String) As CommonErrorStc
        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("email", email)
        Dim jsonstr = StringifyApiRst(api_base.Api("user/checkuseremail", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Return Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(CommonErrorStc), jsintegerconfig)
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    Public Function User_CreateUser(email As String, password As String, name As String, type As String) As CommonErrorStc
        ' Each value is trimmed and then escaped as a JSON string literal by JsonConvert.ToString,
        ' so quotes or backslashes in the input keep the object well formed. For example, a name
        ' of ab"c becomes "ab\"c".
        Dim userinfo As String = "{""email"":" & Newtonsoft.Json.JsonConvert.ToString(Trim(email)) & ",""password"":" & Newtonsoft.Json.JsonConvert.ToString(Trim(password)) & ",""name"":" & Newtonsoft.Json.JsonConvert.ToString(Trim(name)) & "}"
        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("userinfo", userinfo, "type", type)
        Dim jsonstr = StringifyApiRst(api_base.Api("user/createuser", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Return Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(CommonErrorStc), jsintegerconfig)
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function

    Private s3client As AmazonS3
    ''' <summary>
    ''' Uploads the file to S3 first and then asks the API to handle it by key. If the upload
    ''' throws, NC_NetError is posted and the API is never called.
    ''' </summary>
    Public Function Files_UploadAndHandle(filepath As String, Optional fileshowname As String = Nothing) As FilesHandleStc
        Dim s3key As String = ""

        Try
            Dim putreq As New PutObjectRequest()
            If fileshowname Is Nothing Then fileshowname = System.IO.Path.GetFileName(filepath)
            ' A new GUID prefix keeps keys distinct when the same file name is uploaded twice,
            ' giving the GUID text followed by "_" and the name.
            s3key = Guid.NewGuid().ToString & "_" & fileshowname
            putreq = putreq.WithFilePath(filepath).WithBucketName("docs-upload-bucket").WithKey(s3key)
            ' The response is disposed at once. Only whether PutObject throws is used.
            s3client.PutObject(putreq).Dispose()
        Catch ex As Exception
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        End Try

        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("s3key", s3key)
        Dim jsonstr = StringifyApiRst(api_base.Api("files/handle", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Dim rst As FilesHandleStc = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(FilesHandleStc), jsintegerconfig)
                If rst.rst <> "OK" Then
                    Notification.Post("NC_APIV2RST", jsonstr)
                    Return Nothing
                End If
                Return rst
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    Public Function Voice_Enumerate() As VoiceListStc
        Dim jsonstr = StringifyApiRst(api_base.Api("voice/enumerate", Nothing))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Dim rst As VoiceListStc = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(VoiceListStc), jsintegerconfig)
                ' This endpoint signals success with "true", not "OK".
                If rst.rst <> "true" Then
                    Notification.Post("NC_APIV2RST", jsonstr)
                    Return Nothing
                End If
                Return rst
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function
    ''' <summary>
    ''' Returns MP3 bytes for the text, sending text, speakerindex and rate as t, r and s. A
    ''' non-audio reply is parsed and its rst is posted as NC_APIV2RST, and Nothing is returned. A
    ''' failed call returns Nothing with no notification.
    ''' </summary>
    Public Function TTS_TTS(text As String, speakerindex As String, rate As String) As Byte()
        Dim params As System.Collections.Specialized.NameValueCollection = ClsWebClient.MakeNameValueCollection("t", text, "r", speakerindex, "s", rate)
        Dim rst As BaseAPI.ApiRst = api_base.Api("tts/index.php", params)
        Dim jsonstr As String
        If rst.type Is Nothing Then
            Return Nothing
        Else
            ' Api returns an audio result only when its body is longer than 100 bytes.
            If rst.type = "audio/mp3" Then
                Return rst.rst
            Else
                Try
                    jsonstr = StringifyApiRst(rst)
                    Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                    jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                    Dim err As CommonErrorStc = Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(CommonErrorStc), jsintegerconfig)
                    Notification.Post("NC_APIV2RST", err.rst)
                Catch eee As Exception
                    Return Nothing
                End Try
                Return Nothing
            End If
        End If
    End Function
    ''' <summary>
    ''' sort and sortparam are sent only when sort is not empty. By default the request asks for
    ''' page 1 with 12 rows per page. The reply is returned without its rst being checked.
    ''' </summary>
    Public Function Ebook_GetArtList(Optional category As String = "", Optional sort As String = "", Optional sortparam As String = "", Optional pageindex As Integer = 1, Optional rowperpage As Integer = 12) As EbookListStc

        Dim params As System.Collections.Specialized.NameValueCollection
        If sort = "" Then
            params = ClsWebClient.MakeNameValueCollection("category", category, "pageindex", pageindex, "rowperpage", rowperpage)
        Else
            params = ClsWebClient.MakeNameValueCollection("category", category, "sort", sort, "sortparam", sortparam, "pageindex", pageindex, "rowperpage", rowperpage)
        End If
        Dim jsonstr = StringifyApiRst(api_base.Api("ebook/getlist", params))
        If jsonstr Is Nothing Then
            Notification.Post("NC_NetError", Nothing)
            Return Nothing
        Else
            Try
                Dim jsintegerconfig As New Newtonsoft.Json.JsonSerializerSettings()
                jsintegerconfig.MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore
                Return Newtonsoft.Json.JsonConvert.DeserializeObject(jsonstr, GetType(EbookListStc), jsintegerconfig)
            Catch eee As Exception
                Return Nothing
            End Try
        End If
    End Function

    ''' <summary>
    ''' One book entry of the list. Every field is kept as the string the server sends.
    ''' </summary>
    Public Structure EbookListArt
        Public authorname As String
        Public bookid As String
        Public bookname As String
        Public booksize As String
        Public bookversion As String
        Public category As String
        Public chapternum As String
        Public clicknum As String
        Public contentpath As String
        Public isTop100 As String
        Public picpath As String
    End Structure
    ''' <summary>
    ''' Reply of ebook/getlist. The pages and booknum fields arrive as strings, so callers must
    ''' convert them before doing arithmetic.
    ''' </summary>
    Public Structure EbookListStc
        Public rst As String
        Public pages As String
        Public booknum As String
        Public list As EbookListArt()
    End Structure

End Class
