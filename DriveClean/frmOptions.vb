''' <summary>
''' Options dialog that loads stored settings into its controls when opened and writes them back
''' when OK is pressed. ReadingSettings and SaveSettings are a pair: the shutdown action is stored
''' as a number from 1 to 6 and mapped to and from the combo box text, so both mappings must stay in
''' step. The startup buttons update the startup flag, then save and reread so the status label
''' reflects it.
''' </summary>
Public Class frmOptions

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The dialog closes with OK only when every setting was written without an exception;
        ' otherwise it stays open, and the error is shown and logged.
        If SaveSettings() Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Their was a problam saving your setting. Please exit the program and try agan.  Error: 101")
            EventLog.WriteEntry(My.Application.Info.ProductName, "Their was a problam saving your setting. Please exit the program and try agan.  Error: 101")
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub numberOfPasses_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numberOfPasses.ValueChanged
        Dim num As Int32
        num = Convert.ToInt32(numberOfPasses.Value)
        ' Keeps the pass count between 1 and 9. Assigning Value here raises ValueChanged again,
        ' but the new value is in range, so it stops there.
        If num < 1 Then
            numberOfPasses.Value = 1
        ElseIf num > 9 Then
            numberOfPasses.Value = 9
        End If
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadingSettings()
        ' With a demo key, the debug mode box is disabled and keeps whatever state was loaded.
        If My.Settings.ProductkeyValide = "Demo" Then
            cbDebugMode.Enabled = False
        End If
    End Sub

    Private Sub ReadingSettings()
        numberOfPasses.Value = My.Settings.NumberOfPasses
        cbDebugMode.Checked = My.Settings.DebugMode

        WaitTime.Value = My.Settings.ShutDownWaitTime
        cbTurnOnShutDown.Checked = My.Settings.TurnOnShutDown
        If My.Settings.startup Then
            lbStartup.Text = "Drive Clean - Profiler is set to start up"
        Else
            lbStartup.Text = "Drive Clean - Profiler is set to not start up"
        End If

        ' A stored type outside "1" to "6" matches no case and leaves the combo box selection as
        ' it was.
        Select Case My.Settings.ShutDownType
            Case "1"
                cbShutDownAction.SelectedItem = "ShutDown"
            Case "2"
                cbShutDownAction.SelectedItem = "Reboot"
            Case "3"
                cbShutDownAction.SelectedItem = "Logoff"
            Case "4"
                cbShutDownAction.SelectedItem = "ShutDown - Force"
            Case "5"
                cbShutDownAction.SelectedItem = "Logoff - Force"
            Case "6"
                cbShutDownAction.SelectedItem = "Reboot - Force"
        End Select

    End Sub
 ''' <summary>
 ''' Logs any exception as an error event with ID 105 and returns False; otherwise returns True.
 ''' </summary>
 Private Function SaveSettings()
        Try
            My.Settings.NumberOfPasses = Convert.ToInt32(numberOfPasses.Value)
            My.Settings.DebugMode = cbDebugMode.Checked

            My.Settings.TurnOnShutDown = cbTurnOnShutDown.Checked
            ' An item matching none of these names leaves ShutDownType unchanged. For example,
            ' "Reboot - Force" stores 6, which ReadingSettings maps back to the same item.
            Select Case cbShutDownAction.SelectedItem
                Case "ShutDown"
                    My.Settings.ShutDownType = 1
                Case "Reboot"
                    My.Settings.ShutDownType = 2
                Case "Logoff"
                    My.Settings.ShutDownType = 3
                Case "ShutDown - Force"
                    My.Settings.ShutDownType = 4
                Case "Logoff - Force"
                    My.Settings.ShutDownType = 5
                Case "Reboot - Force"
                    My.Settings.ShutDownType = 6
            End Select
            My.Settings.ShutDownWaitTime = Convert.ToInt32(WaitTime.Value)
        Catch ex As Exception
            EventLog.WriteEntry(My.Application.Info.ProductName, ex.ToString, EventLogEntryType.Error, 105)
            Return False
        End Try
        Return True
    End Function

    Private Sub WaitTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitTime.ValueChanged
        Dim num As Integer
        num = Convert.ToInt32(WaitTime.Value)
        If num < 0 Then
            WaitTime.Value = 1
        ElseIf num > 90 Then
            WaitTime.Value = 90
        End If
    End Sub

    Private Sub cmdInstallStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstallStartup.Click
        ' The install call's result becomes the startup flag. SaveSettings then also stores the
        ' current values of the other controls, and ReadingSettings refreshes the status label
        ' from the flag.
        My.Settings.startup = RegWork.StartUpInstall(My.Application.Info.ProductName, My.Application.Info.DirectoryPath & "\Drive Clean - Profiler.exe", False)
        SaveSettings()
        ReadingSettings()
    End Sub

    Private Sub cmdUninstallStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUninstallStartup.Click
        ' The flag is the negation of the uninstall call's result, so a True result marks startup
        ' as off.
        My.Settings.startup = Not RegWork.StartUpUnInstall(My.Application.Info.ProductName, False)
        SaveSettings()
        ReadingSettings()
    End Sub
End Class
