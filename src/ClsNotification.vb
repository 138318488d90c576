''' <summary>
''' Keeps callbacks by name and runs them synchronously on Post. Each AddListener call adds one
''' more callback; RemoveListener takes a name's callback off again.
''' </summary>
Public Class ClsNotification
    Private Class NotificationPackage
        Public NotificationName As String
        Public Callback As NotificationEventHandler
        Public UserInfo As Object
        Public Listener As Control
        Public Sub New(NotificationName As String, listener As Control, Callback As NotificationEventHandler, UserInfo As Object)
            Me.NotificationName = NotificationName
            Me.Callback = Callback
            Me.UserInfo = UserInfo
            Me.Listener = listener
        End Sub
    End Class
    Public Event Notification(NotificationName As String, UserInfo As Object, SenderInfo As Object)
    Private _NotificationPackageList As New List(Of NotificationPackage)

    ''' <summary>
    ''' No duplicate check: registering the same name and callback twice makes Post call it twice.
    ''' </summary>
    Public Function AddListener(NotificationName As String, listener As Control, Callback As NotificationEventHandler, Optional UserInfo As Object = Nothing)
        _NotificationPackageList.Add(New NotificationPackage(NotificationName, listener, Callback, UserInfo))
        Return True
    End Function

    Public Function RemoveListener(NotificationName As String, Callback As NotificationEventHandler)
        _NotificationPackageList.RemoveAll(Function(n) n.NotificationName = NotificationName AndAlso n.Callback.Equals(Callback))
        Return True
    End Function

    Public Function Post(NotificationName As String, Optional SenderInfo As Object = Nothing)
        ' A copy is walked, because a callback may close its form and remove listeners.
        For Each n As NotificationPackage In _NotificationPackageList.ToArray()
            If n.NotificationName = NotificationName Then
                ' The first matching listener that has no handle or is disposed ends the whole
                ' Post with False. Matches registered after it are not called.
                If Not n.Listener.IsHandleCreated Or n.Listener.IsDisposed Then Return False
                n.Callback(n.NotificationName, n.UserInfo, SenderInfo)
            End If
        Next
        Return True
    End Function
End Class
