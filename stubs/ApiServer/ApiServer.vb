' Stand-in for the vendor's web API v2 server (plus the S3 upload target, the update check and Facebook's
' OAuth/Graph calls), for running RalveRel locally. Speech comes from Debian's espeak-ng and lame.
' Usage: mono ApiServer.exe [port=18612] [datadir=<temp>/nr12api] [ebookdir=<datadir>/ebooks] [--latest PID=VER]...
' Test-only endpoint: POST/GET test/setlicense?email=E gives that account a one-year licence (checkquota "OK").
Module ApiServer
    Class Acct
        Public Email, Password, Name, Source, SourceId, Info, LicenseUntil As String
        Public HiddenSamples As New List(Of String)
    End Class
    Class Doc
        Public Id, Owner, Title, DocType, Created As String
    End Class
    Class State
        Public Accounts As New Dictionary(Of String, Acct) ' "na.<email>" / "fb.<id>"
        Public Docs As New List(Of Doc)
        Public Tokens As New Dictionary(Of String, String) ' token -> "" (request token) or account key
    End Class

    Const BadRequestToken = "{""rst"":""ERROR_INVALIDREQUESTTOKEN""}", BadUserToken = "{""rst"":""ERROR_INVALIDUSERTOKEN""}"
    Dim S As New State, DataDir, BookDir As String
    Dim Latest As New Dictionary(Of String, String), Used As New Dictionary(Of String, Integer), Clicks As New Dictionary(Of String, Integer)
    ReadOnly Samples As String(,) = {
        {"e0000001-0000-0000-0000-000000000000", "Welcome to DallaRix", "Welcome to DallaRix. Open a document and press Play to hear it read aloud."},
        {"e0000002-0000-0000-0000-000000000000", "Using the cloud", "Documents you upload appear in your cloud list. Select one to read it on any computer."},
        {"e0000003-0000-0000-0000-000000000000", "A short story", "Once upon a time a small reader learned to speak. It read every page it was given, and it never grew tired."}}
    ' vlangc | espeak-ng voice | gender | shown language
    ReadOnly VoiceTable As String() = {"en_us|en-us|m|US English", "en_us|en-us+f3|f|US English", "en_uk|en-gb|m|UK English",
        "en_uk|en-gb+f3|f|UK English", "es_us|es-419|m|Spanish", "de_de|de|m|German", "fr_fr|fr-fr|m|French", "it_it|it|m|Italian",
        "ar_ar|ar|m|Arabic", "zh_cn|cmn|m|Chinese", "kr_kr|ko|m|Korean", "jp_jp|ja|m|Japanese", "pt-pt|pt|m|Portuguese"}
    Dim Voices As New List(Of Dictionary(Of String, Object)), VoiceOf As New Dictionary(Of String, String)

    Sub Main(args As String())
        Dim pos As New List(Of String), i = 0
        While i < args.Length
            If args(i) = "--latest" AndAlso i + 1 < args.Length Then
                Dim kv = args(i + 1).Split("="c) : Latest(kv(0)) = kv(1) : i += 1
            Else
                pos.Add(args(i))
            End If
            i += 1
        End While
        Dim port = If(pos.Count > 0, pos(0), "18612")
        DataDir = Path.GetFullPath(If(pos.Count > 1, pos(1), Path.Combine(Path.GetTempPath(), "nr12api")))
        BookDir = Path.GetFullPath(If(pos.Count > 2, pos(2), Path.Combine(DataDir, "ebooks"))).TrimEnd("/"c)
        Directory.CreateDirectory(Path.Combine(DataDir, "docs")) : Directory.CreateDirectory(Path.Combine(DataDir, "s3")) : Directory.CreateDirectory(BookDir)
        If File.Exists(StateFile) Then S = JsonConvert.DeserializeObject(Of State)(File.ReadAllText(StateFile))
        Dim installed = Run("espeak-ng", "--voices", Nothing).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1)).ToList()
        For n = 0 To VoiceTable.Length - 1
            Dim v = VoiceTable(n).Split("|"c)
            If Not installed.Contains(v(1).Split("+"c)(0)) Then Continue For
            Dim g = If(v(2) = "f", "Female", "Male")
            Voices.Add(D("vindex", CStr(n + 1), "vlang", v(3), "vlangc", v(0), "vname", v(3) & " " & g & "," & v(1) & ",eSpeak NG", "vkey", v(2) & "_a_x", "vlock", "0"))
            VoiceOf(CStr(n + 1)) = v(1)
        Next
        Dim lsn As New Net.HttpListener()
        lsn.Prefixes.Add("http://127.0.0.1:" & port & "/") : lsn.Prefixes.Add("http://localhost:" & port & "/")
        lsn.Start()
        Console.WriteLine("ApiServer on http://127.0.0.1:" & port & "/ data " & DataDir & " ebooks " & BookDir)
        Do
            Dim c = lsn.GetContext()
            Try
                Handle(c)
            Catch ex As Exception
                Try : Send(c, "application/json", "Error " & ex.Message) : Catch : End Try
            End Try
        Loop
    End Sub

    ReadOnly Property StateFile As String
        Get
            Return Path.Combine(DataDir, "state.json")
        End Get
    End Property
    Sub Save()
        File.WriteAllText(StateFile, JsonConvert.SerializeObject(S))
    End Sub

    Function D(ParamArray kv() As Object) As Dictionary(Of String, Object)
        Dim r As New Dictionary(Of String, Object)
        For i = 0 To kv.Length - 1 Step 2 : r(CStr(kv(i))) = kv(i + 1) : Next
        Return r
    End Function
    Function Parse(s As String, into As Dictionary(Of String, String)) As Dictionary(Of String, String)
        For Each pair In s.Split("&"c)
            Dim k = pair.IndexOf("="c)
            If k > 0 Then into(Net.WebUtility.UrlDecode(pair.Substring(0, k))) = Net.WebUtility.UrlDecode(pair.Substring(k + 1))
        Next
        Return into
    End Function
    Sub Send(c As Net.HttpListenerContext, type As String, body As Object)
        Dim b As Byte() = If(TypeOf body Is Byte(), body, Encoding.UTF8.GetBytes(If(TypeOf body Is String, body, JsonConvert.SerializeObject(body))))
        c.Response.StatusCode = 200 : c.Response.ContentType = type : c.Response.ContentLength64 = b.Length
        c.Response.OutputStream.Write(b, 0, b.Length) : c.Response.Close()
    End Sub
    Function B64(s As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(s))
    End Function
    Function Md5(s As String) As String
        Using h = Security.Cryptography.MD5.Create()
            Return BitConverter.ToString(h.ComputeHash(Encoding.UTF8.GetBytes(s))).Replace("-", "").ToLower()
        End Using
    End Function
    Function Run(exe As String, args As String, input As String) As String
        Dim psi As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            Dim b = Encoding.UTF8.GetBytes(If(input, ""))
            p.StandardInput.BaseStream.Write(b, 0, b.Length)
            p.StandardInput.Close()
            Dim o = p.StandardOutput.ReadToEnd() : p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(exe & " failed")
            Return o
        End Using
    End Function
    Function Newer(a As String, b As String) As Boolean
        Dim x = a.Split("."c), y = b.Split("."c)
        For i = 0 To Math.Max(x.Length, y.Length) - 1
            Dim p, q As Long
            If i < x.Length Then Long.TryParse(x(i), p)
            If i < y.Length Then Long.TryParse(y(i), q)
            If p <> q Then Return p > q
        Next
        Return False
    End Function
    Function StripRtf(r As String) As String
        r = r.Replace(vbCr, "").Replace(vbLf, "")
        Dim m = Regex.Match(r, "\{\\(\*|fonttbl|colortbl|stylesheet|info|pict)")
        While m.Success
            Dim depth = 0, e = m.Index
            Do
                If r(e) = "\"c Then
                    e += 1
                ElseIf r(e) = "{"c Then
                    depth += 1
                ElseIf r(e) = "}"c Then
                    depth -= 1
                End If
                e += 1
            Loop While depth > 0 AndAlso e < r.Length
            r = r.Remove(m.Index, e - m.Index) : m = Regex.Match(r, "\{\\(\*|fonttbl|colortbl|stylesheet|info|pict)")
        End While
        r = Regex.Replace(r, "\\'([0-9a-fA-F]{2})", Function(x) ChrW(Convert.ToInt32(x.Groups(1).Value, 16)))
        r = Regex.Replace(r, "\\u(-?\d+) ?\??", Function(x) ChrW((CInt(x.Groups(1).Value) + 65536) Mod 65536))
        r = Regex.Replace(r, "\\(par|line)\b ?", vbLf).Replace("\{", ChrW(&HE000)).Replace("\}", ChrW(&HE001)).Replace("\\", ChrW(&HE002))
        r = Regex.Replace(r, "\\tab\b ?", vbTab)
        r = Regex.Replace(r, "\\[a-zA-Z]+-?\d* ?|\\.|[{}]", "")
        Return r.Replace(ChrW(&HE000), "{").Replace(ChrW(&HE001), "}").Replace(ChrW(&HE002), "\").Trim()
    End Function

    Function Item(id As String, title As String, type As String, created As String, addr As String, text As String) As Dictionary(Of String, Object)
        Return D("artid", id, "spindex", 0, "artname", B64(title), "createtime", created, "doctype", type, "addr", addr,
                 "spcount", CStr(text.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Count(Function(x) x.Trim() <> "")), "queueindex", 0, "audiosize", 0)
    End Function
    Function ArtText(id As String) As String
        For n = 0 To Samples.GetLength(0) - 1
            If Samples(n, 0) = id Then Return Samples(n, 2)
        Next
        Dim f = Path.Combine(DataDir, "docs", Path.GetFileName(id) & ".txt")
        Return If(File.Exists(f), File.ReadAllText(f), Nothing)
    End Function
    Function UserInfo(a As Acct) As String
        Return B64(If(a.Source = "fb", JsonConvert.SerializeObject(D("email", a.Email, "id", a.SourceId, "name", a.Name)), JsonConvert.SerializeObject(D("email", a.Email, "name", a.Name))))
    End Function
    Function Books() As List(Of Dictionary(Of String, Object))
        Dim r As New List(Of Dictionary(Of String, Object))
        For Each f In Directory.GetFiles(BookDir, "*.txt", SearchOption.AllDirectories)
            Dim rel = f.Substring(BookDir.Length + 1).Replace("\"c, "/"c), nm = Path.GetFileNameWithoutExtension(f), k = nm.LastIndexOf(" - ")
            Dim cp = String.Join("/", rel.Split("/"c).Select(Function(x) Uri.EscapeDataString(x))), clk = 0
            Clicks.TryGetValue(rel, clk)
            r.Add(D("authorname", If(k > 0, nm.Substring(k + 3), ""), "bookid", Md5(rel).Substring(0, 12), "bookname", If(k > 0, nm.Substring(0, k), nm),
                    "booksize", CStr(New FileInfo(f).Length), "bookversion", "1", "category", If(Path.GetDirectoryName(rel), "").Replace("\"c, "/"c),
                    "chapternum", CStr(Math.Max(1, Regex.Matches(File.ReadAllText(f), "(?im)^\s*chapter\b").Count)), "clicknum", CStr(clk),
                    "contentpath", cp, "isTop100", "0", "picpath", ""))
        Next
        Return r
    End Function

    Sub Handle(c As Net.HttpListenerContext)
        Dim raw = c.Request.RawUrl, q = "", P As New Dictionary(Of String, String), body As Byte()
        If raw.Contains("?") Then q = raw.Substring(raw.IndexOf("?"c) + 1) : raw = raw.Substring(0, raw.IndexOf("?"c))
        raw = raw.TrimStart("/"c)
        Using ms As New MemoryStream() : c.Request.InputStream.CopyTo(ms) : body = ms.ToArray() : End Using
        Parse(q, P)
        If c.Request.HttpMethod = "POST" Then Parse(Encoding.UTF8.GetString(body), P)
        Dim Arg = Function(n As String) If(P.ContainsKey(n), P(n), "")
        Dim base = "http://" & c.Request.Url.Authority & "/", J = "application/json; charset=utf-8", TX = "text/plain; charset=utf-8"
        Dim seg = raw.Split("/"c)

        If seg(0) = "s3" AndAlso seg.Length = 3 AndAlso c.Request.HttpMethod = "PUT" Then
            Dim dir = Path.Combine(DataDir, "s3", Uri.EscapeDataString(Uri.UnescapeDataString(seg(1))))
            Directory.CreateDirectory(dir) : File.WriteAllBytes(Path.Combine(dir, Md5(Uri.UnescapeDataString(seg(2)))), body)
            Send(c, J, D("rst", "OK")) : Return
        ElseIf raw = "update/check" Then
            Dim lv As String = Nothing, ok = Latest.TryGetValue(Arg("pid"), lv) AndAlso Newer(lv, Arg("ver"))
            Send(c, J, D("success", If(ok, "true", "false"), "address", If(ok, base & "update/" & Uri.EscapeDataString(Arg("pid")) & "/" & lv, ""))) : Return
        ElseIf seg(0) = "update" AndAlso seg.Length = 3 Then
            Send(c, TX, "Product " & Uri.UnescapeDataString(seg(1)) & " version " & Uri.UnescapeDataString(seg(2)) & " is available.") : Return
        ElseIf raw = "fb/oauth/access_token" Then
            If Arg("code") = "" Then Send(c, J, D("error", D("message", "Missing code", "type", "OAuthException", "code", 1))) : Return
            ' Any non-empty code is accepted, and no client id, secret or redirect address is
            ' checked, unlike Facebook, which rejects codes it did not issue.
            Send(c, TX, "access_token=" & Uri.EscapeDataString(B64(Arg("code"))) & "&expires=5183999") : Return
        ElseIf raw = "fb/me" Then
            Dim code As String = Nothing
            Try : code = Encoding.UTF8.GetString(Convert.FromBase64String(Arg("access_token"))) : Catch : End Try
            If String.IsNullOrEmpty(code) Then Send(c, J, D("error", D("message", "Invalid OAuth access token.", "type", "OAuthException", "code", 190))) : Return
            ' The id comes from a hash of the code carried in the token, so one code always maps
            ' to one made-up user, unlike Facebook's Graph API, which returns the real account's
            ' id, name and email.
            Dim id = CStr(Convert.ToInt64(Md5(code).Substring(0, 12), 16))
            Send(c, J, D("id", id, "name", "FB User " & id, "email", "fb" & id & "@fb.example")) : Return
        ElseIf raw.StartsWith("v2/storage/art/") Then
            Send(c, TX, If(ArtText(Uri.UnescapeDataString(seg(3))), "")) : Return
        ElseIf raw.StartsWith("v2/storage/ebook/") Then
            Dim rel = String.Join("/", seg.Skip(3).Select(Function(x) Uri.UnescapeDataString(x))), f = Path.GetFullPath(Path.Combine(BookDir, rel))
            If Not f.StartsWith(BookDir & Path.DirectorySeparatorChar) OrElse Not File.Exists(f) Then Send(c, TX, "") : Return
            Clicks(rel) = If(Clicks.ContainsKey(rel), Clicks(rel), 0) + 1
            Send(c, TX, File.ReadAllText(f)) : Return
        ElseIf raw = "test/setlicense" Then
            Dim hit = S.Accounts.Values.Where(Function(x) String.Equals(x.Email, Arg("email").Trim(), StringComparison.OrdinalIgnoreCase)).ToList()
            For Each ac In hit : ac.LicenseUntil = Date.Today.AddYears(1).ToString("yyyy-MM-dd") : Next
            Save() : Send(c, J, D("rst", If(hit.Count > 0, "OK", "ERROR_USERNOTEXIST"))) : Return
        ElseIf Not raw.StartsWith("v2/") Then
            Send(c, J, D("rst", "ERROR_UNKNOWNAPI")) : Return
        End If

        Dim api = raw.Substring(3)
        If api = "auth/requesttoken" Then
            If Arg("appid") = "" Then Send(c, J, D("rst", "ERROR_INVALIDAPP")) : Return
            Dim tk = Guid.NewGuid().ToString("N") : S.Tokens(tk) = "" : Save()
            Send(c, J, D("rst", "true", "requesttoken", tk)) : Return
        End If
        Dim rt = Arg("requesttoken"), ut = Arg("usertoken"), who As String = Nothing
        If Not S.Tokens.ContainsKey(rt) OrElse S.Tokens(rt) <> "" Then Send(c, J, BadRequestToken) : Return
        If ut <> "" AndAlso S.Tokens.ContainsKey(ut) Then who = S.Tokens(ut)
        Dim needUser = {"user/checkquota", "user/getuserinfo", "user/getmixedartlist", "user/getartstatus", "user/removeart", "user/deletesampleart", "files/handle"}
        If needUser.Contains(api) AndAlso String.IsNullOrEmpty(who) Then Send(c, J, BadUserToken) : Return
        Dim me_ = If(String.IsNullOrEmpty(who), Nothing, S.Accounts(who))

        Select Case api
            Case "user/login"
                Dim key As String, ac As Acct = Nothing
                If Arg("source") = "fb" AndAlso Arg("sourceid") <> "" Then
                    key = "fb." & Arg("sourceid")
                    If Not S.Accounts.TryGetValue(key, ac) Then ac = New Acct With {.Source = "fb", .SourceId = Arg("sourceid")} : S.Accounts(key) = ac
                    ac.Email = Arg("email") : ac.Info = Arg("info")
                    Try : ac.Name = JObject.Parse(Encoding.UTF8.GetString(Convert.FromBase64String(ac.Info)))("name").ToString() : Catch : End Try
                ElseIf Arg("source") = "na" Then
                    key = "na." & Arg("email").Trim().ToLower()
                    If Not S.Accounts.TryGetValue(key, ac) Then Send(c, J, D("rst", "ERROR_USERNOTEXIST")) : Return
                    If ac.Password <> Arg("password") Then Send(c, J, D("rst", "ERROR_PASSWORDWRONG")) : Return
                Else
                    Send(c, J, D("rst", "ERROR_INVALIDSOURCE")) : Return
                End If
                Dim tk = Guid.NewGuid().ToString("N") : S.Tokens(tk) = key : Save()
                Send(c, J, D("rst", "OK", "usertoken", tk, "info", UserInfo(ac)))
            Case "user/checkuseremail"
                Send(c, J, D("rst", If(S.Accounts.ContainsKey("na." & Arg("email").Trim().ToLower()), "ERROR_USEREXIST", "OK")))
            Case "user/createuser"
                Dim u = JObject.Parse(Arg("userinfo")), em = If(CStr(u("email")), "").Trim()
                If em = "" OrElse CStr(u("password")) = "" Then Send(c, J, D("rst", "ERROR_INVALIDPARAM")) : Return
                If S.Accounts.ContainsKey("na." & em.ToLower()) Then Send(c, J, D("rst", "ERROR_USEREXIST")) : Return
                S.Accounts("na." & em.ToLower()) = New Acct With {.Source = "na", .Email = em, .Password = CStr(u("password")), .Name = CStr(u("name"))}
                Save() : Send(c, J, D("rst", "OK"))
            Case "user/checkquota"
                Dim lic = me_.LicenseUntil IsNot Nothing AndAlso String.CompareOrdinal(me_.LicenseUntil, Date.Today.ToString("yyyy-MM-dd")) >= 0
                Send(c, J, D("rst", If(lic, "OK", "ERROR_NOQUOTA"), "expiredate", If(me_.LicenseUntil, "")))
            Case "user/getuserinfo"
                Send(c, J, D("rst", "OK", "recokey", who, "userinfo", UserInfo(me_), "source", me_.Source))
            Case "user/getmixedartlist"
                Dim list = S.Docs.Where(Function(x) x.Owner = who).Select(Function(x) Item(x.Id, x.Title, x.DocType, x.Created, base & "v2/storage/art/" & x.Id, ArtText(x.Id))).ToList()
                Dim sample As New List(Of Object)
                For n = 0 To Samples.GetLength(0) - 1
                    If Not me_.HiddenSamples.Contains(Samples(n, 0)) Then sample.Add(Item(Samples(n, 0), Samples(n, 1), "txt", "2014-01-01 00:00:00", base & "v2/storage/art/" & Samples(n, 0), Samples(n, 2)))
                Next
                Send(c, J, D("rst", "OK", "queue", New Object() {}, "list", list, "sample", sample))
            Case "user/getartstatus"
                Dim x = S.Docs.FirstOrDefault(Function(d_) d_.Id = Arg("artid") AndAlso d_.Owner = who)
                If x Is Nothing Then Send(c, J, D("rst", "ERROR_ARTNOTEXIST")) : Return
                Dim it = Item(x.Id, x.Title, x.DocType, x.Created, base & "v2/storage/art/" & x.Id, ArtText(x.Id))
                Send(c, J, D("rst", "OK", "artid", x.Id, "status", "ready", "doctype", x.DocType, "spcount", it("spcount"), "address", it("addr"), "articlename", it("artname"), "createtime", x.Created))
            Case "user/removeart"
                Dim n = S.Docs.RemoveAll(Function(d_) d_.Id = Arg("artid") AndAlso d_.Owner = who)
                If n > 0 Then File.Delete(Path.Combine(DataDir, "docs", Path.GetFileName(Arg("artid")) & ".txt")) : Save()
                Send(c, J, D("rst", If(n > 0, "OK", "ERROR_ARTNOTEXIST")))
            Case "user/deletesampleart"
                Dim ok = Enumerable.Range(0, Samples.GetLength(0)).Any(Function(n) Samples(n, 0) = Arg("artid"))
                If ok AndAlso Not me_.HiddenSamples.Contains(Arg("artid")) Then me_.HiddenSamples.Add(Arg("artid")) : Save()
                Send(c, J, D("rst", If(ok, "OK", "ERROR_ARTNOTEXIST")))
            Case "files/handle"
                Dim key = Arg("s3key"), f = Directory.GetDirectories(Path.Combine(DataDir, "s3")).Select(Function(x) Path.Combine(x, Md5(key))).FirstOrDefault(Function(x) File.Exists(x))
                If f Is Nothing Then Send(c, J, D("rst", "ERROR_FILENOTEXIST")) : Return
                Dim nm = If(key.Contains("_"), key.Substring(key.IndexOf("_"c) + 1), key), ext = Path.GetExtension(nm).TrimStart("."c).ToLower(), text As String
                If ext = "txt" Then
                    text = File.ReadAllText(f)
                ElseIf ext = "rtf" Then
                    text = StripRtf(File.ReadAllText(f, Encoding.GetEncoding(28591)))
                Else
                    Send(c, J, D("rst", "ERROR_UNSUPPORTEDFILE")) : Return
                End If
                Dim nd As New Doc With {.Id = Guid.NewGuid().ToString(), .Owner = who, .Title = Path.GetFileNameWithoutExtension(nm), .DocType = ext, .Created = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")}
                File.WriteAllText(Path.Combine(DataDir, "docs", nd.Id & ".txt"), text) : S.Docs.Add(nd) : Save()
                Send(c, J, D("rst", "OK", "articleid", nd.Id))
            Case "voice/enumerate"
                Send(c, J, D("rst", "true", "listkey", "espeak-ng", "voicecount", CStr(Voices.Count), "voicelist", Voices))
            Case "tts/index.php"
                Dim t = Arg("t"), v As String = Nothing, rate = 0
                If Not VoiceOf.TryGetValue(Arg("r"), v) Then Send(c, J, D("rst", "ERROR_INVALIDVOICE")) : Return
                If t.Trim() = "" Then Send(c, J, D("rst", "ERROR_EMPTYTEXT")) : Return
                Integer.TryParse(Arg("s"), rate)
                Dim qk = If(String.IsNullOrEmpty(who), If(Arg("recognkey") <> "", Arg("recognkey").ToLower(), rt), who) & "|" & Date.Today.ToString("yyyyMMdd"), sofar = 0
                Used.TryGetValue(qk, sofar)
                If sofar + t.Length > 5000 Then Send(c, J, D("rst", "ERROR_NOENOUGHQUOTA")) : Return
                Dim wav = Path.Combine(DataDir, Guid.NewGuid().ToString("N")), mp3 = wav & ".mp3"
                Try
                    Dim wpm = CInt(Math.Min(450, Math.Max(80, 175 * Math.Pow(3, Math.Max(-10, Math.Min(10, rate)) / 10))))
                    Run("espeak-ng", "-b 1 -v " & v & " -s " & wpm & " -w """ & wav & """ --stdin", t)
                    Run("lame", "--quiet """ & wav & """ """ & mp3 & """", Nothing)
                    Used(qk) = sofar + t.Length
                    Send(c, "audio/mp3", File.ReadAllBytes(mp3))
                Finally
                    File.Delete(wav) : File.Delete(mp3)
                End Try
            Case "ebook/getlist"
                Dim rpp = 12, pg = 1, all = Books(), srt = Arg("sort")
                If Not Integer.TryParse(Arg("rowperpage"), rpp) OrElse rpp < 1 Then rpp = 12
                If Not Integer.TryParse(Arg("pageindex"), pg) OrElse pg < 1 Then pg = 1
                If Arg("category") <> "" Then all = all.Where(Function(b) CStr(b("category")) = Arg("category")).ToList()
                If Not all.Count > 0 OrElse Not all(0).ContainsKey(srt) Then srt = "bookname"
                Dim num = {"booksize", "clicknum", "chapternum"}.Contains(srt)
                all = all.OrderBy(Function(b) If(num, CStr(b(srt)).PadLeft(20, "0"c), CStr(b(srt)).ToLower())).ToList()
                If Arg("sortparam").ToLower() = "desc" Then all.Reverse()
                Send(c, J, D("rst", "OK", "pages", CStr((all.Count + rpp - 1) \ rpp), "booknum", CStr(all.Count), "list", all.Skip((pg - 1) * rpp).Take(rpp).ToList()))
            Case Else
                Send(c, J, D("rst", "ERROR_UNKNOWNAPI"))
        End Select
    End Sub
End Module
