' Stand-in for the WaveFile WAV header reader used by ClsAudio's converters.
Public Class WaveFile
    Public dataPosition As Long, nChannels As Integer, nSamplesPerSec As Integer, wBitsPerSample As Integer

    ' Walks the RIFF chunks and leaves dataPosition at the first sample of the data chunk.
    Public Shared Function ReadHeader(s As Stream) As WaveFile
        Dim r As New BinaryReader(s), w As New WaveFile
        If Not Text.Encoding.ASCII.GetString(r.ReadBytes(12)) Like "RIFF????WAVE" Then Throw New InvalidDataException("not a WAV file")
        Do
            Dim id = Text.Encoding.ASCII.GetString(r.ReadBytes(4)), size As Long = r.ReadUInt32()
            If id = "data" Then w.dataPosition = s.Position : Return w
            Dim nxt = s.Position + size + (size And 1)
            If id = "fmt " Then r.ReadInt16() : w.nChannels = r.ReadInt16() : w.nSamplesPerSec = r.ReadInt32() : r.ReadBytes(6) : w.wBitsPerSample = r.ReadInt16()
            s.Seek(nxt, SeekOrigin.Begin)
        Loop
    End Function
End Class
