Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.RunFirst Then
            frmRunFirstTime.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Each part opens as a new dialog, so it reads the settings afresh every time.
    ''' </summary>
    Private Sub ShowPart(ByVal part As Form)
        Using part
            part.ShowDialog(Me)
        End Using
    End Sub

    Private Sub cmdProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProfile.Click
        ShowPart(New frmProfile)
    End Sub

    Private Sub cmdCleanDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCleanDrive.Click
        ShowPart(New frmCleanUsbdrive)
    End Sub

    Private Sub cmdOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
        ShowPart(New frmOptions)
    End Sub

    Private Sub cmdProductKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProductKey.Click
        ShowPart(New frmProductKey)
    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        ShowPart(New frmAbout)
    End Sub
End Class
