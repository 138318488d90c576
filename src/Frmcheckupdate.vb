''' <summary>
''' Shows a small prompt near the bottom-right of the primary screen. It captures the link from
''' G.g_checkupdate.address once on load; one button opens that link, the other closes the prompt.
''' </summary>
Public Class Frmcheckupdate
    Private urllink As String
    Private Sub Frmcheckupdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim desktopwidth As Integer = SystemInformation.PrimaryMonitorSize.Width
        Dim desktopheight As Integer = SystemInformation.PrimaryMonitorSize.Height
        ' Right edge meets the screen's right edge and the bottom sits 40 px above the screen
        ' bottom, e.g. a 300x200 form on 1920x1080 lands at (1620, 840).
        Location = New Drawing.Point(desktopwidth - Me.Width, desktopheight - Me.Height - 40)
        urllink = G.g_checkupdate.address
        Application.DoEvents()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        G.Utils.ProcessOpenFileOrDir(urllink)
    End Sub
End Class
