<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMainSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form is still disposed if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects such
            ' as the container must not be touched then. The container can also be Nothing, so it
            ' is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Disposing the Form also disposes the child controls it holds, so the controls
            ' declared below need no cleanup of their own here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Starts False until something assigns it, so any test of it sees False unless it is set
    ''' explicitly.
    ''' </summary>
    Private meloading As Boolean

End Class
