' Stand-in for SAPI 5's SpeechLib automation types, backed by Debian's espeak-ng (and sox for other file formats).
' Nothing is played: a stream's events are timed over the length of the synthesised audio.
Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Threading.Tasks

Namespace SpeechLib
    <Flags> Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0 : SVSFlagsAsync = 1 : SVSFPurgeBeforeSpeak = 2 : SVSFIsFilename = 4
        SVSFIsXML = 8 : SVSFIsNotXML = 16 : SVSFPersistXML = 32 : SVSFNLPSpeakPunc = 64
    End Enum
    Public Enum SpeechAudioFormatType
        SAFTDefault = -1 : SAFTNoAssignedFormat = 0 : SAFTText = 1 : SAFTNonStandardFormat = 2 : SAFTExtendedAudioFormat = 3
        SAFT8kHz8BitMono = 4 : SAFT8kHz8BitStereo = 5 : SAFT8kHz16BitMono = 6 : SAFT8kHz16BitStereo = 7
        SAFT11kHz8BitMono = 8 : SAFT11kHz8BitStereo = 9 : SAFT11kHz16BitMono = 10 : SAFT11kHz16BitStereo = 11
        SAFT12kHz8BitMono = 12 : SAFT12kHz8BitStereo = 13 : SAFT12kHz16BitMono = 14 : SAFT12kHz16BitStereo = 15
        SAFT16kHz8BitMono = 16 : SAFT16kHz8BitStereo = 17 : SAFT16kHz16BitMono = 18 : SAFT16kHz16BitStereo = 19
        SAFT22kHz8BitMono = 20 : SAFT22kHz8BitStereo = 21 : SAFT22kHz16BitMono = 22 : SAFT22kHz16BitStereo = 23
        SAFT24kHz8BitMono = 24 : SAFT24kHz8BitStereo = 25 : SAFT24kHz16BitMono = 26 : SAFT24kHz16BitStereo = 27
        SAFT32kHz8BitMono = 28 : SAFT32kHz8BitStereo = 29 : SAFT32kHz16BitMono = 30 : SAFT32kHz16BitStereo = 31
        SAFT44kHz8BitMono = 32 : SAFT44kHz8BitStereo = 33 : SAFT44kHz16BitMono = 34 : SAFT44kHz16BitStereo = 35
        SAFT48kHz8BitMono = 36 : SAFT48kHz8BitStereo = 37 : SAFT48kHz16BitMono = 38 : SAFT48kHz16BitStereo = 39
        SAFTTrueSpeech_8kHz1BitMono = 40 : SAFTCCITT_ALaw_8kHzMono = 41 : SAFTCCITT_ALaw_8kHzStereo = 42 : SAFTCCITT_ALaw_11kHzMono = 43
        SAFTCCITT_ALaw_11kHzStereo = 44 : SAFTCCITT_ALaw_22kHzMono = 45 : SAFTCCITT_ALaw_22kHzStereo = 46 : SAFTCCITT_ALaw_44kHzMono = 47
        SAFTCCITT_ALaw_44kHzStereo = 48 : SAFTCCITT_uLaw_8kHzMono = 49 : SAFTCCITT_uLaw_8kHzStereo = 50 : SAFTCCITT_uLaw_11kHzMono = 51
        SAFTCCITT_uLaw_11kHzStereo = 52 : SAFTCCITT_uLaw_22kHzMono = 53 : SAFTCCITT_uLaw_22kHzStereo = 54 : SAFTCCITT_uLaw_44kHzMono = 55
        SAFTCCITT_uLaw_44kHzStereo = 56 : SAFTADPCM_8kHzMono = 57 : SAFTADPCM_8kHzStereo = 58 : SAFTADPCM_11kHzMono = 59
        SAFTADPCM_11kHzStereo = 60 : SAFTADPCM_22kHzMono = 61 : SAFTADPCM_22kHzStereo = 62 : SAFTADPCM_44kHzMono = 63
        SAFTADPCM_44kHzStereo = 64 : SAFTGSM610_8kHzMono = 65 : SAFTGSM610_11kHzMono = 66 : SAFTGSM610_22kHzMono = 67
        SAFTGSM610_44kHzMono = 68
    End Enum
    Public Enum SpeechStreamFileMode
        SSFMOpenForRead = 0 : SSFMOpenReadWrite = 1 : SSFMCreate = 2 : SSFMCreateForWrite = 3
    End Enum
    Public Enum SpeechRunState
        SRSEDone = 1 : SRSEIsSpeaking = 2
    End Enum
    Public Enum SpeechVisemeType
        SVP_0 = 0 : SVP_1 = 1 : SVP_2 = 2 : SVP_3 = 3 : SVP_4 = 4 : SVP_5 = 5 : SVP_6 = 6 : SVP_7 = 7 : SVP_8 = 8 : SVP_9 = 9 : SVP_10 = 10
        SVP_11 = 11 : SVP_12 = 12 : SVP_13 = 13 : SVP_14 = 14 : SVP_15 = 15 : SVP_16 = 16 : SVP_17 = 17 : SVP_18 = 18 : SVP_19 = 19 : SVP_20 = 20 : SVP_21 = 21
    End Enum
    Public Enum SpeechVisemeFeature
        SVF_None = 0 : SVF_Stressed = 1 : SVF_Emphasis = 2
    End Enum

    Public Class SpAudioFormat
        Public Property Type As SpeechAudioFormatType = SpeechAudioFormatType.SAFT22kHz16BitMono
        ' Rate, bits and channels of a PCM type; any other type is written as espeak-ng's 22050 Hz 16-bit mono.
        Friend Function Pcm() As Integer()
            Dim i = Type - SpeechAudioFormatType.SAFT8kHz8BitMono
            If i < 0 OrElse i > 35 Then Return {22050, 16, 1}
            Return {{8000, 11025, 12000, 16000, 22050, 24000, 32000, 44100, 48000}(i \ 4), If(i Mod 4 >= 2, 16, 8), i Mod 2 + 1}
        End Function
    End Class

    Public Interface ISpeechBaseStream
        Property Format As SpAudioFormat
    End Interface

    ' The default output: the speakers.
    Public Class SpMMAudioOut
        Implements ISpeechBaseStream
        Public Property Format As SpAudioFormat = New SpAudioFormat Implements ISpeechBaseStream.Format
    End Class

    ' Collects PCM in Format while open; Close writes it to the file as a RIFF WAV.
    Public Class SpFileStream
        Implements ISpeechBaseStream
        Public Property Format As SpAudioFormat = New SpAudioFormat Implements ISpeechBaseStream.Format
        Private _name As String, _data As MemoryStream

        Public Sub Open(FileName As String, Optional FileMode As SpeechStreamFileMode = SpeechStreamFileMode.SSFMOpenForRead, Optional DoEvents As Boolean = False)
            ' FileMode and DoEvents are ignored and nothing reaches the disk until Close, unlike
            ' SAPI, where the mode decides at Open whether the file is read or created.
            _name = FileName : _data = New MemoryStream
        End Sub

        Friend Sub Write(wav As Byte())
            Dim f = Format.Pcm()
            If f(0) <> 22050 OrElse f(1) <> 16 OrElse f(2) <> 1 Then wav = SpVoice.Pipe("sox", String.Format("-V1 -t wav - -t wav -r {0} -b {1} -c {2} -", f(0), f(1), f(2)), wav)
            Dim pcm = SpVoice.PcmData(wav)
            SyncLock Me
                If _data IsNot Nothing Then _data.Write(pcm, 0, pcm.Length)
            End SyncLock
        End Sub

        Public Sub Close()
            SyncLock Me
                If _data Is Nothing Then Return
                Dim f = Format.Pcm(), n = CInt(_data.Length), blk = f(1) \ 8 * f(2)
                Using w As New BinaryWriter(File.Create(_name))
                    w.Write(Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + n) : w.Write(Encoding.ASCII.GetBytes("WAVEfmt "))
                    w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(f(2))) : w.Write(f(0)) : w.Write(f(0) * blk)
                    w.Write(CShort(blk)) : w.Write(CShort(f(1))) : w.Write(Encoding.ASCII.GetBytes("data")) : w.Write(n)
                    _data.WriteTo(w.BaseStream)
                End Using
                _data = Nothing
            End SyncLock
        End Sub
    End Class

    Public Class SpObjectToken
        Friend Attrs As New Dictionary(Of String, String), Voice, Desc As String
        Public Property Id As String

        Public Function GetAttribute(AttributeName As String) As String
            If Not Attrs.ContainsKey(AttributeName) Then Throw New KeyNotFoundException("No attribute " & AttributeName)
            Return Attrs(AttributeName)
        End Function

        ' espeak-ng synthesises at 22050 Hz.
        Public Function GetDescription(Optional Locale As Integer = 0) As String
            ' Locale is ignored, unlike SAPI, which gives the description in that language when
            ' the token has one.
            Return Desc
        End Function
    End Class

    Public Class ISpeechObjectTokens
        Private ReadOnly _list As List(Of SpObjectToken)
        Friend Sub New(list As List(Of SpObjectToken))
            _list = list
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Function Item(Index As Integer) As SpObjectToken
            Return _list(Index)
        End Function
    End Class

    Public Class SpVoiceStatus
        Public Property RunningState As SpeechRunState
    End Class

    ' Events go to the SynchronizationContext current when the SpVoice was made (the WinForms UI thread: create it
    ' after a Control exists). Without one they are raised, in order, from a private event thread.
    Public Class SpVoice
        Public Event StartStream(StreamNumber As Integer, StreamPosition As Object)
        Public Event EndStream(StreamNumber As Integer, StreamPosition As Object)
        Public Event Word(StreamNumber As Integer, StreamPosition As Object, CharacterPosition As Integer, Length As Integer)
        ''' <summary>
        ''' Viseme is never raised here, unlike SAPI, which raises it for each viseme as speech
        ''' advances.
        ''' </summary>
        Public Event Viseme(StreamNumber As Integer, StreamPosition As Object, Duration As Integer, NextVisemeId As SpeechVisemeType, Feature As SpeechVisemeFeature, CurrentVisemeId As SpeechVisemeType)
        Public Event VoiceChange(StreamNumber As Integer, StreamPosition As Object, VoiceObjectToken As SpObjectToken)

        Public Property Rate As Integer
        Public Property Volume As Integer = 100
        Public Property SynchronousSpeakTimeout As Integer = 10000
        Public Property AllowAudioOutputFormatChangesOnNextSet As Boolean = True
        Public Property Voice As SpObjectToken

        Private Shared _voices As List(Of SpObjectToken)
        Private ReadOnly _ctx As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly _events As BlockingCollection(Of Action)
        Private ReadOnly _lock As New Object
        Private _out As ISpeechBaseStream = New SpMMAudioOut
        Private _tail As Task = Task.FromResult(0)
        Private _gen, _queued, _streams, _current As Integer, _paused As Boolean, _lastVoice As SpObjectToken

        Public Sub New()
            Dim l = GetVoices()
            If l.Count > 0 Then Voice = If(_voices.FirstOrDefault(Function(t) t.Voice = "en-us"), l.Item(0))
            If _ctx Is Nothing Then
                _events = New BlockingCollection(Of Action)
                Dim th As New Thread(Sub()
                                         For Each a In _events.GetConsumingEnumerable() : a() : Next
                                     End Sub) With {.IsBackground = True}
                th.Start()
            End If
        End Sub

        ' The voices espeak-ng lists whose language (or another language it names) has a Windows LCID.
        Public Function GetVoices() As ISpeechObjectTokens
            If _voices Is Nothing Then
                Dim l As New List(Of SpObjectToken)
                Dim re As New Regex("^\s*\d+\s+(\S+)\s+\S+/(\S)\s+(\S+)\s+(\S+)(.*)$")
                For Each line In Encoding.UTF8.GetString(Pipe("espeak-ng", "--voices", {})).Split(ChrW(10))
                    Dim m = re.Match(line)
                    If Not m.Success Then Continue For
                    Dim lcid = 0
                    For Each c In {m.Groups(1).Value}.Concat(Regex.Matches(m.Groups(5).Value, "\((\S+)").Cast(Of Match).Select(Function(x) x.Groups(1).Value))
                        Try
                            lcid = CultureInfo.CreateSpecificCulture(c).LCID : Exit For
                        Catch
                        End Try
                    Next
                    If lcid = 0 OrElse lcid = 4096 OrElse lcid = 127 Then Continue For
                    Dim h = Hex(lcid).ToLower(), t As New SpObjectToken With {.Id = "espeak-ng:" & m.Groups(4).Value, .Voice = m.Groups(1).Value}
                    If h.Length = 3 AndAlso h.Any(AddressOf Char.IsLetter) Then h = "0" & h
                    t.Attrs("Name") = "eSpeak " & m.Groups(3).Value.Replace("_", " ").Trim()
                    t.Attrs("Vendor") = "eSpeak"
                    t.Attrs("Gender") = If(m.Groups(2).Value = "F", "Female", "Male")
                    t.Attrs("Age") = "Adult"
                    t.Attrs("Language") = h
                    t.Desc = t.Attrs("Name") & " - " & t.Voice & " (22kHz)"
                    l.Add(t)
                Next
                _voices = l
            End If
            Return New ISpeechObjectTokens(_voices)
        End Function

        ' Assigning a stream applies its Format, unless format changes are allowed: then it takes espeak-ng's own.
        Public Property AudioOutputStream As ISpeechBaseStream
            Get
                Return _out
            End Get
            Set(value As ISpeechBaseStream)
                If AllowAudioOutputFormatChangesOnNextSet Then value.Format.Type = SpeechAudioFormatType.SAFT22kHz16BitMono
                _out = value
            End Set
        End Property

        Public ReadOnly Property Status As SpVoiceStatus
            Get
                Return New SpVoiceStatus With {.RunningState = If(_tail.IsCompleted OrElse _queued <> _gen, SpeechRunState.SRSEDone, SpeechRunState.SRSEIsSpeaking)}
            End Get
        End Property

        Public Sub Pause()
            _paused = True
        End Sub

        Public Sub [Resume]()
            _paused = False
        End Sub

        Public Function WaitUntilDone(msTimeout As Integer) As Boolean
            Return _tail.Wait(msTimeout)
        End Function

        ' Text Nothing only purges. Streams are queued; Purge drops them and ends the one in progress.
        Public Function Speak(Text As String, Optional Flags As SpeechVoiceSpeakFlags = 0) As Integer
            Dim num, gen As Integer
            SyncLock _lock
                If (Flags And SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) <> 0 Then
                    _gen += 1
                    Dim n = _current
                    If n > 0 Then Post(Sub() RaiseEvent EndStream(n, CDec(0)))
                    _current = 0
                End If
                If Text Is Nothing Then Return 0
                _streams += 1 : num = _streams : gen = _gen : _queued = gen
            End SyncLock
            ' Tags are only blanked, never obeyed, and SVSFIsFilename is ignored, so Text is
            ' always spoken as given. SAPI acts on the tags and, with that flag, speaks the named
            ' file's contents.
            If (Flags And SpeechVoiceSpeakFlags.SVSFIsXML) <> 0 Then Text = Regex.Replace(Text, "<[^>]*>", Function(m) New String(" "c, m.Length))
            Dim v = Voice, out = _out, args = String.Format("-b 1 --stdout --stdin -v {0} -s {1} -a {2}{3}", v.Voice,
                CInt(Math.Min(450, Math.Max(80, 175 * 3 ^ (Rate / 10)))), Volume, If((Flags And SpeechVoiceSpeakFlags.SVSFNLPSpeakPunc) <> 0, " --punct", ""))
            _tail = _tail.ContinueWith(Sub() Run(num, gen, v, out, Text, args), TaskContinuationOptions.LongRunning)
            ' This wait has no time limit, so SynchronousSpeakTimeout never applies, unlike SAPI,
            ' which fails a synchronous Speak that cannot get the audio output within that time.
            If (Flags And SpeechVoiceSpeakFlags.SVSFlagsAsync) = 0 Then _tail.Wait()
            Return num
        End Function

        ' One stream: StartStream, a Word per word spread over the audio's length, EndStream; at once for a file.
        ' Tags of XML text were blanked out, so positions are those of the caller's string.
        Private Sub Run(num As Integer, gen As Integer, v As SpObjectToken, out As ISpeechBaseStream, text As String, args As String)
            If gen <> _gen Then Return
            Dim wav = Pipe("espeak-ng", args, Encoding.UTF8.GetBytes(text)), ms = PcmData(wav).Length / 44.1
            ' Positions are counted in bytes of 22050 Hz 16-bit mono whatever the output Format
            ' is, unlike SAPI, whose stream positions are bytes in the output stream's own format.
            Dim fast = TypeOf out Is SpFileStream, clock = Stopwatch.StartNew(), pos = Function(t As Double) CDec(CLng(t * 22.05) * 2)
            If Not Emit(gen, Sub()
                                 _current = num
                                 Post(Sub() RaiseEvent StartStream(num, CDec(0)))
                                 If _lastVoice IsNot Nothing AndAlso _lastVoice IsNot v Then Post(Sub() RaiseEvent VoiceChange(num, CDec(0), v))
                                 _lastVoice = v
                             End Sub) Then Return
            If fast Then DirectCast(out, SpFileStream).Write(wav)
            For Each m As Match In Regex.Matches(text, "\w+(?:['’]\w+)*")
                Dim t = ms * m.Index / text.Length
                If Not Tick(gen, clock, If(fast, 0, t)) OrElse Not Emit(gen, Sub() Post(Sub() RaiseEvent Word(num, pos(t), m.Index, m.Length))) Then Return
            Next
            If Tick(gen, clock, If(fast, 0, ms)) Then Emit(gen, Sub()
                                                                   _current = 0
                                                                   Post(Sub() RaiseEvent EndStream(num, pos(ms)))
                                                               End Sub)
        End Sub

        ' Waits until the clock, which stands still while paused, reaches t ms; False once purged.
        Private Function Tick(gen As Integer, clock As Stopwatch, t As Double) As Boolean
            While (clock.ElapsedMilliseconds < t OrElse _paused) AndAlso gen = _gen
                If _paused Then clock.Stop() Else clock.Start()
                Thread.Sleep(10)
            End While
            Return gen = _gen
        End Function

        Private Function Emit(gen As Integer, a As Action) As Boolean
            SyncLock _lock
                If gen <> _gen Then Return False
                a()
                Return True
            End SyncLock
        End Function

        Private Sub Post(a As Action)
            If _ctx Is Nothing Then _events.Add(a) Else _ctx.Post(Sub(s) a(), Nothing)
        End Sub

        Friend Shared Function Pipe(exe As String, args As String, input As Byte()) As Byte()
            Using p = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
                Dim ms As New MemoryStream, wr As New Thread(Sub()
                                                              p.StandardInput.BaseStream.Write(input, 0, input.Length) : p.StandardInput.Close()
                                                          End Sub)
                wr.Start()
                p.StandardOutput.BaseStream.CopyTo(ms) : p.WaitForExit()
                Return ms.ToArray()
            End Using
        End Function

        ' The samples of a RIFF WAV (a streamed WAV's data size is too big; take what is there).
        Friend Shared Function PcmData(wav As Byte()) As Byte()
            Dim i = 12
            While i + 8 <= wav.Length
                Dim n = BitConverter.ToInt32(wav, i + 4), left = wav.Length - i - 8
                If Encoding.ASCII.GetString(wav, i, 4) = "data" Then Return wav.Skip(i + 8).Take(If(n < 0 OrElse n > left, left, n)).ToArray()
                i += 8 + n
            End While
            Return {}
        End Function
    End Class
End Namespace
