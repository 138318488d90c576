Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 Global.System.Serializable()> _
Partial Class FrmMain_Designer

End Class
