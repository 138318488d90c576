' Wraps a SAPI SpVoice and a source of net voices behind one speaking interface with Speaking,
' Pausing, Loading and Ready states. Voices() builds one list with the installed voices first and
' net voices after them, read from a cached netvoices.xml that a background thread rewrites on
' every rebuild. Installed voices speak through _spvoice, either to the speakers or to a file, and
' their end is reported by the SAPI event handlers or by the code that wrote the file. Net voices
' speak one sentence at a time on a worker thread: get the audio bytes, play them through _audio,
' prefetch the next sentence from VoiceDelegate, then wait for AudioStoppedEvent. Stopping a net
' voice works by putting the worker's managed thread id on _stopNetVoiceMgrIDList.
Option Explicit On
Imports System.Xml
Imports Microsoft.Win32
Imports System.IO
Imports SpeechLib
Imports System.Threading

Partial Public Class ClsVoice

    ''' <summary>
    ''' Holds the one sentence the net-voice path has prepared: its text, rate and voice index (the
    ''' key CompareSentence matches), the returned bytes, and two flags set around the fill. After a
    ''' failed fill the whole structure is reset to defaults, so its text is Nothing.
    ''' </summary>
    Private Structure NetVoiceSentenceBuffer
        Dim str As String
        Dim rate As Integer
        Dim voiceindex As Integer
        Dim isBuffered As Boolean
        Dim isBuffering As Boolean
        Dim buffer() As Byte
    End Structure
    ''' <summary>
    ''' Ready is the only state in which Speak, BeginSpeak and the voice setters act; Loading is set
    ''' only while a net-voice sentence is being fetched.
    ''' </summary>
    Public Enum Status
        Speaking
        Pausing
        Loading
        Ready
    End Enum
    Private _rate As Integer
    Private _volume As Integer
    Private _voice As VoiceItem
    ''' <summary>
    ''' Index into _voicelist; because installed voices fill the leading slots in the order
    ''' GetVoices returns them, the same index also picks the SAPI token for an installed voice.
    ''' </summary>
    Private _voiceindex As Integer
    Private _syncspeaktimeout As Integer
    ''' <summary>
    ''' WithEvents so the StartStream, EndStream, Word, Viseme and VoiceChange handlers below
    ''' receive its events.
    ''' </summary>
    Private WithEvents _spvoice As SpVoice
    ''' <summary>
    ''' Installed voices at 0..n-1, followed by the net voices GetNetVoice appends; Nothing until
    ''' Voices() is first called, and the voice setters do nothing while it is Nothing.
    ''' </summary>
    Private _voicelist() As VoiceItem
    ''' <summary>
    ''' The file stream Speak or BeginSpeak write to when given a file name; the code that finishes
    ''' the file closes it and sets this back to Nothing.
    ''' </summary>
    Dim cpFileStream As SpFileStream
    ''' <summary>
    ''' Set by EndSpeak so the next VoiceEnd reports True; the handlers that raise VoiceEnd from it
    ''' clear it again, and EndSpeak's net-voice path waits for that clearing.
    ''' </summary>
    Dim _isManualStop As Boolean = False
    Dim _currentStatus As Status
    ''' <summary>
    ''' Set to False while speech goes to a file, and back to True when that ends or a net-voice
    ''' play ends.
    ''' </summary>
    Private _canPause As Boolean = True
    ''' <summary>
    ''' Shared between the net-voice worker thread and the methods it calls; BufferNext overwrites
    ''' its text while the previous sentence is still playing.
    ''' </summary>
    Dim CurrentSentenceBuffer As NetVoiceSentenceBuffer
    ''' <summary>
    ''' WithEvents so _audio_AudioStoppedEvent can end the wait in WaitUntilPlayFinish.
    ''' </summary>
    Private WithEvents _audio As ClsAudio
    ''' <summary>
    ''' Polled by WaitUntilPlayFinish; cleared when a buffer starts playing, set by
    ''' AudioStoppedEvent or by a failed play.
    ''' </summary>
    Private _audioPlayFinish As Boolean = False
    ''' <summary>
    ''' Written by each NetVoiceSpeak thread at its start, so it names only the latest worker.
    ''' </summary>
    Dim _currentNetVoiceThMgrID As Integer
    Dim _stopNetVoiceMgrIDList As New List(Of Integer) 'For Net Voice ManagerID List When doing stop command, the Mgrid will assign into this list. if the past buffering play function return, this id will be removed. If the function return but find its id is not in this list, do nothing.

    ''' <summary>
    ''' One entry of the voice list, filled either from a SAPI token (isnetvoice False) or from a
    ''' cached net-voice record (isnetvoice True); id is the token id or the net-voice index text.
    ''' </summary>
    Public Class VoiceItem
        Public id As String            'voice id
        Public description As String    'api voice description
        Public name As String
        Public shortshowname As String
        Public fullshowname As String
        ''' <summary>
        ''' For an installed voice this is "short name,  language"; for a net voice it is the short
        ''' name alone.
        ''' </summary>
        Public showname As String
        Public vendor As String
        Public age As String
        Public gender As String
        Public language As String
        Public isnetvoice As Boolean
        Public _spToken As SpObjectToken
    End Class
    ''' <summary>
    ''' Raised on the main thread when a net-voice sentence starts loading.
    ''' </summary>
    Public Event VoicePreparing()
    Public Event VoiceStart()
    ''' <summary>
    ''' Forwards the character position and length of each spoken word from _spvoice's Word event.
    ''' </summary>
    Public Event VoiceHighLight(ByVal Pos As Integer, ByVal Len As Integer)
    Public Event VoiceViseMe(ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType)
    Public Event VoiceChanging(ByVal Voice As VoiceItem)
    Public Event VoicePausing()
    Public Event VoiceResuming()
    ''' <summary>
    ''' isManualStop is True after EndSpeak, and also when a net-voice buffer came back empty.
    ''' </summary>
    Public Event VoiceEnd(ByVal isManualStop As Boolean)
    ''' <summary>
    ''' Clamped to -10..10 before it reaches _spvoice, e.g. 15 becomes 10 and -12 becomes -10.
    ''' </summary>
    Public Property Rate() As Integer
        Get
            Return _rate
        End Get
        Set(ByVal value As Integer)
            If value < -10 Then
                value = -10
            End If
            If value > 10 Then
                value = 10
            End If
            _rate = value
            _spvoice.Rate = _rate
        End Set
    End Property
    ''' <summary>
    ''' Matched by id against _voicelist and ignored unless the status is Ready and the list has
    ''' been built; if ids repeat, the last match wins. Only installed voices are applied to
    ''' _spvoice; a net voice is just remembered, and Speak and BeginSpeak check isnetvoice to
    ''' choose their path.
    ''' </summary>
    Public Property Voice() As VoiceItem
        Get
            Return _voice
        End Get
        Set(ByVal value As VoiceItem)
            If GetStatus() <> Status.Ready Then
                Return
            End If
            If _voicelist Is Nothing Then
                Return
            End If
            For i As Integer = 0 To _voicelist.Length - 1
                If _voicelist(i).id = value.id Then
                    _voice = _voicelist(i)
                    _voiceindex = i
                    If Not _voice.isnetvoice Then
                        ' The list index works as a GetVoices index only because installed voices
                        ' come before net voices in _voicelist.
                        _spvoice.Voice = _spvoice.GetVoices().Item(_voiceindex)
                    Else
                        'For NV, do nothing now
                    End If
                End If
            Next

        End Set
    End Property
    ''' <summary>
    ''' Same as Voice but by position; an index outside 0..Length-1 is ignored, e.g. 5 with a list
    ''' of 5 entries leaves the voice unchanged.
    ''' </summary>
    Public Property VoiceIndex() As Integer
        Get
            Return _voiceindex
        End Get
        Set(ByVal value As Integer)
            If GetStatus() <> Status.Ready Then
                Return
            End If
            If _voicelist Is Nothing Then
                Return
            End If
            If value < 0 Or value > _voicelist.Length - 1 Then
                Return
            End If
            _voiceindex = value
            _voice = _voicelist(value)
            If Not _voice.isnetvoice Then
                _spvoice.Voice = _spvoice.GetVoices().Item(_voiceindex)
            Else
                'For NV, do nothing now
            End If

        End Set
    End Property
    ''' <summary>
    ''' Clamped to 0..100, e.g. -5 becomes 0 and 130 becomes 100.
    ''' </summary>
    Public Property Volume() As Integer
        Get
            Return _volume
        End Get
        Set(ByVal value As Integer)
            If value < 0 Then
                value = 0
            End If
            If value > 100 Then
                value = 100
            End If
            _volume = value
            _spvoice.Volume = _volume
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to _spvoice with no range check.
    ''' </summary>
    Public Property SyncSpeakTimeout() As Integer
        Get
            Return _spvoice.SynchronousSpeakTimeout
        End Get
        Set(ByVal value As Integer)
            Me._spvoice.SynchronousSpeakTimeout = value
        End Set
    End Property

    ''' <summary>
    ''' With IsSupportXml, Speak parses text as SAPI XML, while BeginSpeak does so only when the
    ''' text also contains "&lt;set xml=true&gt;". IsSupportPunc adds the speak-punctuation flag in
    ''' both.
    ''' </summary>
    Public Property IsSupportXml As Boolean = False
    Public Property IsSupportPunc As Boolean = False
    ''' <summary>
    ''' VoiceDelegate is invoked on the main thread by BufferNext to get the sentence after the one
    ''' now playing; returning Nothing, or throwing, is taken as the end of the text.
    ''' </summary>
    Public Delegate Function VoiceRequestNext() As String
    Public Property VoiceDelegate As VoiceRequestNext
    ''' <summary>
    ''' Rebuilds the net-voice records from the layout WriteNetvoice saves: each child of the root
    ''' holds a text node with the name, then elements named "index-&lt;id&gt;", the language code
    ''' and the key, read by position 0 to 3. The name comes from InnerText, which works because the
    ''' other three children are empty elements. Any error shows a message box and returns Nothing.
    ''' </summary>
    Private Function ReadNetVoice() As ClsAPIV2.voiceItemStc()

        Try
            Dim fpath As String = G.Path.ConfigPath("netvoices.xml")
            Dim xmld As New XmlDocument
            Dim xmlcategories As XmlElement
            Dim result() As ClsAPIV2.voiceItemStc
            xmld = New XmlDocument

            xmld.Load(fpath)
            ' The first node of the document is taken as the root; a file that is missing or fails
            ' to parse ends in the Catch instead.
            xmlcategories = xmld.ChildNodes(0)
            If xmlcategories Is Nothing Then
                Return Nothing
            End If
            result = Nothing

            For i = 0 To xmlcategories.ChildNodes.Count - 1

                ' Grows the array by one per child, so a root with no children leaves result
                ' Nothing and Nothing is returned.
                ReDim Preserve result(i)
                result(i).vname = xmlcategories.ChildNodes(i).InnerText 'get voice description
                ' Splitting the element name "index-12" on "-" gives "12".
                result(i).vindex = Split(xmlcategories.ChildNodes(i).ChildNodes(1).Name, "-")(1) 'get voice id according to tag name
                result(i).vlangc = xmlcategories.ChildNodes(i).ChildNodes(2).Name
                result(i).vkey = xmlcategories.ChildNodes(i).ChildNodes(3).Name
            Next
            Return result
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing

        End Try
    End Function
    ''' <summary>
    ''' Runs on the background thread Voices() starts and replaces netvoices.xml with the current
    ''' list, which a later Voices() call reads. A result with no list leaves the file as it was;
    ''' errors are swallowed.
    ''' </summary>
    Private Sub WriteNetvoice()
        Try
            Dim result As ClsAPIV2.VoiceListStc
            result = G.APIV2.Voice_Enumerate()
            If result.voicelist Is Nothing Then
                Return
            End If
            'save to the file
            Dim fpath As String = G.Path.ConfigPath("\netvoices.xml")
            Dim xmld As New XmlDocument
            Dim xmlcategories As XmlElement
            Dim xmlvoice As XmlElement
            Dim xmlchild As XmlText
            Dim xmlindex As XmlNode
            Dim xmlinfo As XmlNode
            Dim xmllangc As XmlNode
            Dim xmlkey As XmlNode
            Dim i As Integer
            xmlcategories = xmld.CreateElement("", "categories", "")
            xmlchild = xmld.CreateTextNode("")
            xmlcategories.AppendChild(xmlchild)
            xmld.AppendChild(xmlcategories)

            For i = 0 To result.voicelist.Length - 1
                xmlvoice = xmld.CreateElement("", "voice" & CStr(i), "")
                ' The order of the four children matters, because ReadNetVoice reads name, index,
                ' language and key by child position.
                xmlinfo = xmld.CreateTextNode(result.voicelist(i).vname)
                xmlindex = xmld.CreateNode(XmlNodeType.Element, "", "index-" & result.voicelist(i).vindex, "") 'can't have number at the beginning of xml attribute, so do a translation
                xmllangc = xmld.CreateNode(XmlNodeType.Element, "", result.voicelist(i).vlangc, "")
                xmlkey = xmld.CreateNode(XmlNodeType.Element, "", result.voicelist(i).vkey, "")
                xmlvoice.AppendChild(xmlinfo)
                xmlvoice.AppendChild(xmlindex)
                xmlvoice.AppendChild(xmllangc)
                xmlvoice.AppendChild(xmlkey)

                xmld.ChildNodes.Item(0).AppendChild(xmlvoice)
            Next
            xmld.Save(fpath)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Appends the cached net voices after any installed voices, starting at baseindex, e.g. 3
    ''' installed and 2 cached give entries 3 and 4. Errors are swallowed and leave the list as far
    ''' as it got.
    ''' </summary>
    Private Sub GetNetVoice()
        Dim result As ClsAPIV2.VoiceListStc
        Dim baseindex As Integer
        Dim nameParts() As String
        Dim keyParts() As String
        Try
            result.voicelist = ReadNetVoice()
            If Not result.voicelist Is Nothing Then
                baseindex = 0
                If result.voicelist.Length > 0 Then
                    If _voicelist Is Nothing Then
                        ReDim _voicelist(result.voicelist.Length - 1)
                    Else
                        baseindex = _voicelist.Length
                        ReDim Preserve _voicelist(_voicelist.Length + result.voicelist.Length - 1)

                    End If

                End If
                For i As Integer = 0 To result.voicelist.Length - 1

                    _voicelist(i + baseindex) = New VoiceItem
                    nameParts = result.voicelist(i).vname.Split(","c)

                    With _voicelist(i + baseindex)
                        .id = result.voicelist(i).vindex
                        .description = result.voicelist(i).vname
                        .name = result.voicelist(i).vname
                        ' Only a name with exactly three comma parts supplies a vendor (its third
                        ' part) and has its key decoded, e.g. "A,B,C" gives vendor "C" and short
                        ' name "A"; any other name gets fixed defaults below.
                        If nameParts.Length = 3 Then
                            .vendor = nameParts(2)
                            ' A key with three underscore parts sets gender from the first ("f"
                            ' Female, anything else Male) and age from the second ("a" Adult, "k"
                            ' Kids, anything else leaves age unset), e.g. "f_k_1" gives Female,
                            ' Kids.
                            keyParts = result.voicelist(i).vkey.Split("_"c)
                            If keyParts.Length = 3 Then
                                If keyParts(0) = "f" Then
                                    .gender = "Female"
                                Else
                                    .gender = "Male"
                                End If
                                If keyParts(1) = "a" Then
                                    .age = "Adult"
                                ElseIf keyParts(1) = "k" Then
                                    .age = "Kids"
                                End If
                            Else
                                .age = "Adult"
                                .gender = "Female"
                            End If
                            ' Language codes GetNetVoiceLanguageName doesn't list give "".
                            .language = GetNetVoiceLanguageName(result.voicelist(i).vlangc)
                            .shortshowname = nameParts(0)
                            .showname = .shortshowname
                        Else
                            ' Fixed vendor, age and gender for names that don't split into three
                            ' parts.
                            .vendor = "VelteRel"
                            .age = "Adult"
                            .gender = "Female"
                            .language = GetNetVoiceLanguageName(result.voicelist(i).vlangc)
                            .shortshowname = result.voicelist(i).vname.Split(","c)(0)
                            .showname = .shortshowname
                        End If

                        .fullshowname = result.voicelist(i).vname
                        .isnetvoice = True
                    End With
                Next

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds the list on the first call or when refresh is True, otherwise returns the cached
    ''' array. Installed SAPI tokens fill it first, then GetNetVoice appends the cached net voices,
    ''' and a new thread rewrites netvoices.xml afterwards. Any error returns Nothing.
    ''' </summary>
    Public Function Voices(Optional ByVal refresh As Boolean = False) As VoiceItem()
        Try
            If _voicelist Is Nothing Or refresh Then
                Dim tokens As ISpeechObjectTokens = _spvoice.GetVoices()
                If tokens.Count > 0 Then
                    ReDim _voicelist(tokens.Count - 1)
                    For i As Integer = 0 To tokens.Count - 1
                        _voicelist(i) = New VoiceItem
                        With _voicelist(i)
                            .id = tokens.Item(i).Id
                            .description = tokens.Item(i).GetDescription()
                            .name = tokens.Item(i).GetAttribute("Name")
                            ' Vendor and age each get a fallback if reading them throws; Gender
                            ' and Language have none, so an error there ends in the outer Catch.
                            Try
                                .vendor = tokens.Item(i).GetAttribute("Vendor")
                            Catch ex As Exception
                                .vendor = ""
                            End Try

                            Try
                                .age = tokens.Item(i).GetAttribute("Age")
                            Catch ex As Exception
                                .age = "Adult"
                            End Try

                            .gender = tokens.Item(i).GetAttribute("Gender")
                            .language = GetLocalVoiceLanguageName(tokens.Item(i).GetAttribute("Language"))
                            Try
                                ' String.Replace throws on an empty search string, so an empty
                                ' vendor drops to the Catch and keeps the trimmed name. Example:
                                ' name "X Voice_HQ" with vendor "X" gives "Voice".
                                .shortshowname = .name.Replace(.vendor, "").Trim
                                .shortshowname = .shortshowname.Replace("_HQ", "").Trim
                            Catch ex As Exception
                                .shortshowname = .name.Trim
                            End Try

                            ' E.g. short name "Voice" with language "US English" gives "Voice,  US
                            ' English".
                            .showname = .shortshowname + ",  " + .language
                            .fullshowname = .description
                            .isnetvoice = False
                        End With

                    Next
                End If
                Me.GetNetVoice()

                ' The file rewrite starts only after GetNetVoice has read the file, so this call
                ' still uses the previous contents and changes show up on a later rebuild.
                Dim thr As Threading.Thread
                thr = New Threading.Thread(AddressOf WriteNetvoice)
                thr.Start()
                Return _voicelist
            Else
                Return _voicelist
            End If

        Catch ex As Exception
            Return Nothing

        End Try

    End Function
    ''' <summary>
    ''' Lists SpeechAudioFormatType names that start with "SAFT" and have a digit right after it,
    ''' e.g. "SAFT22kHz16BitMono" is kept and "SAFTText" is dropped; these are the names Speak's
    ''' fileformat parameter accepts.
    ''' </summary>
    Public Function GetSupportFormats() As String()
        Dim flist() As String 'list of formats, only select those that begin with SAFT followed by a number
        Dim formats As New List(Of String)
        flist = System.Enum.GetNames(GetType(SpeechLib.SpeechAudioFormatType))
        For i = 0 To flist.Length - 1
            If flist(i).StartsWith("SAFT") Then
                If IsNumeric(flist(i).Substring(4, 1)) Then
                    formats.Add(flist(i))
                End If

            End If
        Next
        Return formats.ToArray

    End Function

    ''' <summary>
    ''' Two sentences match when text, rate and voice index are all equal; bytes and flags are
    ''' ignored, so a match alone does not mean the audio is ready.
    ''' </summary>
    Private Function CompareSentence(ByVal sentenceA As NetVoiceSentenceBuffer, ByVal sentenceB As NetVoiceSentenceBuffer) As Boolean
        If sentenceA.str = sentenceB.str And sentenceA.rate = sentenceB.rate And sentenceA.voiceindex = sentenceB.voiceindex Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Gets the bytes for CurrentSentenceBuffer's text, voice id and rate from G.APIV2.TTS_TTS and
    ''' stores them in place. On Nothing the whole structure is reset, so the next Speak with that
    ''' text won't match and fetches again, and PlayBuffer on the reset buffer takes its failure
    ''' path.
    ''' </summary>
    Private Sub FillCurrentBuffer()
        Dim buf() As Byte
        CurrentSentenceBuffer.isBuffered = False
        CurrentSentenceBuffer.isBuffering = True
        ' voiceindex must be a valid _voicelist index; the rate goes as text, e.g. -2 is passed as
        ' "-2".
        buf = G.APIV2.TTS_TTS(CurrentSentenceBuffer.str, _voicelist(CurrentSentenceBuffer.voiceindex).id, CStr(CurrentSentenceBuffer.rate))
        If buf Is Nothing Then
            CurrentSentenceBuffer = Nothing
        Else
            CurrentSentenceBuffer.buffer = buf
        End If
        CurrentSentenceBuffer.isBuffered = True
        CurrentSentenceBuffer.isBuffering = False
    End Sub
    ''' <summary>
    ''' Returns at once if EndSpeak has put this thread's id on the stop list; otherwise marks
    ''' Loading and asks the main thread to raise VoicePreparing before waiting 500 ms and filling
    ''' the buffer.
    ''' </summary>
    Private Sub BufferCurrent()
        Dim mgrID As Integer = Threading.Thread.CurrentThread.ManagedThreadId
        If _stopNetVoiceMgrIDList.Contains(mgrID) Then
            Debug.Print("buffer current return" & CStr(mgrID))
            Return
        End If
        _currentStatus = Status.Loading
        G.Invoke.InvokeInMainThread(New MethodInvoker(Sub() RaiseEvent VoicePreparing())) 'netvoice show the preparing balloon
        Debug.Print("buffer current")
        Threading.Thread.Sleep(500)

        FillCurrentBuffer()

    End Sub
    ''' <summary>
    ''' Prefetches the following sentence: asks VoiceDelegate on the main thread, resets the buffer
    ''' when it returns Nothing, otherwise replaces only the text, keeping the last rate and voice
    ''' index, and fills. The next Speak call then matches and plays without fetching, but only if
    ''' the caller passes exactly the string the delegate returned and has not changed voice or
    ''' rate.
    ''' </summary>
    Private Sub BufferNext()

        Dim nextstr As String

        Dim mgrID As Integer = Threading.Thread.CurrentThread.ManagedThreadId
        If _stopNetVoiceMgrIDList.Contains(mgrID) Then
            Debug.Print("buffer next return" & CStr(mgrID))
            Return
        End If
        Debug.Print("buffer next")

        nextstr = Nothing
        'get next from the current file
        Dim nextstrinvoker As New MethodInvoker(Sub()
                                                    If Not VoiceDelegate Is Nothing Then
                                                        Try
                                                            nextstr = VoiceDelegate.Invoke()
                                                        Catch ex As Exception

                                                        End Try

                                                    End If

                                                End Sub)
        G.Invoke.InvokeInMainThread(nextstrinvoker) 'get next read string in the main thread
        If nextstr Is Nothing Then
            CurrentSentenceBuffer = Nothing
            Return 'If we get a nothing string, it means this is the last sentence in the file
        End If
        CurrentSentenceBuffer.str = nextstr
        Thread.Sleep(200) 'sleep 200 here to prevent request too fast to api will cause api error

        FillCurrentBuffer()

    End Sub

    ''' <summary>
    ''' Returns if this thread was stopped. A Nothing buffer is the fetch failure case: it puts its
    ''' own thread id on the stop list, so the rest of this Speak call returns and
    ''' WaitUntilPlayFinish exits, then sets Ready, raises VoiceEnd(True) and posts "NC_NetError".
    ''' Otherwise it marks Speaking, raises VoiceStart and starts MP3 playback.
    ''' </summary>
    Private Sub PlayBuffer(ByVal buffer() As Byte)
        Dim bufferCopy() As Byte
        Dim mgrID As Integer = Threading.Thread.CurrentThread.ManagedThreadId
        If _stopNetVoiceMgrIDList.Contains(mgrID) Then
            Debug.Print("play buffer return" & CStr(mgrID))
            Return
        End If
        Debug.Print("play buffer")
        If buffer Is Nothing Then
            'play error, do finish remove
            _stopNetVoiceMgrIDList.Add(mgrID)
            _audioPlayFinish = True
            _currentStatus = Status.Ready
            _canPause = True
            G.Invoke.InvokeInMainThread(New MethodInvoker(Sub() RaiseEvent VoiceEnd(True)))

            G.Notification.Post("NC_NetError", Nothing)

            Return
        End If
        _currentStatus = Status.Speaking

        ' Cleared before playback starts, so WaitUntilPlayFinish does not take the previous
        ' sentence's finish as this one's.
        _audioPlayFinish = False
        G.Invoke.InvokeInMainThread(New MethodInvoker(Sub() RaiseEvent VoiceStart()))

        ' The player gets its own array, separate from CurrentSentenceBuffer.buffer, which
        ' BufferNext replaces straight after this call.
        ReDim bufferCopy(0 To buffer.Length - 1)

        System.Array.Copy(buffer, bufferCopy, buffer.Length)
        _audio.PlayAudioBuffer(bufferCopy, libZPlay.TStreamFormat.sfMp3)
    End Sub
    ''' <summary>
    ''' Polls every 10 ms until _audioPlayFinish is set by AudioStoppedEvent or by a failed play, or
    ''' this thread's id is on the stop list.
    ''' </summary>
    Private Sub WaitUntilPlayFinish()
        ' A thread stopped while loading plays nothing, so it stops waiting at once.
        While _audioPlayFinish = False And Not _stopNetVoiceMgrIDList.Contains(Thread.CurrentThread.ManagedThreadId)
            Thread.Sleep(10)
        End While
    End Sub
    ''' <summary>
    ''' Speaks synchronously. Does nothing unless Ready; a voiceindex or rate of -1000 keeps the
    ''' current setting, any other value goes through the VoiceIndex or Rate setter with their
    ''' checks and clamping. Installed voices block in _spvoice.Speak and, with a file name, report
    ''' the end here; net voices run the fetch, play, prefetch and wait sequence on the calling
    ''' thread.
    ''' </summary>
    Public Sub Speak(ByVal text As String, Optional ByVal voiceindex As Integer = -1000, Optional ByVal rate As Integer = -1000, Optional ByVal filename As String = Nothing, Optional ByVal fileformat As String = "SAFT22kHz16BitMono")
        Dim voicedesc As String 'voice description 
        Dim sentencebuffer As NetVoiceSentenceBuffer
        If _currentStatus <> Status.Ready Then
            Return
        End If
        _isManualStop = False
        If voiceindex <> -1000 Then
            Me.VoiceIndex = voiceindex
        End If
        If rate <> -1000 Then
            Me.Rate = rate
        End If
        ' The net-voice branch blocks until the sentence has finished playing; BeginSpeak runs it
        ' on its own thread through NetVoiceSpeak.
        If Voice.isnetvoice = False Then

            If Not filename Is Nothing Then
                _canPause = False
                cpFileStream = New SpFileStream
                ' Enum.Parse takes the format name, e.g. "SAFT22kHz16BitMono"; a name that is not
                ' in SpeechAudioFormatType throws ArgumentException.
                cpFileStream.Format.Type = CType([Enum].Parse(GetType(SpeechAudioFormatType), fileformat), SpeechAudioFormatType)
                cpFileStream.Open(filename, SpeechStreamFileMode.SSFMCreateForWrite)
                _spvoice.AllowAudioOutputFormatChangesOnNextSet = False
                _spvoice.AudioOutputStream = cpFileStream
            ElseIf TypeOf _spvoice.AudioOutputStream Is SpFileStream Then
                ' Back to the speakers after speaking to a file.
                _spvoice.AudioOutputStream = New SpMMAudioOut
            End If
            voicedesc = _spvoice.Voice.GetDescription


            ' Every variant purges queued speech first, and without SVSFlagsAsync the call returns
            ' only when speaking has ended.
            If IsSupportXml Then
                If IsSupportPunc Then
                    _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsXML Or SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc)
                Else
                    _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsXML)
                End If

            Else
                If IsSupportPunc Then
                    _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsNotXML Or SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc)
                Else
                    _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsNotXML)
                End If

            End If


            ' _spvoice_EndStream ignores file streams, so the file job is closed and reported
            ' here, with _isManualStop choosing the VoiceEnd argument.
            If Not filename Is Nothing Then
                cpFileStream.Close()
                cpFileStream = Nothing
                _currentStatus = Status.Ready
                _canPause = True
                If _isManualStop Then
                    _isManualStop = False
                    RaiseEvent VoiceEnd(True)
                Else
                    RaiseEvent VoiceEnd(False)
                End If
            End If
        Else


            'netvoice process here

            sentencebuffer = Nothing
            sentencebuffer.str = text
            sentencebuffer.voiceindex = Me.VoiceIndex
            sentencebuffer.rate = Me.Rate
            'if the same as current file 
            If CompareSentence(CurrentSentenceBuffer, sentencebuffer) Then
                ' Buffered: play at once, prefetch the next sentence while it plays, then wait.
                ' Not yet buffered: fetch first, then the same steps.
                If CurrentSentenceBuffer.isBuffered Then
                    'play
                    'download next one
                    PlayBuffer(CurrentSentenceBuffer.buffer)
                    BufferNext()

                    WaitUntilPlayFinish()
                Else

                    'buffer the first time
                    BufferCurrent()
                    'play the current one
                    PlayBuffer(CurrentSentenceBuffer.buffer)
                    'go to find next voice
                    BufferNext()
                    WaitUntilPlayFinish()
                End If
            Else
                'update the current buffer setting
                CurrentSentenceBuffer.str = text
                ' A new sentence, voice or rate: reset the key, fetch, play, prefetch and wait.
                CurrentSentenceBuffer.voiceindex = Me.VoiceIndex
                CurrentSentenceBuffer.rate = Me.Rate
                BufferCurrent()
                'play the current one
                PlayBuffer(CurrentSentenceBuffer.buffer)
                'go to find next voice
                BufferNext()
                WaitUntilPlayFinish()
            End If

        End If


    End Sub
    ''' <summary>
    ''' Asynchronous counterpart of Speak with the same Ready check and -1000 defaults. Installed
    ''' voices speak with SVSFlagsAsync and end through _spvoice_EndStream, except file output,
    ''' which a worker thread waits for, closes and reports on the main thread. Net voices hand the
    ''' whole synchronous sequence to a new NetVoiceSpeak thread.
    ''' </summary>
    Public Sub BeginSpeak(ByVal text As String, Optional ByVal voiceindex As Integer = -1000, Optional ByVal rate As Integer = -1000, Optional ByVal filename As String = Nothing, Optional ByVal fileformat As String = "SAFT22kHz16BitMono")
        Dim voicedesc As String 'voice description 
        If _currentStatus <> Status.Ready Then
            Return
        End If
        _isManualStop = False

        If voiceindex <> -1000 Then
            Me.VoiceIndex = voiceindex
        End If
        If rate <> -1000 Then
            Me.Rate = rate
        End If

        If Voice.isnetvoice = False Then
            If Not filename Is Nothing Then
                _canPause = False
                cpFileStream = New SpFileStream
                cpFileStream.Format.Type = CType([Enum].Parse(GetType(SpeechAudioFormatType), fileformat), SpeechAudioFormatType)
                ' Opened as in Speak, but with the third argument True.
                cpFileStream.Open(filename, SpeechStreamFileMode.SSFMCreateForWrite, True)
                _spvoice.AllowAudioOutputFormatChangesOnNextSet = False
                _spvoice.AudioOutputStream = cpFileStream
            ElseIf TypeOf _spvoice.AudioOutputStream Is SpFileStream Then
                _spvoice.AudioOutputStream = New SpMMAudioOut
            End If

            ' Set before and after the stream is reassigned, so SAPI keeps the format chosen here
            ' instead of replacing it when the stream is set.
            _spvoice.AllowAudioOutputFormatChangesOnNextSet = False
            voicedesc = _spvoice.Voice.GetDescription
            Dim is22k As Boolean
            ' A voice whose description contains "22k" gets 22 kHz output, any other gets 16 kHz; a
            ' file keeps the format asked for. Assigning the stream to itself applies the format.
            is22k = voicedesc.Contains("22k")
            If Not filename Is Nothing Then
            ElseIf is22k Then
                _spvoice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT22kHz16BitMono
            Else
                _spvoice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT16kHz16BitMono
            End If
            _spvoice.AudioOutputStream = _spvoice.AudioOutputStream
            _spvoice.AllowAudioOutputFormatChangesOnNextSet = False
            If IsSupportXml Then
                ' Text is parsed as XML only if IsSupportXml is on and the text contains the
                ' literal "<set xml=true>"; plain text stays non-XML even with IsSupportXml True.
                If InStr(text, "<set xml=true>") > 0 Then
                    If IsSupportPunc Then
                        _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsXML Or SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc)
                    Else
                        _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsXML)
                    End If
                Else
                    If IsSupportPunc Then
                        _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsNotXML Or SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc)
                    Else
                        _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsNotXML)
                    End If
                End If
            Else
                If IsSupportPunc Then
                    _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsNotXML Or SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc)
                Else
                    _spvoice.Speak(text, SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Or SpeechVoiceSpeakFlags.SVSFIsNotXML)
                End If
            End If

            ' Marked Speaking right away, so Speak and BeginSpeak refuse new work until the worker
            ' below sets Ready.
            If Not filename Is Nothing Then
                _currentStatus = Status.Speaking
                Dim th As New Thread(Sub()
                                         ' WaitUntilDone(-1) waits with no time limit; the file is
                                         ' closed only after it returns, so all the speech is in
                                         ' it.
                                         _spvoice.WaitUntilDone(-1)
                                         cpFileStream.Close()
                                         cpFileStream = Nothing
                                         _currentStatus = Status.Ready
                                         _canPause = True
                                         G.Invoke.InvokeInMainThread(New MethodInvoker(Sub()
                                                                                           If _isManualStop Then
                                                                                               _isManualStop = False
                                                                                               RaiseEvent VoiceEnd(True)
                                                                                           Else
                                                                                               RaiseEvent VoiceEnd(False)
                                                                                           End If
                                                                                       End Sub))
                                     End Sub)
                th.Start()
            End If
        Else

            ' The lambda captures text; the thread lives until this sentence's playback ends or is
            ' stopped.
            Dim netvoicespeakth As New Thread(Sub() NetVoiceSpeak(text))
            netvoicespeakth.Start()

        End If
    End Sub

    ''' <summary>
    ''' The thread body for online voices. Its id is the one EndSpeak puts on the stop list.
    ''' </summary>
    Private Sub NetVoiceSpeak(ByVal text As String)
        _currentNetVoiceThMgrID = Thread.CurrentThread.ManagedThreadId
        ' Blocks this thread for the whole sentence, including the prefetch of the next one.
        Speak(text)
    End Sub

    ''' <summary>
    ''' Does nothing when Ready. Sets _isManualStop so the resulting VoiceEnd reports True.
    ''' Installed voices are resumed and purged; net voices put the worker's thread id on the stop
    ''' list and, if playing or paused, stop the audio and wait for the stop handler; while loading,
    ''' the end is reported here at once.
    ''' </summary>
    Public Sub EndSpeak()
        If _currentStatus = Status.Ready Then
            Return
        End If
        _isManualStop = True
        If Voice.isnetvoice = False Then
            ' Paused after the voice had already finished: EndStream returned early because of
            ' Pausing, so after the purge this branch sets Ready and raises VoiceEnd itself.
            If _currentStatus = Status.Pausing And _spvoice.Status.RunningState = SpeechRunState.SRSEDone Then

                _spvoice.Resume()
                _spvoice.Speak(Nothing, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                _currentStatus = Status.Ready
                If _isManualStop Then
                    _isManualStop = False
                    RaiseEvent VoiceEnd(True)
                Else
                    RaiseEvent VoiceEnd(False)
                End If

            Else
                ' Still running: resume and purge, and leave Ready and VoiceEnd to
                ' _spvoice_EndStream.
                _spvoice.Resume()
                _currentStatus = Status.Speaking
                _spvoice.Speak(Nothing, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)

            End If

        Else
            'netvoice process here
            _stopNetVoiceMgrIDList.Add(_currentNetVoiceThMgrID)
            Debug.Print("threading list ", _stopNetVoiceMgrIDList.ToString)
            ' The worker's next BufferNext, PlayBuffer or wait returns as soon as it finds its id
            ' on the list.
            If _currentStatus = Status.Speaking Or _currentStatus = Status.Pausing Then
                'stop audio play
                _audio.StopPlayAudio()

                ' _audio_AudioStoppedEvent clears _isManualStop inside its main-thread callback;
                ' DoEvents keeps messages flowing while waiting for that, and the id is removed
                ' from the list once it has happened.
                While _isManualStop
                    Application.DoEvents()
                End While
                If _stopNetVoiceMgrIDList.Contains(_currentNetVoiceThMgrID) Then
                    _stopNetVoiceMgrIDList.Remove(_currentNetVoiceThMgrID)
                    Return
                End If
                Debug.Print("finish end speak")

            Else
                ' Loading: no audio is playing, so no stop event will come; Ready and
                ' VoiceEnd(True) are set here and the worker returns at its next stop-list check.
                _canPause = True
                _currentStatus = Status.Ready
                G.Invoke.InvokeInMainThread(New MethodInvoker(Sub() RaiseEvent VoiceEnd(True)))
                Debug.Print("no wait finish end speak")
            End If

        End If

    End Sub
    Public Function GetStatus() As Status
        Return _currentStatus
    End Function
    ''' <summary>
    ''' Pausing twice, or with nothing speaking, is a no-op.
    ''' </summary>
    Public Sub PauseSpeak()

        If _currentStatus = Status.Pausing Or _currentStatus = Status.Ready Then 'do nothing
            Return
        End If
        ' Installed voices pause _spvoice and net voices pause the audio player; both mark Pausing
        ' and raise VoicePausing on the calling thread.
        If Voice.isnetvoice = False Then
            _spvoice.Pause()
            _currentStatus = Status.Pausing
            RaiseEvent VoicePausing()
        Else
            'pause audio
            _audio.PauseAudio()
            _currentStatus = Status.Pausing
            RaiseEvent VoicePausing()
        End If


    End Sub
    ''' <summary>
    ''' Ignored while Speaking. Net voices resume the audio player and go back to Speaking.
    ''' </summary>
    Public Sub ResumeSpeak()
        If _currentStatus = Status.Speaking Then
            'do nothing
            Return
        End If
        If Voice.isnetvoice = False Then
            ' The voice finished during the pause and EndStream returned early because of Pausing,
            ' so this branch purges, sets Ready and raises VoiceEnd itself.
            If _spvoice.Status.RunningState = SpeechRunState.SRSEDone Then
                _spvoice.Resume()
                _currentStatus = Status.Speaking
                RaiseEvent VoiceResuming()
                _spvoice.Speak(Nothing, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                _currentStatus = Status.Ready
                If _isManualStop Then
                    _isManualStop = False
                    RaiseEvent VoiceEnd(True)
                Else
                    RaiseEvent VoiceEnd(False)
                End If
            Else
                _spvoice.Resume()
                _currentStatus = Status.Speaking
                RaiseEvent VoiceResuming()

            End If
        Else
            'netvoice process here

            'resume audio
            _audio.ResumeAudio()
            _currentStatus = Status.Speaking
            RaiseEvent VoiceResuming()
        End If
    End Sub


    ''' <summary>
    ''' With On Error Resume Next any failing step continues at the next line. Reads the "apppath"
    ''' value of an application key under HKEY_LOCAL_MACHINE\SOFTWARE; when that key is missing,
    ''' returns a Settings folder under My Documents instead.
    ''' </summary>
    Public Function GetAPPPathbyReg() As String
        On Error Resume Next
        Dim reg1 As Microsoft.Win32.RegistryKey, appKey As Microsoft.Win32.RegistryKey, path As String
        reg1 = Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        appKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Dallarix10", False)
        reg1.Close()
        If appKey Is Nothing Then
            path = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\VelteRel\Settings"
            Return path
        End If
        Debug.Print(appKey.ToString)
        path = CStr(appKey.GetValue("apppath"))
        appKey.Close()
        Return path
    End Function
    ''' <summary>
    ''' Creates the SAPI voice and the audio player and starts in Ready, with format changes on
    ''' stream assignment turned off from the start.
    ''' </summary>
    Public Sub New()
        _spvoice = New SpVoice
        _audio = New ClsAudio
        _currentStatus = Status.Ready
        _spvoice.AllowAudioOutputFormatChangesOnNextSet = False
    End Sub
    ''' <summary>
    ''' Maps the language codes stored as element names in netvoices.xml to display names; matching
    ''' is exact and case-sensitive, and any other code gives "".
    ''' </summary>
    Private Function GetNetVoiceLanguageName(ByVal key As String) As String
        Select Case key
            Case "en_us"
                Return "US English"
            Case "en_uk"
                Return "UK English"
            Case "es_us"
                Return "Spanish"
            Case "de_de"
                Return "German"
            Case "fr_fr"
                Return "French"
            Case "fr_ca"
                Return "Canadian French"
            Case "it_it"
                Return "Italian"
            Case "ar_ar"
                Return "Arabic"
            Case "zh_cn"
                Return "Chinese"
            Case "kr_kr"
                Return "Korean"
            Case "jp_jp"
                Return "Japanese"
            Case "pt-pt"
                Return "Portuguese"
            Case Else
                Return ""
        End Select

    End Function
    ''' <summary>
    ''' Takes the part of a token's Language attribute before the first semicolon, lower-cases it
    ''' and maps it to a name, e.g. "409;9" gives "US English". Codes are compared as text, so forms
    ''' with and without a leading zero differ, which is why "040c" and "40c" both map to French.
    ''' Unknown codes give "".
    ''' </summary>
    Private Function GetLocalVoiceLanguageName(ByVal key As String) As String
        Dim langCode As String
        langCode = key.Split(";"c)(0)
        If langCode Is Nothing Then
            Return ""
        End If
        langCode = langCode.ToLower

        Select Case langCode
            Case "436"
                Return "Afrikaans"
            Case "041c"
                Return "Albanian"
            Case "401"
                Return "Arabic"
            Case "801"
                Return "Arabic_Iraq"
            Case "0c01"
                Return "Arabic_Egypt"
            Case "1001"
                Return "Arabic_Libya"
            Case "1401"
                Return "Arabic_Algeria"
            Case "1801"
                Return "Arabic_Morocco"
            Case "1c01"
                Return "Arabic_Tunisia"
            Case "2001"
                Return "Arabic_Oman"
            Case "2401"
                Return "Arabic_Yemen"
            Case "2801"
                Return "Arabic_Syria"
            Case "2c01"
                Return "Arabic_Jordan"
            Case "3001"
                Return "Arabic_Lebanon"
            Case "3401"
                Return "Arabic_Kuwait"
            Case "3801"
                Return "Arabic_UAE"
            Case "3c01"
                Return "Arabic_Bahrain"
            Case "4001"
                Return "Arabic_Qatar"
            Case "042b"
                Return "Armenian"
            Case "042c"
                Return "Azeri_Latin"
            Case "082c"
                Return "Azeri_Cyrillic"
            Case "42d"
                Return "Basque"
            Case "423"
                Return "Belarusian"
            Case "402"
                Return "Bulgarian"
            Case "403"
                Return "Catalan"
            Case "404"
                Return "Chinese_Taiwan"
            Case "804"
                Return "Chinese"
            Case "0c04"
                Return "Chinese_Hong_Kong"
            Case "1004"
                Return "Chinese_Singapore"
            Case "1404"
                Return "Chinese_Macau"
            Case "041a"
                Return "Croatian"
            Case "405"
                Return "Czech"
            Case "406"
                Return "Danish"
            Case "413"
                Return "Dutch_Standard"
            Case "813"
                Return "Dutch_Belgian"
            Case "409"
                Return "US English"
            Case "809"
                Return "UK English"
            Case "0c09"
                Return "English_Australian"
            Case "1009"
                Return "English_Canadian"
            Case "1409"
                Return "English_New_Zealand"
            Case "1809"
                Return "English_Irish"
            Case "1c09"
                Return "English_South_Africa"
            Case "2009"
                Return "English_Jamaica"
            Case "2409"
                Return "English_Caribbean"
            Case "2809"
                Return "English_Belize"
            Case "2c09"
                Return "English_Trinidad"
            Case "3009"
                Return "English_Zimbabwe"
            Case "3409"
                Return "English_Philippines"
            Case "425"
                Return "Estonian"
            Case "438"
                Return "Faeroese"
            Case "429"
                Return "Farsi"
            Case "040b"
                Return "Finnish"
            Case "040c"
                Return "French"
            Case "40c"
                Return "French"
            Case "080c"
                Return "French_Belgian"
            Case "0c0c"
                Return "Canadian French"
            Case "100c"
                Return "French_Swiss"
            Case "140c"
                Return "French_Luxembourg"
            Case "180c"
                Return "French_Monaco"
            Case "437"
                Return "Georgian"
            Case "407"
                Return "German"
            Case "807"
                Return "German_Swiss"
            Case "0c07"
                Return "German_Austrian"
            Case "1007"
                Return "German_Luxembourg"
            Case "408"
                Return "Greek"
            Case "40d"
                Return "Hebrew"
            Case "439"
                Return "Hindi"
            Case "040e"
                Return "Hungarian"
            Case "040f"
                Return "Icelandic"
            Case "421"
                Return "Indonesian"
            Case "410"
                Return "Italian"
            Case "810"
                Return "Italian_Swiss"
            Case "411"
                Return "Japanese"
            Case "043f"
                Return "Kazakh"
            Case "457"
                Return "Konkani"
            Case "412"
                Return "Korean"
            Case "426"
                Return "Latvian"
            Case "427"
                Return "Lithuanian"
            Case "042f"
                Return "FYRO Macedonian"
            Case "043e"
                Return "Malay_Malaysia"
            Case "083e"
                Return "Malay_Brunei_Darussalam"
            Case "044e"
                Return "Marathi"
            Case "414"
                Return "Norwegian_Bokmal"
            Case "814"
                Return "Norwegian_Nynorsk"
            Case "415"
                Return "Polish"
            Case "416"
                Return "Portuguese_Brazilian"
            Case "816"
                Return "Portuguese"
            Case "418"
                Return "Romanian"
            Case "419"
                Return "Russian"
            Case "044f"
                Return "Sanskrit"
            Case "081a"
                Return "Serbian_Latin"
            Case "0c1a"
                Return "Serbian_Cyrillic"
            Case "041b"
                Return "Slovak"
            Case "424"
                Return "Slovenian"
            Case "040a"
                Return "Spanish_Traditional_Sort"
            Case "080a"
                Return "Spanish_Mexican"
            Case "0c0a"
                Return "Spanish_Modern_Sort"
            Case "100a"
                Return "Spanish_Guatemala"
            Case "140a"
                Return "Spanish_Costa_Rica"
            Case "180a"
                Return "Spanish_Panama"
            Case "1c0a"
                Return "Spanish_Dominican_Republic"
            Case "200a"
                Return "Spanish_Venezuela"
            Case "240a"
                Return "Spanish_Colombia"
            Case "280a"
                Return "Spanish_Peru"
            Case "2c0a"
                Return "Spanish_Argentina"
            Case "300a"
                Return "Spanish_Ecuador"
            Case "340a"
                Return "Spanish_Chile"
            Case "380a"
                Return "Spanish_Uruguay"
            Case "3c0a"
                Return "Spanish_Paraguay"
            Case "400a"
                Return "Spanish_Bolivia"
            Case "440a"
                Return "Spanish_El_Salvador"
            Case "480a"
                Return "Spanish_Honduras"
            Case "4c0a"
                Return "Spanish_Nicaragua"
            Case "500a"
                Return "Spanish_Puerto_Rico"
            Case "540a"
                Return "Spanish"
            Case "441"
                Return "Swahili"
            Case "041d"
                Return "Swedish"
            Case "081d"
                Return "Swedish"
            Case "449"
                Return "Tamil"
            Case "444"
                Return "Tatar"
            Case "041e"
                Return "Thai"
            Case "041f"
                Return "Turkish"
            Case "422"
                Return "Ukrainian"
            Case "420"
                Return "Urdu"
            Case "443"
                Return "Uzbek_Latin"
            Case "843"
                Return "Uzbek_Cyrillic"
            Case "042a"
                Return "Vietnamese"
            Case Else
                Return ""
        End Select


    End Function

    ''' <summary>
    ''' Ignored while Pausing, so the pause paths in EndSpeak and ResumeSpeak report the end
    ''' themselves. Otherwise sets Ready, closes a leftover file stream and raises VoiceEnd from
    ''' _isManualStop, clearing that flag.
    ''' </summary>
    Private Sub _spvoice_EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Handles _spvoice.EndStream
        If _currentStatus = Status.Pausing Then
            Return
        End If
        ' The end of speech to a file is reported by the Speak or BeginSpeak call that wrote it.
        If TypeOf _spvoice.AudioOutputStream Is SpFileStream Then Return
        _currentStatus = Status.Ready
        If Not cpFileStream Is Nothing Then
            cpFileStream.Close()
        End If
        If _isManualStop Then
            _isManualStop = False
            RaiseEvent VoiceEnd(True)
        Else
            RaiseEvent VoiceEnd(False)
        End If

    End Sub

    ''' <summary>
    ''' Each new SAPI stream marks Speaking and raises VoiceStart on the main thread; for speaker
    ''' output this is where installed voices reach Speaking.
    ''' </summary>
    Private Sub _spvoice_StartStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Handles _spvoice.StartStream
        _currentStatus = Status.Speaking
        G.Invoke.InvokeInMainThread(New MethodInvoker(Sub() RaiseEvent VoiceStart()))
    End Sub


    Private Sub _spvoice_Viseme(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType) Handles _spvoice.Viseme
        RaiseEvent VoiceViseMe(Duration, NextVisemeId, Feature, CurrentVisemeId)
    End Sub

    ''' <summary>
    ''' Keeps _voice in step with voice changes that occur inside the speech stream; _voiceindex is
    ''' left unchanged, and a token not in the list changes nothing.
    ''' </summary>
    Private Sub _spvoice_VoiceChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As SpObjectToken) Handles _spvoice.VoiceChange
        For i As Integer = 0 To _voicelist.Length - 1
            If _voicelist(i).id = VoiceObjectToken.Id Then
                _voice = _voicelist(i)
                RaiseEvent VoiceChanging(_voicelist(i))
                Return
            End If
        Next
    End Sub

    Private Sub _spvoice_Word(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer) Handles _spvoice.Word
        RaiseEvent VoiceHighLight(CharacterPosition, Length)
    End Sub

    ''' <summary>
    ''' Handles _audio's AudioStoppedEvent: sets _audioPlayFinish to release WaitUntilPlayFinish,
    ''' marks Ready and raises VoiceEnd on the main thread. _isManualStop is cleared only inside
    ''' that callback, after VoiceEnd, which is what EndSpeak's wait loop watches for.
    ''' </summary>
    Private Sub _audio_AudioStoppedEvent(ByRef sender As ClsAudio) Handles _audio.AudioStoppedEvent
        _audioPlayFinish = True
        _currentStatus = Status.Ready
        _canPause = True
        G.Invoke.InvokeInMainThread(New MethodInvoker(Sub()
                                                          If _isManualStop Then
                                                              RaiseEvent VoiceEnd(True)
                                                          Else
                                                              RaiseEvent VoiceEnd(False)
                                                          End If
                                                          Debug.Print("finish end")
                                                          _isManualStop = False
                                                      End Sub))
    End Sub
End Class
