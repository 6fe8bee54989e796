Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.RunFirst Then
            frmRunFirstTime.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Each part opens as a new dialog, so it reads the settings afresh every time.
    ''' </summary>
    Private Function ShowPart(ByVal part As Form) As DialogResult
        Using part
            Return part.ShowDialog(Me)
        End Using
    End Function

    Private Sub cmdProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProfile.Click
        ShowPart(New frmProfile)
    End Sub

    ''' <summary>
    ''' The profile clean: unless frmConfirm is cancelled, every other program is ended, and each
    ''' drive of the profile is shredded in its order, then the computer is shut down if set.
    ''' A Demo key runs none of it, as it keeps Clean Whole Drive's button off.
    ''' </summary>
    Private Sub cmdCleanProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCleanProfile.Click
        If My.Settings.ProductkeyValide = "Demo" OrElse ShowPart(New frmConfirm) = DialogResult.Cancel Then
            Exit Sub
        End If

        KillProcesses()
        For Each drive As String In Split(My.Settings.ListOfSelectedDrives, ",")
            If drive <> "" Then
                lbStatus.Text = "Cleaning " & drive & ": " & CalcFiles(drive, True) & " files"
                Application.DoEvents()
                frmCleanUsbdrive.CleanDrive(drive)
            End If
        Next

        If My.Settings.TurnOnShutDown Then
            Dim action As String = ""
            Select Case My.Settings.ShutDownType
                Case "1"
                    action = "-s"
                Case "2"
                    action = "-r"
                Case "3"
                    action = "-l"
                Case "4"
                    action = "-s -f"
                Case "5"
                    action = "-l -f"
                Case "6"
                    action = "-r -f"
            End Select
            Process.Start("shutdown", action & " -t " & My.Settings.ShutDownWaitTime)
        End If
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
