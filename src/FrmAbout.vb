''' <summary>
''' Shows an About window whose load handler writes a fixed version string into Label6.
''' </summary>
Public Class FrmAbout
  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Close()
    Dispose()
  End Sub

  Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Label6.Text = "DallaRix Free 12.0.013"
  End Sub
End Class
