''' <summary>
''' Holds the user on a prompt window for a countdown, then resumes playback on the form that opened
''' it. Load raises a shared counter, shows the remaining wait and starts Timer1. Each tick counts
''' nHoldSeconds up until Btnlater is enabled. Btnorder and PictureBox1 first open an order page in
''' the browser. All three click handlers restart play on the form named by g_FrmName, then close.
''' </summary>
Public Class FormAD
  Private nHoldSeconds As Integer = 0
  Private Sub FormAD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ''格式化按钮样式 -- Format button style
    Btnorder.SetImage(Path.AppPath("res\main\order_on.png"), Path.AppPath("res\main\order_down.png"), Path.AppPath("res\main\order_down.png"), Nothing, Nothing, Nothing)
    Btnorder.Cursor = Cursors.Hand
    Btnlater.SetImage(Path.AppPath("res\main\continue_on.png"), Path.AppPath("res\main\continue_down.png"), Path.AppPath("res\main\continue_down.png"), Nothing, Nothing, Nothing)
    Btnlater.Cursor = Cursors.Hand

    ''开始uptrack。检测时间和增加显示次数 -- Start uptrack. Check time and increase display times
    g_nowreadcishu = g_nowreadcishu + 1 '增加阅读次数
    g_nowreadchr = 0

    ''初始化hold界面
    cmdContinue.Text = "Wait " & HOLDTIMELIMITED - nHoldSeconds & " second(s)"
    cmdContinue.Visible = True
    Btnlater.Enabled = False

    Application.DoEvents()
    Timer1.Start()

  End Sub

  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    ' For example, with HOLDTIMELIMITED = 5, ticks at 0 to 3 show Wait 4 down to Wait 1. The fifth
    ' tick fails this test and unlocks Btnlater.
    If nHoldSeconds < (HOLDTIMELIMITED - 1) Then
      '需要继续等待
      nHoldSeconds = nHoldSeconds + 1
      cmdContinue.Text = "Wait " & HOLDTIMELIMITED - nHoldSeconds & " second(s)"
      Application.DoEvents()
      Exit Sub
    End If


    cmdContinue.Visible = False
    cmdContinue.Text = "Continue"
    Btnlater.Enabled = True

    ' Clearing the counter and stopping the timer means a later start counts the whole period
    ' again.
    nHoldSeconds = 0
    Timer1.Stop()
  End Sub

  Private Sub Btnlater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlater.Click
    ' Setting Direction to 0 and calling the named form's play handler directly resumes playback.
    ' Any other name only closes the window.
    Select Case g_FrmName
      Case "FrmMain"
        frm_Main.btnPlay.Direction = 0
        frm_Main.btnPlay_Click(Nothing, Nothing)
        Application.DoEvents()

      Case "FrmFloatingbar"
        frm_Floatingbar.PlayBtn.Direction = 0
        frm_Floatingbar.PlayBtn_Click(Nothing, Nothing)
        Application.DoEvents()

    End Select
    Me.Close()
  End Sub

  Private Sub Btnorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnorder.Click
    ' Starts G.tj on its own thread through the upgradetongji delegate without waiting, so the
    ' browser opens at once.
    Call (New upgradetongji(AddressOf G.tj)).BeginInvoke(Nothing, Nothing)

    ' Show command 1 opens the page in a normal window.
    ShellExecute(Me.Handle, "Open", "http://www.textvoice.example/order_pc.php?referp=pcbar", Nothing, Nothing, 1)

    Select Case g_FrmName
      Case "FrmMain"
        frm_Main.btnPlay.Direction = 0
        frm_Main.btnPlay_Click(Nothing, Nothing)
        Application.DoEvents()

      Case "FrmFloatingbar"
        frm_Floatingbar.PlayBtn.Direction = 0
        frm_Floatingbar.PlayBtn_Click(Nothing, Nothing)
        Application.DoEvents()

    End Select
    Me.Close()
  End Sub

  ''' <summary>
  ''' Same steps as Btnorder_Click; keep both handlers in step.
  ''' </summary>
  Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
    Call (New upgradetongji(AddressOf G.tj)).BeginInvoke(Nothing, Nothing)

    ShellExecute(Me.Handle, "Open", "http://www.textvoice.example/order_pc.php?referp=pcbar", Nothing, Nothing, 1)

    Select Case g_FrmName
      Case "FrmMain"
        frm_Main.btnPlay.Direction = 0
        frm_Main.btnPlay_Click(Nothing, Nothing)
        Application.DoEvents()

      Case "FrmFloatingbar"
        frm_Floatingbar.PlayBtn.Direction = 0
        frm_Floatingbar.PlayBtn_Click(Nothing, Nothing)
        Application.DoEvents()

    End Select
    Me.Close()
  End Sub

End Class
