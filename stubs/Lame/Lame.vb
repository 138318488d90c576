' Stand-in for the Lame_enc.dll wrapper (namespace Lame), backed by Debian's lame command through pipes.
Namespace Lame
    Public Class BE_VERSION
    End Class

    Public Class BE_CONFIG
        Public ReadOnly Format As WaveFile, Kbps As Integer
        Public Sub New(format As WaveFile, kbps As Integer)
            Me.Format = format : Me.Kbps = kbps
        End Sub
    End Class

    Public Class Lame_encDll
        Private Class Enc
            Public P As Process, Out As New MemoryStream, Reader As Threading.Thread
        End Class
        Private Shared ReadOnly Streams As New Dictionary(Of UInt32, Enc)
        Private Shared LastHandle As UInt32

        Public Shared Function beVersion(ver As BE_VERSION) As UInt32
            ' The structure is left unfilled here, unlike lame_enc's beVersion, which fills in the
            ' encoder's version fields.
            Return 0
        End Function

        ' Starts lame reading raw 16-bit PCM on stdin; a thread gathers the MP3 it writes to stdout.
        Public Shared Function beInitStream(conf As BE_CONFIG, ByRef dwSamples As UInt32, ByRef dwMP3Buffer As UInt32, ByRef hLame As UInt32) As UInt32
            Dim f = conf.Format, e As New Enc
            Dim khz = (f.nSamplesPerSec / 1000).ToString(Globalization.CultureInfo.InvariantCulture)
            e.P = Process.Start(New ProcessStartInfo("lame", $"--quiet -r -s {khz} --bitwidth 16 --signed --little-endian -m {If(f.nChannels = 1, "m", "j")} -b {conf.Kbps} - -") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
            e.Reader = New Threading.Thread(
                Sub()
                    Dim b(65535) As Byte, n As Integer
                    Do
                        n = e.P.StandardOutput.BaseStream.Read(b, 0, b.Length)
                        SyncLock e.Out : e.Out.Write(b, 0, n) : End SyncLock
                    Loop While n > 0
                End Sub)
            e.Reader.Start()
            SyncLock Streams
                LastHandle += 1UI : hLame = LastHandle : Streams(hLame) = e
            End SyncLock
            dwSamples = 1152 * 2 * f.nChannels : dwMP3Buffer = 65536
            Return 0
        End Function

        ' Moves the MP3 gathered so far into output, enlarging it when needed.
        Private Shared Sub Take(e As Enc, ByRef output As Byte(), ByRef dwOut As UInt32)
            SyncLock e.Out
                If output.Length < e.Out.Length Then ReDim output(CInt(e.Out.Length) - 1)
                dwOut = e.Out.Length : e.Out.Position = 0 : e.Out.Read(output, 0, dwOut) : e.Out.SetLength(0)
            End SyncLock
        End Sub

        Public Shared Function beEncodeChunk(hLame As UInt32, nSamples As UInt32, samples As Short(), ByRef output As Byte(), ByRef dwOut As UInt32) As UInt32
            Dim e = Streams(hLame), b(CInt(nSamples) * 2 - 1) As Byte
            Buffer.BlockCopy(samples, 0, b, 0, b.Length)
            e.P.StandardInput.BaseStream.Write(b, 0, b.Length)
            ' Only the MP3 bytes the reader thread has gathered so far are returned, often none
            ' for this chunk, and output may be replaced by a larger array. lame_enc writes into
            ' the caller's buffer instead.
            Take(e, output, dwOut)
            Return 0
        End Function

        Public Shared Function beDeinitStream(hLame As UInt32, ByRef output As Byte(), ByRef dwOut As UInt32) As UInt32
            Dim e = Streams(hLame)
            e.P.StandardInput.Close() : e.Reader.Join() : e.P.WaitForExit()
            Take(e, output, dwOut)
            Return If(e.P.ExitCode = 0, 0UI, 1UI)
        End Function

        Public Shared Function beCloseStream(hLame As UInt32) As UInt32
            SyncLock Streams
                Streams(hLame).P.Dispose() : Streams.Remove(hLame)
            End SyncLock
            Return 0
        End Function
    End Class
End Namespace
