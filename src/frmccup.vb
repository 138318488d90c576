''' <summary>
''' Draggable promotional form with a background image and three image buttons, all skinned from
''' files under the application path when the form loads. The upgrade button starts G.tj through the
''' G.upgradetongji delegate and opens an order page in the shell. The video button opens a how-to
''' page, the close button closes the form, and Label44 drags the window.
''' </summary>
Public Class frmccup

    Private Sub BtnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpgrade.Click
        ' BeginInvoke runs G.tj on a pool thread without waiting, so the order page opens at once.
        Call (New G.upgradetongji(AddressOf G.tj)).BeginInvoke(Nothing, Nothing)
        G.ShellExecute(CInt(Me.Handle), "Open", "http://www.vendor-site.example/order_pc.php?referp=pcbar", Nothing, Nothing, 1)
    End Sub

    Private Sub Label44_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label44.MouseDown
        ' Only a left-button press starts the drag; other buttons fall through and leave the form
        ' in place.
        If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            Call WinAPI.DragForm(Me)
        End If
    End Sub

    Private Sub BtnVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVideo.Click
        G.ShellExecute(CInt(Me.Handle), "Open", "http://www.vendor-site.example/howto.php?referp=pcbar&index=12", Nothing, Nothing, 1)
    End Sub

    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub frmccup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each SetImage receives three state images followed by three Nothing values; closebtn
        ' gets three distinct images.
        closebtn.SetImage(G.Path.AppPath("res\settings\close_on.png"), G.Path.AppPath("res\settings\close_up.png"), G.Path.AppPath("res\settings\close_down.png"), Nothing, Nothing, Nothing)
        closebtn.Cursor = Cursors.Hand
        ' The same "down" image fills both the second and third positions, so those two states
        ' look identical on this button, as on BtnVideo below.
        BtnUpgrade.SetImage(G.Path.AppPath("res\main\upgrade_on.png"), G.Path.AppPath("res\main\upgrade_down.png"), G.Path.AppPath("res\main\upgrade_down.png"), Nothing, Nothing, Nothing)
        BtnUpgrade.Cursor = Cursors.Hand
        BtnVideo.SetImage(G.Path.AppPath("res\main\video_on.png"), G.Path.AppPath("res\main\video_down.png"), G.Path.AppPath("res\main\video_down.png"), Nothing, Nothing, Nothing)
        BtnVideo.Cursor = Cursors.Hand
        Me.BackgroundImage = G.Cache.AcquireImage(G.Path.AppPath("res\main\adbg.png"))
    End Sub
End Class
