' Stand-in for the user32 calls of the original WinAPI module (form dragging, class styles, hot keys,
' keybd_event), rebuilt on WinForms and Debian's xdotool. Hot keys work in the program's own windows only.
Imports System.Reflection
Namespace Common
    Public Module WinAPI
        Public Const GCL_STYLE As Integer = -26, CS_DROPSHADOW As Integer = &H20000, WM_HOTKEY As Integer = &H312
        Private ReadOnly ClassLongs As New Dictionary(Of String, Integer)
        Private ReadOnly HotKeys As New Dictionary(Of Integer, KeyValuePair(Of IntPtr, Keys))
        Private Filter As HotKeyFilter

        Public Sub DragForm(f As Form)
            Dim start = Cursor.Position, loc = f.Location
            While Control.MouseButtons = MouseButtons.Left
                f.Location = loc + CType(Cursor.Position, Size) - CType(start, Size)
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        End Sub

        Public Function GetClassLong(hWnd As IntPtr, nIndex As Integer) As Integer
            Dim v As Integer
            ClassLongs.TryGetValue(hWnd.ToString & ":" & nIndex, v)
            Return v
        End Function
        Public Function SetClassLong(hWnd As IntPtr, nIndex As Integer, dwNewLong As Integer) As Integer
            SetClassLong = GetClassLong(hWnd, nIndex)
            ClassLongs(hWnd.ToString & ":" & nIndex) = dwNewLong
        End Function

        ' Modifiers: Alt 1, Ctrl 2, Shift 4.
        Public Function RegisterHotKey(hWnd As IntPtr, id As Integer, fsModifiers As Integer, vk As Integer) As Boolean
            Dim k = CType(vk, Keys) Or If((fsModifiers And 1) <> 0, Keys.Alt, 0) Or If((fsModifiers And 2) <> 0, Keys.Control, 0) Or If((fsModifiers And 4) <> 0, Keys.Shift, 0)
            HotKeys(id) = New KeyValuePair(Of IntPtr, Keys)(hWnd, k)
            If Filter Is Nothing Then Filter = New HotKeyFilter : Application.AddMessageFilter(Filter)
            Return True
        End Function
        Public Function UnRegisterHotKey(hWnd As IntPtr, id As Integer) As Boolean
            Return HotKeys.Remove(id)
        End Function

        Private Class HotKeyFilter
            Implements IMessageFilter
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                If m.Msg <> &H100 AndAlso m.Msg <> &H104 Then Return False
                Dim k = (CType(m.WParam.ToInt32, Keys) And Keys.KeyCode) Or Control.ModifierKeys
                For Each h In HotKeys.ToList
                    If h.Value.Value <> k Then Continue For
                    Dim c = Control.FromHandle(h.Value.Key)
                    If c Is Nothing Then Continue For
                    GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {Message.Create(h.Value.Key, WM_HOTKEY, New IntPtr(h.Key), IntPtr.Zero)})
                    Return True
                Next
                Return False
            End Function
        End Class

        ' Synthetic key press or release (flag 2) for the focused X window, through Debian's xdotool.
        Public Sub keybd_event(bVk As Byte, bScan As Byte, dwFlags As Integer, dwExtraInfo As Integer)
            Dim k = If(Choose(bVk - 15, "shift", "ctrl", "alt"), Char.ToLower(ChrW(bVk)))
            Process.Start(New ProcessStartInfo("xdotool", If((dwFlags And 2) = 0, "keydown ", "keyup ") & k) With {.UseShellExecute = False}).WaitForExit()
        End Sub

        Public Function GetMouseOver(hWnd As IntPtr) As Boolean
            Dim c = Control.FromHandle(hWnd)
            Return c IsNot Nothing AndAlso c.RectangleToScreen(c.ClientRectangle).Contains(Cursor.Position)
        End Function
    End Module
End Namespace
