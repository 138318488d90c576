''' <summary>
''' Borderless, topmost dialog that offers the upgrade and opens its page or the price list.
''' </summary>
Public Class FrmUpgrade

    Private Sub BtnUpgrade_Click(sender As Object, e As EventArgs) Handles BtnUpgrade.Click
        ' BeginInvoke runs G.tj on a thread-pool thread, so the page opens without waiting for it;
        ' nothing here reads its result.
        Call (New G.upgradetongji(AddressOf G.tj)).BeginInvoke(Nothing, Nothing)
        G.Utils.ProcessOpenFileOrDir(G.URL_FreeUpgrade)
    End Sub

    Private Sub BtnPrice_Click(sender As Object, e As EventArgs) Handles BtnPrice.Click
        G.Utils.ProcessOpenFileOrDir(G.URL_price)
    End Sub

    Private Sub Label1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label1.MouseDown, Me.MouseDown
        ' This reads the live button state rather than e.Button. Only a left press drags the
        ' borderless form, from the label or the form itself.
        If Control.MouseButtons = MouseButtons.Left Then
            WinAPI.DragForm(Me)
        End If
    End Sub

    Private Sub closebtn_Click(sender As Object, e As EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub FrmUpgrade_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The arguments fill the normal, hover and down paths; the three Nothing arguments keep
        ' the other states' earlier paths. For both action buttons, hover and down share one
        ' image.
        closebtn.SetImage(G.Path.AppPath("res\settings\close_on.png"), G.Path.AppPath("res\settings\close_up.png"), G.Path.AppPath("res\settings\close_down.png"), Nothing, Nothing, Nothing)
        BtnUpgrade.SetImage(G.Path.AppPath("res\main\upgrade_on.png"), G.Path.AppPath("res\main\upgrade_down.png"), G.Path.AppPath("res\main\upgrade_down.png"), Nothing, Nothing, Nothing)
        BtnPrice.SetImage(G.Path.AppPath("res\main\buy_on.png"), G.Path.AppPath("res\main\buy_down.png"), G.Path.AppPath("res\main\buy_down.png"), Nothing, Nothing, Nothing)
    End Sub

End Class
