''' <summary>
''' A textured button that also draws an icon left of its text, and its Text in a given rectangle.
''' </summary>
Public Class NaIconButton
    Inherits NaTexturedButton

    Private _iconPath As String
    Private _iconSize As Size
    Private _textRect As Rectangle = Rectangle.Empty
    Private _textFormat As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

    ''' <summary>
    ''' The icon is centred in the space left of the text rectangle; Nothing removes it.
    ''' </summary>
    Public Sub SetIcon(path As String, w As Integer, h As Integer)
        _iconPath = path
        _iconSize = New Size(w, h)
        Invalidate()
    End Sub

    Public Sub SetTextLocation(x As Integer, y As Integer, w As Integer, h As Integer, sf As StringFormat)
        _textRect = New Rectangle(x, y, w, h)
        _textFormat = sf
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim rect As Rectangle = If(_textRect.IsEmpty, ClientRectangle, _textRect)
        If _iconPath IsNot Nothing AndAlso ResCache IsNot Nothing Then
            Dim img As Image = ResCache.AcquireImage(_iconPath)
            If img IsNot Nothing Then e.Graphics.DrawImage(img, (rect.Left - _iconSize.Width) \ 2, (Height - _iconSize.Height) \ 2, _iconSize.Width, _iconSize.Height)
        End If
        Using b As New SolidBrush(ForeColor)
            e.Graphics.DrawString(Text, Font, b, rect, _textFormat)
        End Using
    End Sub

End Class
