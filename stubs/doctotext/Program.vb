' Stand-in for the vendor's convbin\doctotext.exe: prints a .docx's text as UTF-8, or a .doc's through Debian's antiword.
Imports System.IO.Compression

Module Program
    Function Main(args As String()) As Integer
        Try
            Dim path = args(0), out = Console.OpenStandardOutput()
            If IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
            Select Case IO.Path.GetExtension(path).ToLowerInvariant()
                Case ".docx"
                    Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main", sb As New Text.StringBuilder
                    Using z = ZipFile.OpenRead(path), s = z.GetEntry("word/document.xml").Open()
                        For Each p In XDocument.Load(s).Descendants(w + "p")
                            For Each e In p.Descendants()
                                If e.Name = w + "t" Then sb.Append(e.Value)
                                If e.Name = w + "tab" Then sb.Append(vbTab)
                                If e.Name = w + "br" OrElse e.Name = w + "cr" Then sb.Append(vbLf)
                            Next
                            sb.Append(vbLf)
                        Next
                    End Using
                    Dim b = New Text.UTF8Encoding(False).GetBytes(sb.ToString())
                    out.Write(b, 0, b.Length)
                Case ".doc"
                    Dim p = Process.Start(New ProcessStartInfo("antiword", "-m UTF-8.txt """ & path & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    p.StandardOutput.BaseStream.CopyTo(out)
                    p.WaitForExit()
                    If p.ExitCode <> 0 Then Throw New Exception("antiword could not read the file")
                Case Else
                    Throw New Exception("unsupported file type")
            End Select
            out.Flush()
            Return 0
        Catch e As Exception
            Console.Error.WriteLine("error: " & e.Message)
            Return 1
        End Try
    End Function
End Module
