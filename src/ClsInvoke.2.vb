Public Class ClsInvoke

    Public Sub InvokeInMainThread(ByVal invoker As MethodInvoker)
        ' Blocks until done on the first open form's thread.
        Application.OpenForms.Item(0).Invoke(invoker)
    End Sub

End Class
