''' <summary>
''' Runs a popup form with image buttons. The load handler gives each button its three state
''' pictures and sets the background image. The upgrade and video buttons open web pages through the
''' shell, and the upgrade button first starts G.tj in the background. Dragging the label with the
''' left button moves the form.
''' </summary>
Public Class frmpeup
    Private Sub BtnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpgrade.Click
        ' BeginInvoke returns at once, so G.tj runs on another thread while the page opens.
        Call (New G.upgradetongji(AddressOf G.tj)).BeginInvoke(Nothing, Nothing)
        ShellExecute(Me.Handle.ToInt32, "Open", "http://www.tts-vendor.example/order_pc.php?referp=pcbar", Nothing, Nothing, 1)
    End Sub

    Private Sub Label44_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label44.MouseDown
        ' This reads the shared MouseButtons state rather than e.Button, so it checks which
        ' buttons are currently held.
        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            DragForm(Me)
        End If
    End Sub

    Private Sub BtnVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVideo.Click
        ShellExecute(Me.Handle.ToInt32, "Open", "http://www.tts-vendor.example/howto.php?referp=pcbar&index=4", Nothing, Nothing, 1)
    End Sub

    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub frmpeup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        closebtn.SetImage(Path.AppPath("res\settings\close_on.png"), Path.AppPath("res\settings\close_up.png"), Path.AppPath("res\settings\close_down.png"))
        closebtn.Cursor = Cursors.Hand

        ' The upgrade and video buttons reuse their down image for the third state.
        BtnUpgrade.SetImage(Path.AppPath("res\main\upgrade_on.png"), Path.AppPath("res\main\upgrade_down.png"), Path.AppPath("res\main\upgrade_down.png"))
        BtnUpgrade.Cursor = Cursors.Hand
        BtnVideo.SetImage(Path.AppPath("res\main\video_on.png"), Path.AppPath("res\main\video_down.png"), Path.AppPath("res\main\video_down.png"))
        BtnVideo.Cursor = Cursors.Hand
        Me.BackgroundImage = Cache.AcquireImage(Path.AppPath("res\main\adbg.png"))
    End Sub

End Class
