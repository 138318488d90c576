' Dialog that either switches reading to a local voice chosen in CmbReader or opens the order page
' in the default browser. Load skins the buttons and fills CmbReader through G.AddLocalCombo, so
' the continue button can read the combo's text and index. Holding the left mouse button on the
' form drags it.
Imports System.Windows.Forms
Public Class FrmReadLimited

    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub frmlimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This changes the window class, so every window of that class gets the shadow.
        WinAPI.SetClassLong(Me.Handle, WinAPI.GCL_STYLE, WinAPI.GetClassLong(Me.Handle, WinAPI.GCL_STYLE) Or WinAPI.CS_DROPSHADOW)

        ' Each button gets three image files from under the application folder, and its last three
        ' image arguments are left empty; the continue and upgrade buttons reuse their down image
        ' for both later states.
        Me.closebtn.SetImage(G.Path.AppPath("res\settings\close_on.png"), G.Path.AppPath("res\settings\close_up.png"), G.Path.AppPath("res\settings\close_down.png"), Nothing, Nothing, Nothing)
        Me.Btnlocalvoice.SetImage(G.Path.AppPath("res\limit\continue_on.png"), G.Path.AppPath("res\limit\continue_down.png"), G.Path.AppPath("res\limit\continue_down.png"), Nothing, Nothing, Nothing)
        Me.BtnUpgrade.SetImage(G.Path.AppPath("res\main\upgrade_on.png"), G.Path.AppPath("res\main\upgrade_down.png"), G.Path.AppPath("res\main\upgrade_down.png"), Nothing, Nothing, Nothing)

        G.AddLocalCombo(CmbReader)
    End Sub

    Private Sub Btnlocalvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlocalvoice.Click
        ' Playback is stopped through the main form, when one exists, before the voice is changed.
        If Not G.frm_Main Is Nothing Then
            G.frm_Main.btnStop_Click(sender, e)
        ElseIf Not G.frm_Floatingbar Is Nothing Then

        End If

        Application.DoEvents()

        ' The local voice is looked up by the combo's displayed name, then the net-voice flag is
        ' cleared.
        G.GetVoiceIndex(False, Me.CmbReader.Text)
        G.Config.IsNetVoice = False

        Application.DoEvents()
        If Not G.frm_Main Is Nothing Then
            G.frm_Main.ShowVoiceBtn()
        End If

        ' The index is stored apart from the name lookup; with nothing selected, SelectedIndex is
        ' -1.
        G.Config.LocalVoiceIndex = Me.CmbReader.SelectedIndex

        Application.DoEvents()
        Me.Close()
    End Sub

    Private Sub BtnUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpgrade.Click
        ' The shell opens the page, so the default browser handles it; PictureBox1 opens the same
        ' page.
        G.ShellExecute(Me.Handle, "Open", "http://www.voice-shop.example/order_pc.php?referp=pcbar", Nothing, Nothing, 1)
    End Sub

    Private Sub FrmReadLimited_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If System.Windows.Forms.Control.MouseButtons = Windows.Forms.MouseButtons.Left Then

            WinAPI.DragForm(Me)
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        G.ShellExecute(Me.Handle, "Open", "http://www.voice-shop.example/order_pc.php?referp=pcbar", Nothing, Nothing, 1)
    End Sub
End Class
