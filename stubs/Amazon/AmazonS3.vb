' Stand-in for the AWS SDK v1 S3 surface (AWSClientFactory, AmazonS3, PutObjectRequest, S3Response):
' PutObject sends the file with an HTTP PUT to <NR12_API>s3/<bucket>/<key> (the ApiServer stand-in).
Namespace Amazon
    Public NotInheritable Class AWSClientFactory
        ''' <summary>
        ''' The access and secret keys are ignored and no request is signed, unlike the AWS SDK,
        ''' whose client signs every request with them.
        ''' </summary>
        Public Shared Function CreateAmazonS3Client(accessKey As String, secretKey As String) As S3.AmazonS3
            Return New S3.S3Client()
        End Function
    End Class
End Namespace

Namespace Amazon.S3
    Public Interface AmazonS3
        Function PutObject(request As Model.PutObjectRequest) As Model.S3Response
    End Interface

    Friend Class S3Client
        Implements AmazonS3
        Public Function PutObject(request As Model.PutObjectRequest) As Model.S3Response Implements AmazonS3.PutObject
            Dim base As String = If(Environment.GetEnvironmentVariable("NR12_API"), "http://127.0.0.1:18612/")
            If Not base.EndsWith("/") Then base &= "/"
            Using wc As New Net.WebClient()
                wc.UploadData(base & "s3/" & Uri.EscapeDataString(request.BucketName) & "/" & Uri.EscapeDataString(request.Key), "PUT", File.ReadAllBytes(request.FilePath))
            End Using
            Return New Model.S3Response()
        End Function
    End Class
End Namespace

Namespace Amazon.S3.Model
    Public Class PutObjectRequest
        Public FilePath, BucketName, Key As String
        Public Function WithFilePath(v As String) As PutObjectRequest
            FilePath = v : Return Me
        End Function
        Public Function WithBucketName(v As String) As PutObjectRequest
            BucketName = v : Return Me
        End Function
        Public Function WithKey(v As String) As PutObjectRequest
            Key = v : Return Me
        End Function
    End Class

    Public Class S3Response
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
