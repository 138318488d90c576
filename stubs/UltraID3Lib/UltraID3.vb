' Stand-in for HundredMilesSoftware's UltraID3Lib tag editor, backed by the TagLibSharp NuGet package.
Namespace HundredMilesSoftware.UltraID3Lib
    Public Class UltraID3
        Private F As TagLib.File
        Public Title, Year, Artist, Genre, Album, Comments As String

        Public Sub Read(path As String)
            F = TagLib.File.Create(path)
            Dim t = F.Tag
            Title = t.Title : Year = If(t.Year = 0, Nothing, CStr(t.Year)) : Artist = t.FirstPerformer
            Genre = t.FirstGenre : Album = t.Album : Comments = t.Comment
        End Sub

        Public Sub Write()
            Dim t = F.Tag
            t.Title = Title : t.Year = CUInt(Val(Year)) : t.Album = Album : t.Comment = Comments
            t.Performers = If(Artist Is Nothing, New String() {}, {Artist})
            t.Genres = If(Genre Is Nothing, New String() {}, {Genre})
            F.Save() : F.Dispose()
        End Sub
    End Class
End Namespace
