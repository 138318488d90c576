''' <summary>
''' Plays audio files or in-memory buffers through one libZPlay player, and converts WAV files to
''' Ogg Vorbis or MP3 by reading PCM data in fixed-size chunks. The constructor creates the player
''' that the playback methods share. PlayAudioBuffer registers the stored callback, so an
''' asynchronous stop closes the player and raises AudioStoppedEvent. Both converters turn blank tag
''' fields into Nothing first, report progress as source byte positions, and end with
''' Mp3ConvertFinish, whose flag is True only when an exception reached their outer Catch. The
''' recording methods have empty bodies.
''' </summary>
Public Class ClsAudio
    Private player As libZPlay.ZPlay
    ''' <summary>
    ''' The delegate lives in a field, so the instance passed to SetCallbackFunc stays referenced by
    ''' this object rather than being a temporary.
    ''' </summary>
    Private CallbackFunc As libZPlay.TCallbackFunc
    Public Sub New()
        player = New libZPlay.ZPlay
        CallbackFunc = AddressOf MyCallbackFunc
    End Sub
    Public Sub PlayAudioFile(ByVal fileName As String)
        player.OpenFile(fileName, libZPlay.TStreamFormat.sfAutodetect)
        player.StartPlayback()
    End Sub
    Public Sub PlayAudioBuffer(ByVal buffer As Byte(), ByVal type As libZPlay.TStreamFormat)
        ' The whole array is opened as a stream of the given format. Unlike PlayAudioFile, this
        ' path registers the MsgStopAsync callback, so the end of buffer playback closes the
        ' player in MyCallbackFunc.
        player.OpenStream(False, False, buffer, buffer.Length, type)
        player.SetCallbackFunc(CallbackFunc, libZPlay.TCallbackMessage.MsgStopAsync, 0)
        player.StartPlayback()
    End Sub
    Public Sub StopPlayAudio()
        player.StopPlayback()
    End Sub
    Public Sub PauseAudio()
        player.PausePlayback()
    End Sub
    Public Sub ResumeAudio()
        player.ResumePlayback()
    End Sub
    Public Sub RecordAudioFile(ByVal fileName As String)
        'Do Nothing
    End Sub
    Public Sub StopRecordAudio()
        'Do Nothing
    End Sub
    Public Sub Convert(ByVal sourceFileName As String, ByVal targetFileName As String)
        player.OpenFile(sourceFileName, libZPlay.TStreamFormat.sfAutodetect)
        ' The opened source is routed to targetFileName before StartPlayback, so the conversion is
        ' driven by playback of the source.
        player.SetWaveOutFile(targetFileName, libZPlay.TStreamFormat.sfAutodetect, False)
        player.StartPlayback()
    End Sub
    ''' <summary>
    ''' Whitespace-only fields become Nothing, so both converters' IsNot Nothing checks treat blank
    ''' and missing alike. For example, "  " becomes Nothing, while " Rock " is kept untrimmed.
    ''' ByRef only changes the converter's own copy, because the converters receive id3 ByVal.
    ''' </summary>
    Private Sub FilterId3Info(ByRef id3 As Id3Info)
        If id3.InfoTitle IsNot Nothing Then
            If id3.InfoTitle.Trim = "" Then id3.InfoTitle = Nothing
        End If
        If id3.InfoYear IsNot Nothing Then
            If id3.InfoYear.Trim = "" Then id3.InfoYear = Nothing
        End If
        If id3.InfoArtist IsNot Nothing Then
            If id3.InfoArtist.Trim = "" Then id3.InfoArtist = Nothing
        End If
        If id3.InfoGenre IsNot Nothing Then
            If id3.InfoGenre.Trim = "" Then id3.InfoGenre = Nothing
        End If
        If id3.InfoAlbum IsNot Nothing Then
            If id3.InfoAlbum.Trim = "" Then id3.InfoAlbum = Nothing
        End If
        If id3.InfoComments IsNot Nothing Then
            If id3.InfoComments.Trim = "" Then id3.InfoComments = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Reads the WAV header, seeks to the sample data, and sets up a Vorbis encoder with the file's
    ''' channel count and rate, the non-blank tags and a variable-bitrate setting from OggKbps. It
    ''' then feeds 1024-frame float chunks until a read returns zero bytes.
    ''' </summary>
    Public Sub ConvertWavToOgg(ByVal sourceFileName As String, ByVal targetFileName As String, ByVal OggKbps As Single, ByVal id3 As Id3Info)
        Try
            FilterId3Info(id3)
            Dim fs = System.IO.File.Open(sourceFileName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim wavfmt = WaveFile.ReadHeader(fs)
            ' Skipping past the header makes the first read start at PCM sample data.
            fs.Seek(wavfmt.dataPosition, Global.System.IO.SeekOrigin.Begin)
            Dim Setup As New Xiph.Easy.OggVorbis.OggVorbisEncoderSetup
            Setup.Channels = wavfmt.nChannels
            Setup.SampleRate = wavfmt.nSamplesPerSec
            If id3.InfoTitle IsNot Nothing Then Setup.Comments.AddTag("TITLE", id3.InfoTitle)
            If id3.InfoYear IsNot Nothing Then Setup.Comments.AddTag("DATE", id3.InfoYear)
            If id3.InfoArtist IsNot Nothing Then Setup.Comments.AddTag("ARTIST", id3.InfoArtist)
            If id3.InfoGenre IsNot Nothing Then Setup.Comments.AddTag("GENRE", id3.InfoGenre)
            If id3.InfoAlbum IsNot Nothing Then Setup.Comments.AddTag("ALBUM", id3.InfoAlbum)
            If id3.InfoComments IsNot Nothing Then Setup.Comments.AddTag("DESCRIPTION", id3.InfoComments)
            Setup.BitRate = Xiph.Easy.OggVorbis.VorbisBitrates.VariableBitrate(OggKbps)
            Dim os As New IO.FileStream(targetFileName, IO.FileMode.Create)
            Dim enc = Setup.StartEncode(os)
            ' Any bit depth other than 16 is handled as 8-bit unsigned samples.
            Dim Is8bit As Boolean = True
            If wavfmt.wBitsPerSample = 16 Then Is8bit = False
            Dim bytes() As Byte
            If Is8bit = True Then
                ' Each chunk holds 1024 frames. For example, stereo 16-bit gives 1024*2*2 = 4096
                ' bytes, while mono 8-bit gives 1024 bytes.
                ReDim bytes(1024 * wavfmt.nChannels - 1)
            Else
                ReDim bytes(1024 * wavfmt.nChannels * 2 - 1)
            End If
            Dim samples(1024 * wavfmt.nChannels - 1) As Short
            ' data is indexed by channel, then frame, and is the float block passed to enc.Write.
            Dim data(wavfmt.nChannels - 1, 1024 - 1) As Single

            Dim bytesRead As Integer
            While True
                bytesRead = fs.Read(bytes, 0, bytes.Length)
                If bytesRead > 0 Then
                    ' Progress uses the source stream's byte position and length, so the total
                    ' includes the header bytes.
                    RaiseEvent Mp3ConvertProgress(fs.Position, fs.Length)
                    If bytesRead < bytes.Length Then
                        ' The last, shorter chunk: only its own frames are encoded.
                        ReDim Preserve bytes(bytesRead - 1)
                        ' Only the final partial read gets here. For example, stereo 16-bit
                        ' reading 1000 bytes gives 500 shorts, so data becomes 2 channels × 250
                        ' frames.
                        ReDim samples(bytesRead \ If(Is8bit, 1, 2) - 1)
                        ReDim data(wavfmt.nChannels - 1, samples.Length \ wavfmt.nChannels - 1)
                    End If
                    If wavfmt.nChannels = 1 Then
                        If Is8bit Then
                            For i As Integer = 0 To bytes.Length - 1
                                ' 8-bit samples are unsigned and centred on 128: 0 maps to -1.0,
                                ' 128 to 0.0 and 255 to about 0.992.
                                data(0, i) = (bytes(i) - 128) / 128.0F
                            Next
                            enc.Write(data)
                        Else
                            ' BlockCopy copies the raw bytes into the Short array, so each byte
                            ' pair becomes one 16-bit sample. Dividing by 32768 maps -32768..32767
                            ' into -1.0..about 1.0.
                            Buffer.BlockCopy(bytes, 0, samples, 0, bytesRead)
                            For i As Integer = 0 To samples.Length - 1
                                data(0, i) = samples(i) / 32768.0F
                            Next
                            enc.Write(data)
                        End If
                    Else
                        If Is8bit Then
                            For i As Integer = 0 To bytes.Length - 1 Step 2
                                ' Stereo bytes are interleaved left and right, and i steps by 2,
                                ' so i / 2 is a whole frame index. For example, i = 6 fills frame
                                ' 3.
                                data(0, i / 2) = (bytes(i) - 128) / 128.0F
                                data(1, i / 2) = (bytes(i + 1) - 128) / 128.0F
                            Next
                            enc.Write(data)
                        Else
                            Buffer.BlockCopy(bytes, 0, samples, 0, bytesRead)
                            For i As Integer = 0 To samples.Length - 1 Step 2
                                data(0, i / 2) = samples(i) / 32768.0F
                                data(1, i / 2) = samples(i + 1) / 32768.0F
                            Next
                            enc.Write(data)
                        End If
                    End If
                Else
                    ' A zero-byte read marks end of input, and Finish flushes what the encoder
                    ' still holds.
                    enc.Finish()
                    Exit While
                End If
            End While
            fs.Close()
            RaiseEvent Mp3ConvertFinish(False)
        Catch ex As Exception
            RaiseEvent Mp3ConvertFinish(True)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the WAV header, starts a LAME stream sized from that header and Mp3Kbps, then encodes
    ''' 16-bit chunks and writes each block to targetFileName. After both streams are closed, the
    ''' finished file is reopened to add ID3 tags if any field is non-blank.
    ''' </summary>
    Public Sub ConvertWavToMp3(ByVal sourceFileName As String, ByVal targetFileName As String, ByVal Mp3Kbps As Integer, ByVal id3 As Id3Info)
        Try
            FilterId3Info(id3)

            Dim ver As New Lame.BE_VERSION()
            Lame.Lame_encDll.beVersion(ver)
            Dim fs = System.IO.File.Open(sourceFileName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim wavfmt = WaveFile.ReadHeader(fs)
            Dim conf As New Lame.BE_CONFIG(wavfmt, Mp3Kbps)
            Dim dwSamples As UInt32, dwMP3Buffer As UInt32, hLame As UInt32
            ' beInitStream fills dwSamples, dwMP3Buffer and hLame. The first two size the sample
            ' and output buffers below.
            Dim err As UInt32 = Lame.Lame_encDll.beInitStream(conf, dwSamples, dwMP3Buffer, hLame)
            Dim samples(dwSamples - 1) As Short
            Dim mp3Buffer(dwMP3Buffer - 1) As Byte

            Dim Is8bit As Boolean = True

            If wavfmt.wBitsPerSample = 16 Then
                Is8bit = False
            End If
            Dim fdata() As Byte
            If Is8bit = True Then
                ReDim fdata(dwSamples - 1)
            Else
                ' fdata holds dwSamples samples, at one byte each for 8-bit input and two bytes
                ' each for 16-bit input.
                ReDim fdata(dwSamples * 2 - 1)
            End If

            Dim outstream = System.IO.File.Open(targetFileName, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Seek(wavfmt.dataPosition, Global.System.IO.SeekOrigin.Begin)
            Dim bytesRead As Integer
            While True
                bytesRead = fs.Read(fdata, 0, fdata.Length)

                If bytesRead > 0 Then
                    RaiseEvent Mp3ConvertProgress(fs.Position, fs.Length)
                    ' dwRead is the sample count handed to beEncodeChunk, and each branch below
                    ' sets it for its own bit depth.
                    Dim dwRead As Integer = bytesRead / 2
                    If Is8bit Then
                        dwRead = bytesRead
                        For i As Integer = 0 To bytesRead - 1
                            ' 8-bit input is widened to the 16-bit range. For example, byte 200
                            ' gives 72/128*32768 = 18432, and byte 0 gives -32768.
                            samples(i) = CSng(fdata(i) - 128) / 128 * 32768
                        Next
                    Else
                        ' Fix drops a trailing odd byte: 1001 bytes gives 500 samples.
                        dwRead = Fix(bytesRead / 2)
                        Buffer.BlockCopy(fdata, 0, samples, 0, bytesRead)
                    End If

                    err = Lame.Lame_encDll.beEncodeChunk(hLame, dwRead, samples, mp3Buffer, dwMP3Buffer)
                    outstream.Write(mp3Buffer, 0, dwMP3Buffer)
                Else
                    ' At end of input, beDeinitStream flushes the encoder's remaining output into
                    ' mp3Buffer, which is written before the handle and both files are closed.
                    err = Lame.Lame_encDll.beDeinitStream(hLame, mp3Buffer, dwMP3Buffer)
                    outstream.Write(mp3Buffer, 0, dwMP3Buffer)
                    err = Lame.Lame_encDll.beCloseStream(hLame)
                    fs.Close()
                    outstream.Close()
                    Exit While
                End If
            End While
            ' Tagging runs only if at least one field survived FilterId3Info, and it needs
            ' outstream already closed so UltraID3 can read the finished file.
            If id3.InfoTitle IsNot Nothing Or id3.InfoYear IsNot Nothing Or id3.InfoArtist IsNot Nothing Or id3.InfoGenre IsNot Nothing Or id3.InfoAlbum IsNot Nothing Or id3.InfoComments IsNot Nothing Then
                Dim ft As New HundredMilesSoftware.UltraID3Lib.UltraID3
                ' Tag errors are swallowed here, so a written MP3 still ends with
                ' Mp3ConvertFinish(False).
                Try
                    ft.Read(targetFileName)
                    If id3.InfoTitle IsNot Nothing Then ft.Title = id3.InfoTitle
                    If id3.InfoYear IsNot Nothing Then ft.Year = id3.InfoYear
                    If id3.InfoArtist IsNot Nothing Then ft.Artist = id3.InfoArtist
                    If id3.InfoGenre IsNot Nothing Then ft.Genre = id3.InfoGenre
                    If id3.InfoAlbum IsNot Nothing Then ft.Album = id3.InfoAlbum
                    If id3.InfoComments IsNot Nothing Then ft.Comments = id3.InfoComments
                    ft.Write()
                Catch ex As Exception
                End Try
            End If
            RaiseEvent Mp3ConvertFinish(False)
        Catch ex As Exception
            RaiseEvent Mp3ConvertFinish(True)
        End Try
    End Sub
    Public Sub Dispose()
        ' Closes the shared player, after which the playback methods act on a closed player.
        player.Close()
    End Sub
    ''' <summary>
    ''' current and total are byte positions in the source WAV stream.
    ''' </summary>
    Public Event Mp3ConvertProgress(ByVal current As Integer, ByVal total As Integer)
    Public Event Mp3ConvertFinish(ByVal HasError As Boolean)
    Public Event AudioStoppedEvent(ByRef sender As ClsAudio)
    Public Event RecordStoppedEvent(ByRef sender As ClsAudio)
    ''' <summary>
    ''' Only MsgStopAsync, registered by PlayAudioBuffer, is acted on. The player is closed before
    ''' AudioStoppedEvent is raised, so handlers see it closed. Every message returns 0.
    ''' </summary>
    Public Function MyCallbackFunc(ByVal objptr As UInteger, ByVal user_data As Integer, ByVal msg As libZPlay.TCallbackMessage, ByVal param1 As UInteger, ByVal param2 As UInteger) As Integer
        Select Case msg
            Case libZPlay.TCallbackMessage.MsgStopAsync
                player.Close()
                RaiseEvent AudioStoppedEvent(Me)
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' A field set to Nothing is left out of the Vorbis comments and ID3 tags.
    ''' </summary>
    Public Structure Id3Info
        Public InfoTitle As String
        Public InfoYear As String
        Public InfoArtist As String
        Public InfoGenre As String
        Public InfoAlbum As String
        Public InfoComments As String
    End Structure
End Class
