''' <summary>
''' Turns the seven hotkey strings HotKey1 to HotKey7 from settings.xml into key codes, registers
''' them on FrmSystem's handle, and maps a fired id to an "NC_HotKey" post whose sender info names
''' the action. The text after the last "+" is the key; Ctrl, Shift and Alt Xor in 2, 4 and 1, and
''' "F5" becomes 5+111=116, so "Ctrl+Shift+F5" gives 6 and 116. SetHotkeys unregisters all ids
''' first, and it registers ids 11115 to 11117 only when MoreHotKeyEnable is true. Any failing step
''' is skipped.
''' </summary>
Public Class ClsShortcut
    Public Shared Sub UnregisterHotkeys()
        On Error Resume Next
        WinAPI.UnRegisterHotKey(FrmSystem.Handle, 11112)
        WinAPI.UnRegisterHotKey(FrmSystem.Handle, 11113)
        WinAPI.UnRegisterHotKey(FrmSystem.Handle, 11114)
        WinAPI.UnRegisterHotKey(FrmSystem.Handle, 11115)
        WinAPI.UnRegisterHotKey(FrmSystem.Handle, 11116)
        WinAPI.UnRegisterHotKey(FrmSystem.Handle, 11117)
        WinAPI.UnRegisterHotKey(FrmSystem.Handle, 11118)
    End Sub
    Public Shared Sub SetHotkeys()
        On Error Resume Next
        Dim hkStr(10) As String
        Dim strPre(10) As String
        Dim Key(10) As String
        Dim modifiers(10) As Integer
        Dim virtualKeys(10) As Integer
        For i As Integer = 1 To 7
            hkStr(i) = G.Config.LoadXML(G.Path.ConfigPath("settings.xml"), "ReadSet", "HotKey" & i, "")
            Key(i) = Split(hkStr(i), "+")(UBound(Split(hkStr(i), "+")))
            strPre(i) = Left(hkStr(i), Len(hkStr(i)) - Len(Key(i)) - 1)

            If InStr(hkStr(i), "Ctrl") <> 0 Then modifiers(i) = modifiers(i) Xor 2
            If InStr(hkStr(i), "Shift") <> 0 Then modifiers(i) = modifiers(i) Xor 4
            If InStr(hkStr(i), "Alt") <> 0 Then modifiers(i) = modifiers(i) Xor 1
            If Key(i) = "Add" Then
                virtualKeys(i) = Keys.Add
            ElseIf Key(i) = "Subtract" Then
                virtualKeys(i) = Keys.Subtract
            ElseIf Key(i) = "Left" Then
                virtualKeys(i) = Keys.Left
            ElseIf Key(i) = "Up" Then
                virtualKeys(i) = Keys.Up
            ElseIf Key(i) = "Right" Then
                virtualKeys(i) = Keys.Right
            ElseIf Key(i) = "Down" Then
                virtualKeys(i) = Keys.Down
            ElseIf Key(i) = "PageUp" Then
                virtualKeys(i) = Keys.PageUp
            ElseIf Key(i) = "PageDown" Then
                virtualKeys(i) = Keys.PageDown
            Else
                If Key(i).Length > 1 And Left(Key(i), 1) = "F" Then
                    virtualKeys(i) = CInt(Right(Key(i), Len(Key(i)) - 1)) + 111
                Else
                    virtualKeys(i) = Asc(Key(i))
                End If
            End If
        Next
        UnregisterHotkeys()
        If G.Config.MoreHotKeyEnable = True Then
            WinAPI.RegisterHotKey(FrmSystem.Handle, 11115, modifiers(4), virtualKeys(4))
            WinAPI.RegisterHotKey(FrmSystem.Handle, 11116, modifiers(5), virtualKeys(5))
            WinAPI.RegisterHotKey(FrmSystem.Handle, 11117, modifiers(6), virtualKeys(6))
        End If
        WinAPI.RegisterHotKey(FrmSystem.Handle, 11114, modifiers(1), virtualKeys(1))
        WinAPI.RegisterHotKey(FrmSystem.Handle, 11113, modifiers(2), virtualKeys(2))
        WinAPI.RegisterHotKey(FrmSystem.Handle, 11112, modifiers(3), virtualKeys(3))
        WinAPI.RegisterHotKey(FrmSystem.Handle, 11118, modifiers(7), virtualKeys(7))
    End Sub
    Public Shared Sub DoFunctions(ByVal hotkeyId As Long)
        On Error Resume Next
        Select Case hotkeyId
            Case 11117
                G.Notification.Post("NC_HotKey", "HK_Type_ChangeSpeaker")
            Case 11112
                G.Notification.Post("NC_HotKey", "HK_Type_Floatingbar")
            Case 11113
                G.Notification.Post("NC_HotKey", "HK_Type_ToMp3")
            Case 11114
                G.Notification.Post("NC_HotKey", "HK_Type_PlayAndStop")
            Case 11115
                G.Notification.Post("NC_HotKey", "HK_Type_SpeedUp")
            Case 11116
                G.Notification.Post("NC_HotKey", "HK_Type_SpeedDown")
            Case 11118
                G.Notification.Post("NC_HotKey", "HK_Type_Pause")
        End Select
    End Sub
End Class
