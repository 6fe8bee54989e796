' Adds or removes a named value under the Windows Run key so that the program starts at logon,
' either for all users (LocalMachine) or for the current user only (CurrentUser). Both functions
' open the key with write rights, change one value and report success as True. Any exception, such
' as a missing key or denied access, is turned into False.
Imports System.Security.AccessControl
Imports Microsoft.Win32

Module RegWork

    Public Function StartUpUnInstall(ByVal AppName As String, ByVal InstallToLocalMachine As Boolean) As Boolean
        Try
            Dim regKey As RegistryKey

            If InstallToLocalMachine Then
                regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.SetValue)

                ' Passing False to DeleteValue means no exception is thrown when the value is
                ' absent, so removing an entry that was never added still returns True.
                regKey.DeleteValue(AppName, False)
                regKey.Close()
                Return True
            Else

                regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.SetValue)
                regKey.DeleteValue(AppName, False)
                regKey.Close()
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function StartUpInstall(ByVal AppName As String, ByVal AppPath As String, ByVal InstallToLocalMachine As Boolean) As Boolean
        'install to allow allusers to start it
        'The structure of the Registry String is "%1".
        AppPath = """" & AppPath & """"
        Try
            Dim regKey As RegistryKey


            If InstallToLocalMachine Then
                regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.SetValue)

                ' The path is stored already wrapped in quotes, e.g. C:\Tools\app.exe becomes
                ' "C:\Tools\app.exe", so a path containing spaces is read as one command.
                regKey.SetValue(AppName, AppPath, RegistryValueKind.String)
                regKey.Close()
                Return True
            Else

                regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.SetValue)
                regKey.SetValue(AppName, AppPath, RegistryValueKind.String)
                regKey.Close()
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
