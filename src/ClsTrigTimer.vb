Imports System.Threading

''' <summary>
''' One-shot timer: the callback runs at most once, from the timeout or from Trig, and never after
''' Abort.
''' </summary>
Public Class ClsTrigTimer
    Private _timeout As Integer = 1
    Private _cb As EventHandler
    Private timer As Threading.Timer
    Public isTimeOut As Boolean = False
    Private isUsed As Boolean = False

    Private Sub OnTimerTick(ByVal state As Object)
        ' The lock makes the timeout, Trig and Abort claim the timer one at a time; the callback
        ' runs outside it, as it may wait for the thread that is calling Trig.
        SyncLock Me
            If isUsed Then Return
            isUsed = True
            ' Stops further ticks before the callback runs, so a slow callback is not entered
            ' again.
            timer.Change(Threading.Timeout.Infinite, _timeout)
            isTimeOut = True
            timer.Dispose()
        End SyncLock
        _cb.Invoke(Me, New EventArgs())
    End Sub

    Public Sub New(ByVal timeout As Integer, ByVal callback As EventHandler)
        _timeout = timeout
        _cb = callback
        ' An infinite due time creates the timer stopped, so nothing fires until Run.
        timer = New System.Threading.Timer(New System.Threading.TimerCallback(AddressOf OnTimerTick), Nothing, Threading.Timeout.Infinite, _timeout)
    End Sub

    Public Function Run()
        SyncLock Me
            If isUsed = False Then
                ' Restarts the full countdown each call, so Run after Pause waits the whole timeout
                ' again, not the time left.
                timer.Change(_timeout, _timeout)
            End If
        End SyncLock
        Return Nothing
    End Function

    Public Function Pause()
        SyncLock Me
            If isUsed = False Then
                timer.Change(Threading.Timeout.Infinite, _timeout)
            End If
        End SyncLock
        Return Nothing
    End Function

    Public Function Trig()
        SyncLock Me
            If isUsed Then Return Nothing
            isUsed = True
            timer.Change(Threading.Timeout.Infinite, _timeout)
        End SyncLock
        ' Runs the callback on the caller's thread with Nothing as the EventArgs, and leaves
        ' isTimeOut False.
        _cb.Invoke(Me, Nothing)
        timer.Dispose()
        Return Nothing
    End Function

    Public Function Abort()
        SyncLock Me
            If isUsed = False Then
                isUsed = True
                timer.Change(Threading.Timeout.Infinite, _timeout)
                timer.Dispose()
            End If
        End SyncLock
        Return Nothing
    End Function
End Class
