' Shows a message as a dark panel centred on a form and removes it after a given number of
' milliseconds. DisplayToast builds the panel on the form's UI thread, and the panel's one-shot
' timer later marshals back there to remove and dispose it.
Imports System.Threading

Public Class ClsToast
    Private Class ToastPanel
        Inherits Panel

        Private removeTimer As Threading.Timer

        Public Sub New(ByVal text As String, ByVal duration As Integer)
            Dim lbl As New Label()
            MyBase.Controls.Add(lbl)

            lbl.AutoSize = True
            lbl.Text = text
            lbl.ForeColor = Color.White

            lbl.Font = New Font("Arial", 9, FontStyle.Bold)
            lbl.TextAlign = ContentAlignment.MiddleCenter

            ' Size follows the auto-sized label plus 10 pixels, raised to at least 200 by 40; a
            ' 150-pixel label gives 160, then 200.
            MyBase.Width = lbl.Width + 10
            MyBase.Height = lbl.Height

            If MyBase.Width < 200 Then
                MyBase.Width = 200
            End If
            If MyBase.Height < 40 Then
                MyBase.Height = 40
            End If

            ' Docking after sizing lets TextAlign centre the text across the whole panel.
            lbl.AutoSize = False
            lbl.Dock = DockStyle.Fill

            ' An infinite period fires once after duration milliseconds on a thread-pool thread.
            removeTimer = New System.Threading.Timer(AddressOf removeTimerCallback, Nothing, duration, Threading.Timeout.Infinite)
        End Sub

        Private Sub removeTimerCallback(ByVal obj As Object)
            removeTimer.Dispose()
            If Me.Parent IsNot Nothing Then
                ' The callback runs on a pool thread, so removal goes through Invoke; a panel
                ' without a parent stays on screen.
                Me.Parent.Invoke(Sub()
                                     Me.Parent.Controls.Remove(Me)
                                     Me.Dispose()
                                 End Sub)
            End If
        End Sub
    End Class

    Public Shared Sub DisplayToast(ByVal frm As Form, ByVal text As String, ByVal duration As Integer)
        If frm IsNot Nothing Then
            frm.Invoke(Sub()
                           Dim panel As New ToastPanel(text, duration)
                           panel.BackColor = Color.FromArgb(255, 64, 64, 64)
                           ' A 400-wide form and a 200-wide panel give Left 100.
                           panel.Left = (frm.Width - panel.Width) / 2
                           panel.Top = (frm.Height - panel.Height) * 0.5
                           frm.Controls.Add(panel)
                           panel.BringToFront()
                       End Sub)
        End If
    End Sub
End Class
