''' <summary>
''' Starts the program once, as My.MyApplication does (G.Init, then the hidden FrmSystem as the main
''' form), on a UI thread of its own, and runs test code on that thread.
''' </summary>
Public Module App
    Private _system As Form

    Private Sub Start()
        If _system IsNot Nothing Then Exit Sub
        Dim ready As New Threading.ManualResetEvent(False)
        Dim t As New Threading.Thread(Sub()
                                          G.Init()
                                          _system = RalveRel.My.MyProject.Forms.FrmSystem
                                          AddHandler _system.Load, Sub() ready.Set()
                                          Application.Run(_system)
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Start()
        Return CType(_system.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        Start()
        _system.Invoke(a)
    End Sub

    ''' <summary>
    ''' Waits, with the UI thread running, until the condition (checked on it) holds.
    ''' </summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Now < until
            If Run(cond) Then Return True
            Threading.Thread.Sleep(50)
        End While
        Return False
    End Function
End Module
