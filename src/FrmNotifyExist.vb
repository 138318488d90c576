''' <summary>
''' Places the form flush with the primary monitor's right edge, 40 pixels above its bottom edge,
''' when it loads.
''' </summary>
Public Class FrmNotifyExist

    Private Sub FrmNotifyExist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim x = Windows.Forms.SystemInformation.PrimaryMonitorSize.Width
        Dim y = Windows.Forms.SystemInformation.PrimaryMonitorSize.Height
        Me.Location = New Point(x - Me.Width, y - Me.Height - 40)
    End Sub
End Class
