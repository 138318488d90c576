' Registers hotkeys on load and passes each WM_HOTKEY id to ClsShortcut.DoFunctions; other
' messages get default handling.
Imports System.Windows.Forms
Public Class FrmSystem

    Protected Overrides Sub WndProc(ByRef m As Message)
        On Error Resume Next
        If m.Msg = WinAPI.WM_HOTKEY Then
            ClsShortcut.DoFunctions(m.WParam.ToInt64)
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub FrmSystem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ClsShortcut.SetHotkeys()
    End Sub
End Class
