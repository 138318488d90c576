Imports System.Net

''' <summary>
''' ClsAPIV2's token protocol and error paths, against a server that answers from a script.
''' </summary>
Public Class ProtocolTests
    ''' <summary>
    ''' The requests are shared by every test here. Serve clears them and its thread adds one entry
    ''' per request, as path?form-body.
    ''' </summary>
    Private Shared ReadOnly Seen As New List(Of String)

    ''' <summary>
    ''' Serves one scripted body for each request, in order, and records each request's form body.
    ''' </summary>
    Private Shared Function Serve(port As Integer, ParamArray bodies As String()) As ClsAPIV2
        Dim l As New HttpListener
        l.Prefixes.Add("http://127.0.0.1:" & port & "/")
        l.Start()
        ' The thread answers exactly as many requests as there are bodies. It closes the listener
        ' a second after the last reply.
        Dim t As New Threading.Thread(Sub()
                                          For Each b In bodies
                                              Dim c = l.GetContext()
                                              Seen.Add(c.Request.Url.AbsolutePath & "?" & New IO.StreamReader(c.Request.InputStream).ReadToEnd())
                                              c.Response.ContentType = "application/json"
                                              Dim bytes = Text.Encoding.UTF8.GetBytes(b)
                                              c.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                              c.Response.Close()
                                          Next
                                          Threading.Thread.Sleep(1000)
                                          l.Close()
                                      End Sub)
        t.IsBackground = True
        t.Start()
        Seen.Clear()
        ' NR12_API points at this port only while ClsAPIV2 is constructed, then its earlier value
        ' is restored.
        Dim stand = Environment.GetEnvironmentVariable("NR12_API")
        Environment.SetEnvironmentVariable("NR12_API", "http://127.0.0.1:" & port & "/")
        Dim api As New ClsAPIV2
        Environment.SetEnvironmentVariable("NR12_API", stand)
        Return api
    End Function

    <Fact>
    Public Sub AnInvalidRequestTokenIsRefreshedOnceAndTheCallRetried()
        ' Each call uses three replies: a token error, a new token, then the retried call's
        ' answer. The six bodies cover two calls.
        Dim api = Serve(18614, "{""rst"":""ERROR_INVALIDREQUESTTOKEN""}", "{""rst"":""true"",""requesttoken"":""tok1""}", "{""rst"":""ERROR_USEREXIST""}",
                        "{""rst"":""ERROR_INVALIDREQUESTTOKEN""}", "{""rst"":""true"",""requesttoken"":""tok2""}", "{""rst"":""ERROR_USEREXIST""}")
        Assert.Equal("ERROR_USEREXIST", api.User_CheckUserEmail("a@mail.com").rst)
        ' The second request goes to the token endpoint, and the third carries the token it
        ' returned.
        Assert.Equal("/v2/auth/requesttoken", Seen(1).Split("?"c)(0))
        Assert.Contains("requesttoken=tok1", Seen(2))
        ' When tok1 has expired, the retry carries the new token, not tok1 again.
        Assert.Equal("ERROR_USEREXIST", api.User_CheckUserEmail("a@mail.com").rst)
        ' The sixth request is the second call's retry, carrying tok2.
        Assert.Contains("requesttoken=tok2", Seen(5))
    End Sub

    <Fact>
    Public Sub AnErrorBodyOrNoReplyPostsANetError()
        Dim errors As Integer = 0
        ' The listener control is created and given a handle through App.Run, like the main window
        ' used by the other NC_NetError listener.
        Dim listener As Label = App.Run(Function()
                                            Dim l As New Label
                                            l.CreateControl()
                                            Return l
                                        End Function)
        G.Notification.AddListener("NC_NetError", listener, Sub(n, u, s) errors += 1)
        Dim api = Serve(18616, "Error: the server failed")
        ' A body that is not JSON leaves rst Nothing and posts one net error.
        Assert.Null(api.Voice_Enumerate().rst)
        Assert.Equal(1, errors)
        Dim stand = Environment.GetEnvironmentVariable("NR12_API")
        ' No server is started on port 18615, so this client gets no reply and posts a second
        ' error.
        Environment.SetEnvironmentVariable("NR12_API", "http://127.0.0.1:18615/")
        Dim offline As New ClsAPIV2
        Environment.SetEnvironmentVariable("NR12_API", stand)
        Assert.Null(offline.Voice_Enumerate().rst)
        Assert.Equal(2, errors)
    End Sub
End Class
