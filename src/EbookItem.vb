''' <summary>
''' A list-item control that highlights itself on hover. When the pointer enters Panel1 or any of
''' the handled Lb_ controls, Panel1 turns light grey (217, 217, 217). When it leaves any of them,
''' Panel1 goes back to white.
''' </summary>
Public Class EbookItem

    Private Sub EbookItem_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Returns early when hosted in a designer. Nothing follows the check, so it has no effect
        ' yet.
        If Me.DesignMode = True Then Exit Sub
    End Sub

    Private Sub item_MouseEnter(sender As Object, e As System.EventArgs) Handles Lb_name.MouseEnter, Lb_clikcnum.MouseEnter, Lb_author.MouseEnter, Panel1.MouseEnter
        Panel1.BackColor = System.Drawing.Color.FromArgb(217, 217, 217)
    End Sub

    Private Sub item_MouseLeave(sender As Object, e As System.EventArgs) Handles Lb_name.MouseLeave, Lb_clikcnum.MouseLeave, Lb_author.MouseLeave, Panel1.MouseLeave
        Panel1.BackColor = System.Drawing.Color.White
    End Sub
End Class
