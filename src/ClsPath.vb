' Resolves the program's application, settings and temp folders, optionally appending a relative
' file name. Each path method picks a base folder from a chain of fallbacks. It then either
' returns that folder with its separators normalized by FilterPath, or passes it to JoinPath with
' the file name. ConfigPath takes its base from GetPathbyReg and seeds a fresh settings folder.
' SetpathbyReg and SetDefaultValue write a folder into a registry key's default value.
Imports Microsoft.Win32

Public Class ClsPath
    ''' <summary>
    ''' Trims and normalizes both parts, then makes sure one separator sits between them: on
    ''' Windows, "C:\a" and "/b.xml" become "C:\a\" and "b.xml", giving "C:\a\b.xml". Only one
    ''' leading separator is stripped from name.
    ''' </summary>
    Private Function JoinPath(path As String, name As String) As String
        path = FilterPath(path.Trim)
        name = FilterPath(name.Trim)
        If Not path.EndsWith(IO.Path.DirectorySeparatorChar) Then path &= IO.Path.DirectorySeparatorChar
        If name.StartsWith(IO.Path.DirectorySeparatorChar) Then name = name.Remove(0, 1)
        Return path & name
    End Function

    Public Function FilterPath(path As String) As String
        ' Both slash kinds end up as the platform separator; on Windows the second Replace changes
        ' nothing.
        path = path.Replace("/", IO.Path.DirectorySeparatorChar)
        path = path.Replace("\", IO.Path.DirectorySeparatorChar)
        Return path
    End Function

    Public Function AppPath(Optional RelativeFileName As String = Nothing) As String
        Dim strRE As String = ""
        ' The environment variable wins over the registry value, which wins over the startup
        ' folder.
        Dim getEnv As String = Environment.GetEnvironmentVariable("NR12_HOME")
        If getEnv Is Nothing Then
            Dim getRegvalue As String = My.Computer.Registry.LocalMachine.GetValue("reg_nr12home")
            If getRegvalue Is Nothing Then
                strRE = Application.StartupPath
            Else
                strRE = getRegvalue
            End If
        Else
            strRE = getEnv
        End If

        If RelativeFileName Is Nothing Then
            Return FilterPath(strRE)
        Else
            Return JoinPath(strRE, RelativeFileName)
        End If
    End Function

    Public Function ConfigPath(Optional RelativeFileName As String = Nothing) As String
        Dim strRE As String = ""
        Dim getRegvalue As String = GetPathbyReg()
        If getRegvalue Is Nothing Then
            ' GetPathbyReg returns Nothing when its key has no path value or reading it fails, so
            ' this fallback covers both cases.
            strRE = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Velterel\Settings"
        Else
            strRE = getRegvalue
        End If
        ' A first start finds the folder, its Documents folder, and empty PE.xml and netvoices.xml.
        If Not IO.File.Exists(JoinPath(strRE, "PE.xml")) Then
            ' Only PE.xml is checked: when it is missing, netvoices.xml is overwritten as well,
            ' and CreateDirectory also creates the settings folder itself.
            IO.Directory.CreateDirectory(JoinPath(strRE, "Documents"))
            IO.File.WriteAllText(JoinPath(strRE, "PE.xml"), "<Xml />")
            IO.File.WriteAllText(JoinPath(strRE, "netvoices.xml"), "<categories />")
        End If
        If RelativeFileName Is Nothing Then
            Return FilterPath(strRE)
        Else
            Return JoinPath(strRE, RelativeFileName)
        End If
    End Function

    Public Function TempPath(Optional RelativeFileName As String = Nothing) As String
        Dim strRE As String = ""
        Dim tempDir As String = IO.Path.GetTempPath
        If tempDir Is Nothing Then
            Dim commonAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            If commonAppData Is Nothing Then
                strRE = Environment.GetEnvironmentVariable("TEMP")
            Else
                strRE = commonAppData
            End If
        Else
            strRE = tempDir
        End If

        If RelativeFileName Is Nothing Then
            Return FilterPath(strRE)
        Else
            Return JoinPath(strRE, RelativeFileName)
        End If
    End Function

    Public Function GetPathbyReg() As String
        ' A failing step is skipped and the next one runs, so a read error leaves the result
        ' Nothing.
        On Error Resume Next
        Dim rk As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        Dim rk2 As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Dallarixfree", False)
        rk.Close()
        If rk2 Is Nothing Then
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\VelteRel\Settings"
        Else
            Debug.Print(rk2.ToString)
            GetPathbyReg = rk2.GetValue("path")
            rk2.Close()
        End If
    End Function

    Public Sub SetpathbyReg(path As String)
        Dim rk As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        ' Opened writable, as the value is set.
        Dim rk2 As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Dallarix11\settingpath", True)
        ' Only an existing subkey is written; a missing one is not created and the call does
        ' nothing.
        If rk2 IsNot Nothing Then
            SetDefaultValue(rk2, path)
        End If
    End Sub

    Private Sub SetDefaultValue(key As Microsoft.Win32.RegistryKey, value As String)
        Try
            Dim tmp As String = key.GetValue("")
            If tmp Is Nothing Then
                key.SetValue("", value)
            Else
                If tmp = value Then
                    'value  equal to path
                Else
                    key.SetValue("", value)
                End If
            End If
        Catch ex As Exception
            ' Any registry error is rethrown as a plain Exception carrying only the message.
            Throw New Exception(ex.Message)
        End Try
    End Sub

End Class
