''' <summary>
''' Reports whether the current user lacks the Administrator role: True means not an administrator,
''' after a warning whose wording depends on the OS major version (5 or 6), and False means
''' administrator.
''' </summary>
Module PreCheckOnLunch


    Public Function UserOSCheck()
        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then
            Return False
        Else
            Dim ver = Split(My.Computer.Info.OSVersion.ToString(), ".")
            If (ver(0) = "5") Then
                MsgBox("The User you are logen in is not aport of the Administrators Group")
            ElseIf (ver(0) = "6") Then
                MsgBox("The User you are logen in is not aport of the Administrators Group." & vbCrLf & "You can Right Click the Icon and set to run as Administrator")
            End If
            Return True
        End If
    End Function

End Module
