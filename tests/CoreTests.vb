Public Class CoreTests

    <Fact>
    Public Sub IsValidEmailFollowsItsRules()
        Assert.True(G.Utils.IsValidEmail("john.doe_1@mail.com"))
        Assert.False(G.Utils.IsValidEmail("john.mail.com"))
        Assert.False(G.Utils.IsValidEmail("jo hn@mail.com"))
        Assert.False(G.Utils.IsValidEmail(".john@mail.com"))
        Assert.False(G.Utils.IsValidEmail("john@mail.info"))
        Assert.False(G.Utils.IsValidEmail("john@mail..co"))
    End Sub

    <Fact>
    Public Sub InitReadingReplacesTheEditorsWords()
        Dim spoken As String = App.Run(Function()
                                           G.TextPre.Getwordreplace = {New ClsTextPrepare.WordPair With {.SourceWord = "Dr.", .ReplaceWord = "Doctor", .Category = "Default"}}
                                           Return G.TextPre.InitReading("Dr. Smith is in.")
                                       End Function)
        Assert.Equal("Doctor Smith is in.", spoken)
    End Sub

End Class
