' Extracts plain text from PDF and Office documents. PDF text comes from iTextSharp page by page,
' with a prompt for a password when the reader reports a bad user password, and ErrPDFflag tells
' the caller whether the last PDF was given up for a blank or wrong password. Office files are
' copied to a randomly named temp file under the common application data folder, then run through
' an external doctotext program whose standard output is taken as the text. The copy is deleted
' afterwards.
Imports System
Imports System.Text
Imports System.IO
Imports System.Diagnostics
Public Class FileExtraer
    ''' <summary>
    ''' Set True when PDFExtraer returns "" after a blank or wrong password, and back to False once
    ''' a file has opened, so callers can tell that case from a PDF with no text.
    ''' </summary>
    Public Shared ErrPDFflag As Boolean = False
    Private Shared Function GetASCIITempFilePath(ByVal extName As String) As String
        Dim dataDir As String
        dataDir = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        ' CreateDirectory does nothing when the folder already exists, so every call can run it.
        Directory.CreateDirectory(dataDir & "\DallaRixs")
        Return dataDir & "\DallaRixs\" & System.IO.Path.GetRandomFileName() & extName
    End Function
    Public Shared Function PDFExtraer(ByVal pdfFullName As String) As String
        Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim ItextPassword As String, strText As String = ""
        Try
            reader = New iTextSharp.text.pdf.PdfReader(pdfFullName)
        Catch e As Exception
            ' Only this exact iTextSharp message leads to the password prompt.
            If e.Message = "Bad user password" Then
                ItextPassword = InputBox("Please enter the password", "DallaRix")
                ' Blank or all-space input is taken as the user cancelling.
                If Trim(ItextPassword) = "" Then
                    ErrPDFflag = True
                    Return ""
                End If
                Try
                    ' The password is passed to the reader as its UTF-8 bytes.
                    reader = New iTextSharp.text.pdf.PdfReader(pdfFullName, System.Text.Encoding.UTF8.GetBytes(ItextPassword))
                Catch ex As Exception
                    If ex.Message = "Bad user password" Then
                        MsgBox("The password is incorrect. Please try again.", , "DallaRix")
                        ErrPDFflag = True
                        Return ""
                    End If
                End Try
            End If
        End Try
        ErrPDFflag = False
        Try
            ' iTextSharp numbers pages from 1, and each page's text is appended with no separator.
            For i As Integer = 1 To reader.NumberOfPages
                Dim its As New iTextSharp.text.pdf.parser.SimpleTextExtractionStrategy()
                strText &= iTextSharp.text.pdf.parser.PdfTextExtractor.GetTextFromPage(reader, i, its)
            Next i
        Finally
            ' Closes the reader even when extracting a page throws.
            reader.Close()
        End Try
        Return strText
    End Function
    Public Shared Function OfficeExtraer(ByVal officeFullName As String) As String
        ' create temp copy of file with ASCII name
        Dim tmpFile As String = GetASCIITempFilePath(IO.Path.GetExtension(officeFullName))
        ' The converter is given the copy, so it never sees the original name or path.
        FileCopy(officeFullName, tmpFile)
        Dim process As New System.Diagnostics.Process()
        process.StartInfo.FileName = G.Path.AppPath("\convbin\doctotext.exe")
        process.StartInfo.Arguments = """" & tmpFile & """"
        process.StartInfo.UseShellExecute = False
        process.StartInfo.RedirectStandardOutput = True
        process.StartInfo.RedirectStandardError = True
        process.StartInfo.CreateNoWindow = True
        process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        process.Start()
        ' The error stream is read alongside, so a converter that fills it is not left waiting.
        Dim errRead As Threading.Tasks.Task(Of String) = process.StandardError.ReadToEndAsync()

        Dim bytesRead As Integer ' number of bytes read in current loop pass
        Dim outputBytes() As Byte = Nothing ' all bytes read from the converter
        Dim strErr As String
        Dim chunk() As Byte ' temporary buffer
        ReDim chunk(1023)
        Dim st As String = ""

        Dim exiting As Boolean = False
        Do Until exiting
            ' Read returns 0 only at the end of the stream, which ends the loop, and a positive
            ' count may be less than 1024.
            bytesRead = process.StandardOutput.BaseStream.Read(chunk, 0, chunk.Length)

            ' store number of bytes read so far
            If bytesRead > 0 Then

                ' make buffer of new length, and add this data
                ReDim Preserve chunk(bytesRead - 1)
                ' Trimming chunk to bytesRead makes CopyTo copy only the new bytes. For example,
                ' reads of 1024 and then 300 bytes first allocate 1024 bytes, then grow
                ' outputBytes to 1324 and copy the second chunk from index 1024.
                Dim nextIndex As Integer = 0
                If outputBytes Is Nothing Then
                    ReDim outputBytes(bytesRead - 1)
                Else
                    nextIndex = outputBytes.Length
                    ReDim Preserve outputBytes(outputBytes.Length - 1 + bytesRead)
                End If
                chunk.CopyTo(outputBytes, nextIndex)

                ' reset temporary buffer
                ReDim chunk(1023)
            Else
                exiting = True
            End If
        Loop

        ' Blocks until the error stream has been read to its end.
        strErr = errRead.Result

        ' Getting no output at all counts as failure, and the copy is still removed.
        If outputBytes Is Nothing Then
            ' failure!
            process.Close()
            System.IO.File.Delete(tmpFile)
            Return Nothing
        Else
            st &= System.Text.UTF8Encoding.UTF8.GetString(outputBytes)
        End If

        process.Close()
        System.IO.File.Delete(tmpFile) ' delete the copy

        ' Any lowercase "error" in the converter's error text throws away the output, even when
        ' some text was produced.
        If strErr.IndexOf("error") = -1 Then
            Return st
        Else
            Return Nothing
        End If
    End Function
End Class
