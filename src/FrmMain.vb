' Designer half of the main form class: it declares the menu items, custom buttons, labels,
' background worker and timer the form uses, plus private state fields such as a saved size and
' location, selected plain and HTML text, two integer positions, a wait form and a Boolean flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' Skip the container when finalizing or when the form has no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls.
    ''' </summary>
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnIcon As NaCentButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnFeedback As NaTexturedButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnfreevoiceselect As NaTexturedButton

    ''' <summary>
    ''' Size and location kept as plain form state.
    ''' </summary>
    Dim _lastSize As System.Drawing.Size
    Dim _lastLocation As Point
    Dim NowPanel As Integer
    Dim menuTimer As ClsTrigTimer
    Dim getartstatusTimer As System.Threading.Timer
    Dim oTxtRgn As Object
    Dim sSelectedText As String
    Dim sSelectedHtmlText As String
    Dim frmWait As FrmWait
    Dim TxtStart As Integer
    Dim TxtEnd As Integer
    Dim bIsMax As Boolean

End Class
