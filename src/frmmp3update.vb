''' <summary>
''' Shows a window with upgrade, video and close buttons. Load gives each button three images and a
''' hand cursor, and sets the background image. The upgrade button starts G.tj through a delegate
''' with BeginInvoke, which does not wait for it to finish, and then opens an order page through the
''' shell. The video button opens a how-to page. Pressing the left mouse button on Label44 lets the
''' user drag the form.
''' </summary>
Public Class frmmp3update

    Private Sub BtnUpgrade_Click(sender As Object, e As EventArgs) Handles BtnUpgrade.Click
        Call (New G.upgradetongji(AddressOf G.tj)).BeginInvoke(Nothing, Nothing)
        Call G.ShellExecute(Me.Handle, "Open", "http://www.vendor.example/order_pc.php?referp=pcbar", Nothing, Nothing, 1)
    End Sub

    Private Sub Label44_MouseDown(sender As Object, e As MouseEventArgs) Handles Label44.MouseDown
        ' Checks the live mouse-button state, so only a left-button press starts the drag.
        If Control.MouseButtons = MouseButtons.Left Then
            WinAPI.DragForm(Me)
        End If
    End Sub

    Private Sub BtnVideo_Click(sender As Object, e As EventArgs) Handles BtnVideo.Click
        Call G.ShellExecute(Me.Handle, "Open", "http://www.vendor.example/howto.php?referp=pcbar&index=1", Nothing, Nothing, 1)
    End Sub

    Private Sub closebtn_Click(sender As Object, e As EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub frmmp3update_Load(sender As Object, e As EventArgs) Handles Me.Load
        closebtn.SetImage(G.Path.AppPath("res\settings\close_on.png"), G.Path.AppPath("res\settings\close_up.png"), G.Path.AppPath("res\settings\close_down.png"), Nothing, Nothing, Nothing)
        closebtn.Cursor = Cursors.Hand

        BtnUpgrade.SetImage(G.Path.AppPath("res\main\upgrade_on.png"), G.Path.AppPath("res\main\upgrade_down.png"), G.Path.AppPath("res\main\upgrade_down.png"), Nothing, Nothing, Nothing)
        BtnUpgrade.Cursor = Cursors.Hand

        BtnVideo.SetImage(G.Path.AppPath("res\main\video_on.png"), G.Path.AppPath("res\main\video_down.png"), G.Path.AppPath("res\main\video_down.png"), Nothing, Nothing, Nothing)
        BtnVideo.Cursor = Cursors.Hand

        Me.BackgroundImage = G.Cache.AcquireImage(G.Path.AppPath("res\main\adbg.png"))
    End Sub

End Class
