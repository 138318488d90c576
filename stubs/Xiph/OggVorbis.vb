' Stand-in for Xiph.Easy.OggVorbis's encoder, backed by Debian's oggenc (vorbis-tools) through pipes.
Namespace Xiph.Easy.OggVorbis
    Public Class VorbisBitrates
        Public ReadOnly Value As Single
        Private Sub New(v As Single)
            Value = v
        End Sub
        ' Above 1 the value is taken as kbps, else as a quality from 0 to 1.
        Public Shared Function VariableBitrate(v As Single) As VorbisBitrates
            Return New VorbisBitrates(v)
        End Function
    End Class

    Public Class VorbisComments
        Friend ReadOnly Tags As New List(Of String)
        Public Sub AddTag(name As String, value As String)
            Tags.Add(name & "=" & value)
        End Sub
    End Class

    Public Class OggVorbisEncoderSetup
        Public Channels As Integer = 2, SampleRate As Integer = 44100, BitRate As VorbisBitrates
        Public ReadOnly Comments As New VorbisComments
        Public Function StartEncode(s As Stream) As OggVorbisEncoder
            Return New OggVorbisEncoder(Me, s)
        End Function
    End Class

    ' Feeds 16-bit PCM to oggenc; a thread copies the Ogg it writes into the target stream.
    Public Class OggVorbisEncoder
        Private ReadOnly P As Process, Pump As Threading.Thread, Target As Stream
        Friend Sub New(o As OggVorbisEncoderSetup, s As Stream)
            Dim args = $"-Q -r -B 16 -C {o.Channels} -R {o.SampleRate}"
            If o.BitRate IsNot Nothing Then args &= If(o.BitRate.Value > 1, " -b " & CInt(o.BitRate.Value), " -q " & (o.BitRate.Value * 10).ToString(Globalization.CultureInfo.InvariantCulture))
            For Each t In o.Comments.Tags
                args &= " -c """ & t.Replace("\", "\\").Replace("""", "\""") & """"
            Next
            P = Process.Start(New ProcessStartInfo("oggenc", args & " -") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
            Target = s
            Pump = New Threading.Thread(Sub() P.StandardOutput.BaseStream.CopyTo(s))
            Pump.Start()
        End Sub

        ' data is indexed (channel, frame) with values from -1 to 1.
        Public Sub Write(data As Single(,))
            Dim ch = data.GetLength(0), n = data.GetLength(1)
            Dim pcm(ch * n - 1) As Short, b(ch * n * 2 - 1) As Byte
            For i = 0 To n - 1
                For c = 0 To ch - 1
                    pcm(i * ch + c) = CShort(Math.Max(-32768.0F, Math.Min(32767.0F, data(c, i) * 32768.0F)))
                Next
            Next
            Buffer.BlockCopy(pcm, 0, b, 0, b.Length)
            P.StandardInput.BaseStream.Write(b, 0, b.Length)
        End Sub

        Public Sub Finish()
            P.StandardInput.Close() : Pump.Join() : P.WaitForExit() : Target.Close()
        End Sub
    End Class
End Namespace
