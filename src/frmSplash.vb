''' <summary>
''' Splash window whose load handler is empty and runs no code.
''' </summary>
Public Class FrmSplash

    Private Sub FrmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
