' Stand-in for SharpNLP's OpenNLP.Tools.SentenceDetect sentence detectors; rule-based, the model file is not read.
Namespace OpenNLP.Tools.SentenceDetect
    Public Class MaximumEntropySentenceDetector
        Private Shared ReadOnly Abbrevs As New HashSet(Of String)(Split("mr mrs ms dr st prof sr jr vs e.g i.e a.m p.m al cf fig", " "))

        Private Shared ReadOnly Closers As String = """')]}" & ChrW(187) & ChrW(8221) & ChrW(8217), Openers As String = """'([{" & ChrW(171) & ChrW(8220) & ChrW(8216)

        ' Offsets of the first non-blank character after each sentence end; may equal text.Length.
        Public Function SentencePositionDetect(text As String) As Integer()
            Dim res As New List(Of Integer)
            If String.IsNullOrEmpty(text) Then Return res.ToArray()
            Dim i = 0
            While i < text.Length
                If ".!?".IndexOf(text(i)) >= 0 Then
                    Dim j = i
                    While j < text.Length AndAlso ".!?".IndexOf(text(j)) >= 0 : j += 1 : End While
                    While j < text.Length AndAlso Closers.IndexOf(text(j)) >= 0 : j += 1 : End While
                    If (j = text.Length OrElse Char.IsWhiteSpace(text(j))) AndAlso Not (text(i) = "."c AndAlso j = i + 1 AndAlso IsAbbrev(text, i)) Then
                        Dim k = j
                        While k < text.Length AndAlso Char.IsWhiteSpace(text(k)) : k += 1 : End While
                        res.Add(k)
                    End If
                    i = j
                Else
                    i += 1
                End If
            End While
            Return res.ToArray()
        End Function

        ' The word before the dot (back to the last blank) is a known abbreviation or a single letter but I.
        Private Shared Function IsAbbrev(text As String, dot As Integer) As Boolean
            Dim s = dot
            While s > 0 AndAlso Not Char.IsWhiteSpace(text(s - 1)) AndAlso Openers.IndexOf(text(s - 1)) < 0 : s -= 1 : End While
            Dim w = text.Substring(s, dot - s).ToLowerInvariant()
            Return (w.Length = 1 AndAlso Char.IsLetter(w(0)) AndAlso w <> "i") OrElse Abbrevs.Contains(w)
        End Function
    End Class

    Public Class EnglishMaximumEntropySentenceDetector
        Inherits MaximumEntropySentenceDetector
        Public ReadOnly ModelPath As String
        Public Sub New(modelPath As String)
            Me.ModelPath = modelPath
        End Sub
    End Class
End Namespace
