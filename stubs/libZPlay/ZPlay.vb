' Stand-in for the libZPlay .NET wrapper: a silent player that takes the real playing time of the
' MP3 or WAV it is given, and hands SetWaveOutFile conversions to Debian's sox (+ libsox-fmt-mp3).
Imports System.Threading
Namespace libZPlay
    Public Enum TStreamFormat
        sfMp3 = 1
        sfWav = 3
        sfAutodetect = 1000
    End Enum
    <Flags> Public Enum TCallbackMessage
        MsgStopAsync = 1
    End Enum
    Public Delegate Function TCallbackFunc(objptr As UInteger, user_data As Integer, msg As TCallbackMessage, param1 As UInteger, param2 As UInteger) As Integer

    Public Class ZPlay
        Private _data As Byte(), _file, _out As String, _ms As Long, _cb As TCallbackFunc, _msgs As TCallbackMessage, _user As Integer
        Private _timer As Timer, _clock As New Stopwatch

        Public Function OpenFile(fileName As String, format As TStreamFormat) As Boolean
            If Not File.Exists(fileName) Then Return False
            _file = fileName
            Return OpenStream(False, False, File.ReadAllBytes(fileName), 0, format)
        End Function
        ''' <summary>
        ''' buffered, dynamic, streamSize and format are ignored, and the stub only measures the
        ''' bytes' length, whereas libZPlay decodes the stream by the format given.
        ''' </summary>
        Public Function OpenStream(buffered As Boolean, dynamic As Boolean, ByRef memStream As Byte(), streamSize As UInteger, format As TStreamFormat) As Boolean
            _data = memStream
            _ms = Duration(memStream)
            Return _ms > 0
        End Function
        Public Function SetCallbackFunc(callback As TCallbackFunc, messages As TCallbackMessage, userData As Integer) As Boolean
            _cb = callback : _msgs = messages : _user = userData
            Return True
        End Function
        ''' <summary>
        ''' format and fOutputToSoundcard are ignored and nothing is ever heard: sox picks the
        ''' output format from the name's extension, whereas libZPlay writes the format asked and
        ''' also plays aloud when the flag is set.
        ''' </summary>
        Public Function SetWaveOutFile(fileName As String, format As TStreamFormat, fOutputToSoundcard As Boolean) As Boolean
            _out = fileName
            Return True
        End Function

        ' Plays for the audio's length (or converts it), then sends MsgStopAsync once from a pool thread.
        Public Function StartPlayback() As Boolean
            If _data Is Nothing OrElse _timer IsNot Nothing Then Return False
            Dim t As Timer = Nothing
            t = New Timer(Sub() Ended(t), Nothing, -1, -1)
            _timer = t
            _clock.Restart()
            If _out Is Nothing Then
                t.Change(_ms, -1)
            Else
                Dim src = _file, dst = _out
                Call New Thread(Sub()
                                    Process.Start(New ProcessStartInfo("sox", $"""{src}"" ""{dst}""") With {.UseShellExecute = False}).WaitForExit()
                                    t.Change(0, -1)
                                End Sub).Start()
            End If
            Return True
        End Function
        Private Sub Ended(t As Timer)
            If Interlocked.CompareExchange(_timer, Nothing, t) IsNot t Then Return
            t.Dispose()
            _clock.Reset()
            If _cb IsNot Nothing AndAlso _msgs.HasFlag(TCallbackMessage.MsgStopAsync) Then _cb(0, _user, TCallbackMessage.MsgStopAsync, 0, 0)
        End Sub
        Public Sub StopPlayback()
            _timer?.Change(0, -1)
        End Sub
        Public Sub PausePlayback()
            If _timer IsNot Nothing AndAlso _out Is Nothing AndAlso _clock.IsRunning Then _clock.Stop() : _timer.Change(-1, -1)
        End Sub
        Public Sub ResumePlayback()
            If _timer IsNot Nothing AndAlso _out Is Nothing AndAlso Not _clock.IsRunning Then _clock.Start() : _timer.Change(Math.Max(0, _ms - _clock.ElapsedMilliseconds), -1)
        End Sub
        Public Sub Close()
            Interlocked.Exchange(_timer, Nothing)?.Dispose()
            _data = Nothing : _file = Nothing : _out = Nothing
        End Sub

        ' Milliseconds of a WAV (data size / byte rate) or of an MPEG-1/2/2.5 layer III stream (frame by frame).
        Private Shared Function Duration(b As Byte()) As Long
            If b.Length > 12 AndAlso Text.Encoding.ASCII.GetString(b, 0, 4) = "RIFF" Then
                Dim rate = 0, i = 12
                While i + 8 <= b.Length
                    Dim id = Text.Encoding.ASCII.GetString(b, i, 4), size = BitConverter.ToUInt32(b, i + 4)
                    If id = "fmt " Then rate = BitConverter.ToInt32(b, i + 16)
                    If id = "data" AndAlso rate > 0 Then Return Math.Min(size, b.Length - i - 8) * 1000L \ rate
                    i += 8 + CInt(Math.Min(size + (size And 1), b.Length))
                End While
                Return 0
            End If
            Dim p = 0, sec = 0.0
            If b.Length > 10 AndAlso b(0) = 73 AndAlso b(1) = 68 AndAlso b(2) = 51 Then p = 10 + (CInt(b(6)) << 21 Or CInt(b(7)) << 14 Or CInt(b(8)) << 7 Or b(9))
            While p + 4 <= b.Length
                Dim ver = (b(p + 1) >> 3) And 3, br = b(p + 2) >> 4, sr = (b(p + 2) >> 2) And 3
                If b(p) <> 255 OrElse (b(p + 1) And &HE6) <> &HE2 OrElse ver = 1 OrElse br = 0 OrElse br = 15 OrElse sr = 3 Then p += 1 : Continue While
                Dim kbps = If(ver = 3, {32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320}, {8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160})(br - 1)
                Dim hz = {11025, 12000, 8000}(sr) << If(ver = 3, 2, If(ver = 2, 1, 0))
                Dim samples = If(ver = 3, 1152, 576)
                sec += samples / hz
                p += (samples \ 8) * kbps * 1000 \ hz + ((b(p + 2) >> 1) And 1)
            End While
            Return CLng(sec * 1000)
        End Function
    End Class
End Namespace
