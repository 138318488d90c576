' Runs delegates later on the UI side of a Windows Forms program: once after a timer delay,
' synchronously on the thread of the first open form, or queued until the application next goes
' idle. The idle queue hooks Application.Idle only while delegates wait and unhooks it after
' draining.
Imports System.Windows.Forms

Public Class ClsInvoke
    Public Sub New()
    End Sub
    ''' <summary>
    ''' One-shot: the timer stops and disposes itself before calling dg with no arguments, so dg
    ''' runs once, about delay milliseconds later.
    ''' </summary>
    Public Function DelayInvoke(ByVal dg As [Delegate], ByVal delay As Integer)
        Dim delayTimer As Timer = New Timer()
        delayTimer.Interval = delay
        AddHandler delayTimer.Tick, Sub()
                                        delayTimer.Stop()
                                        delayTimer.Dispose()
                                        dg.DynamicInvoke()
                                    End Sub
        delayTimer.Start()
        Return True
    End Function

    Public Function InvokeInMainThread(ByVal code As MethodInvoker)
        If Application.OpenForms.Count > 0 Then
            Application.OpenForms.Item(0).Invoke(code)
        End If
        Return True
    End Function

    Dim idleDelegates As New List(Of [Delegate])
    Dim isIdleHandlerAdded As Boolean = False
    Dim isRunning As Boolean = False
    ''' <summary>
    ''' isRunning keeps a nested idle event from draining the queue while a delegate is still
    ''' running.
    ''' </summary>
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)
        If isRunning Then
            Return
        Else
            isRunning = True
        End If
        ' Each delegate leaves the list before it runs, so one it queues runs in this pass too,
        ' and after one throws the rest still run on the next idle.
        Try
            While idleDelegates.Count > 0
                Dim dg As [Delegate] = idleDelegates(0)
                idleDelegates.RemoveAt(0)
                dg.DynamicInvoke()
            End While
            RemoveHandler Application.Idle, AddressOf Application_Idle
            isIdleHandlerAdded = False
        Finally
            isRunning = False
        End Try
    End Sub

    Public Function InvokeInIdle(ByVal dg As [Delegate])
        If Not isIdleHandlerAdded Then
            isIdleHandlerAdded = True
            AddHandler Application.Idle, AddressOf Application_Idle
        End If
        idleDelegates.Add(dg)
        Return True
    End Function

End Class
