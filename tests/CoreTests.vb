''' <summary>
''' Checks single pieces of the program through G: the email rule, word replacement before reading,
''' and the idle-work queue together with the image cache. The parts that touch the UI run on the
''' program's UI thread through App.Run.
''' </summary>
Public Class CoreTests

    <Fact>
    Public Sub IsValidEmailFollowsItsRules()
        Assert.True(G.Utils.IsValidEmail("john.doe_1@mail.com"))
        Assert.False(G.Utils.IsValidEmail("john.mail.com"))
        Assert.False(G.Utils.IsValidEmail("jo hn@mail.com"))
        Assert.False(G.Utils.IsValidEmail(".john@mail.com"))
        ' Besides the shape errors above, an info ending is refused while com passes, and so is a
        ' doubled dot after the at sign.
        Assert.False(G.Utils.IsValidEmail("john@mail.info"))
        Assert.False(G.Utils.IsValidEmail("john@mail..co"))
    End Sub

    <Fact>
    Public Sub InitReadingReplacesTheEditorsWords()
        Dim spoken As String = App.Run(Function()
                                           ' The replacement table is set to this one pair so the
                                           ' result does not hang on the saved word list.
                                           G.TextPre.Getwordreplace = {New ClsTextPrepare.WordPair With {.SourceWord = "Dr.", .ReplaceWord = "Doctor", .Category = "Default"}}
                                           Return G.TextPre.InitReading("Dr. Smith is in.")
                                       End Function)
        Assert.Equal("Doctor Smith is in.", spoken)
    End Sub

    <Fact>
    Public Sub IdleWorkQueuedWhileIdleWorkRunsAndAnImageTakenBeforeItsIdleLoadBothGoThrough()
        Dim ran As Boolean = False
        Dim png As String = G.Path.AppPath("res\cloud\hintbox.png")
        Dim cache As ClsCache = App.Run(Function()
                                            Dim c As New ClsCache
                                            c.PreLoad(png, ClsCache.LoadTypes.Image, ClsCache.LoadModes.Idle)
                                            c.AcquireImage(png)
                                            ' Only the inner call sets ran, so the wait below
                                            ' passes only when work queued from inside running
                                            ' idle work also runs.
                                            G.Invoke.InvokeInIdle(New MethodInvoker(Sub() G.Invoke.InvokeInIdle(New MethodInvoker(Sub() ran = True))))
                                            Return c
                                        End Function)
        Assert.True(App.WaitFor(Function() ran))
        Assert.NotNull(App.Run(Function() cache.AcquireImage(png)))
    End Sub

End Class
