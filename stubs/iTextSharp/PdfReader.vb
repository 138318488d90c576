' Stand-in for iTextSharp's PdfReader and text extraction, backed by the PdfPig NuGet package.
Imports UglyToad.PdfPig

Namespace iTextSharp.text.pdf
    Public Class PdfReader
        Friend Doc As PdfDocument

        Public Sub New(path As String)
            Me.New(path, Nothing)
        End Sub

        Public Sub New(path As String, password As Byte())
            Try
                Doc = PdfDocument.Open(path, New ParsingOptions With {.Password = If(password Is Nothing, "", System.Text.Encoding.UTF8.GetString(password))})
            Catch e As Exceptions.PdfDocumentEncryptedException
                Throw New IOException("Bad user password", e)
            End Try
        End Sub

        Public ReadOnly Property NumberOfPages As Integer
            Get
                Return Doc.NumberOfPages
            End Get
        End Property

        Public Sub Close()
            Doc.Dispose()
        End Sub
    End Class
End Namespace

Namespace iTextSharp.text.pdf.parser
    Public Class SimpleTextExtractionStrategy
    End Class

    Public Class PdfTextExtractor
        ''' <summary>
        ''' The strategy argument is ignored and text comes from PdfPig's content-order extractor,
        ''' whereas iTextSharp extracts through the strategy it is passed.
        ''' </summary>
        Public Shared Function GetTextFromPage(reader As PdfReader, pageNumber As Integer, strategy As SimpleTextExtractionStrategy) As String
            Return DocumentLayoutAnalysis.TextExtractor.ContentOrderTextExtractor.GetText(reader.Doc.GetPage(pageNumber))
        End Function
    End Class
End Namespace
