Imports System.IO.Path
Imports System.IO
Imports System.IO.File
Imports System.IO.DriveInfo


Public Class frmProfile

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Shows to your settings and closes the form

        If SaveSettings() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' The dialog is not closed here, so the user can change the choices and press OK
            ' again.
            MsgBox("Their was a problam saving your setting." + _
                   " Please exit the program and try agan. " + _
                   " Error: 101")
            EventLog.WriteEntry(My.Application.Info.ProductName, _
                                "Their was a problam saving your setting." + _
                                " Please exit the program and try agan. " + _
                                " Error: 101")
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'Close out the window

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub


    Private Sub numberOfPasses_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numberOfPasses.ValueChanged
        'Keep the value between 1 and 9

        Dim argValue As Integer

        argValue = Convert.ToInt32(numberOfPasses.Value)

        If argValue < 1 Then
            ' The new value raises ValueChanged again, but it is then in range, so the handler
            ' stops there.
            numberOfPasses.Value = 1
        ElseIf argValue > 9 Then
            numberOfPasses.Value = 9
        End If


    End Sub

    Private Sub frmProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Clear the Lists
        DriveListBox.Items.Clear()
        ' ReadingSettings appends to both lists, so they must be empty first.
        SelectedDriveListBox.Items.Clear()


        'Load the settings
        ReadingSettings()

    End Sub

    ''' <summary>
    ''' Rebuilds the available list from the drives present now, minus the selected ones. This drops
    ''' any drive names that were loaded from the saved list.
    ''' </summary>
    Private Sub ScanForDrives()
        'Clear out the Drive List
        DriveListBox.Items.Clear()


        Dim allDrives As DriveInfo() = GetDrives()

        Dim d As DriveInfo
        For Each d In allDrives
            ' The selected list holds drive names as strings, so the DriveInfo is compared by its
            ' ToString name, e.g. "C:\", to leave out drives already picked.
            If Not SelectedDriveListBox.Items.Contains(d.ToString) Then
                DriveListBox.Items.Add(d)
            End If
        Next


    End Sub

    Private Function SaveSettings()
        'Saving the user settings
        Dim listOfDrives As String = ""
        Dim listOfSelectedDrives As String = ""
        Dim x As Integer

        Try

            ' Nothing converts to 0 for an Integer, so this only skips the loop when the list is
            ' empty.
            If SelectedDriveListBox.Items.Count <> Nothing Then ' is there any Drives.

                ' Saved in list order, joined by commas, because this order is the order the
                ' drives are wiped in.
                For x = 0 To SelectedDriveListBox.Items.Count - 1
                    'Adding commas if needed

                    If listOfSelectedDrives = "" Then
                        listOfSelectedDrives = SelectedDriveListBox.Items(x).ToString
                    Else
                        listOfSelectedDrives = listOfSelectedDrives + "," + SelectedDriveListBox.Items(x).ToString
                    End If

                Next
            End If

            If DriveListBox.Items.Count <> Nothing Then ' is there any Drives.

                For x = 0 To DriveListBox.Items.Count - 1
                    'Adding commas if needed

                    If listOfDrives = "" Then
                        listOfDrives = DriveListBox.Items(x).ToString
                    Else
                        listOfDrives = listOfDrives + "," + DriveListBox.Items(x).ToString
                    End If

                Next
            End If

            'Save the settings
            My.Settings.ListOfDrives = listOfDrives
            My.Settings.ListOfSelectedDrives = listOfSelectedDrives
            My.Settings.NumberOfPasses = Convert.ToInt32(numberOfPasses.Value)
            My.Settings.DebugMode = cbDebugMode.Checked

        Catch ex As Exception
            EventLog.WriteEntry(My.Application.Info.ProductName, ex.ToString)
            ' Any error is logged and reported as a failed save, so the OK click keeps the dialog
            ' open.
            Return False
        End Try

        Return True
    End Function

    Private Sub ReadingSettings()
        'Reading the settings
        Dim allDrives As String = My.Settings.ListOfDrives
        Dim selectedDrivers As String = My.Settings.ListOfSelectedDrives
        Dim driverArray() As Object


        'Loading the SelectedDrives and SelectedDriveList

        'SPlit is star 0 base. 
        'ubound tacks the last enter 
        'Load the selectedDrive
        driverArray = Split(selectedDrivers, ",") 'Making it an Array

        Dim val As Object
        For val = 0 To UBound(driverArray)
            SelectedDriveListBox.Items.Add(driverArray(val))
        Next

        'Load the Drivelist
        driverArray = Split(allDrives, ",") 'making it an Array

        For val = 0 To UBound(driverArray)
            DriveListBox.Items.Add(driverArray(val))
        Next

        'Remove empty drive
        DriveListBox.Items.Remove("")
        SelectedDriveListBox.Items.Remove("")

        'Roading number of passes
        numberOfPasses.Value = My.Settings.NumberOfPasses

        'Loading Debug Mode
        cbDebugMode.Checked = My.Settings.DebugMode


    End Sub

    Private Sub RefreshList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshList.Click
        'User refresh the drive List 
        ScanForDrives()
    End Sub

    Private Sub AddDriveToList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddDriveToList.Click
        'Add the drive to the selected drive list
        Try


            If DriveListBox.SelectedItem IsNot Nothing AndAlso DriveListBox.SelectedItem.ToString <> "" Then
                ' Add the name as a string, not the DriveInfo, so the Contains check in
                ' ScanForDrives and the Remove by name below both match it.
                SelectedDriveListBox.Items.Add(DriveListBox.SelectedItem.ToString)
                ScanForDrives()
            Else
                MsgBox("Please select a drive to add for shredding. " + _
                       "Error: 102")
            End If

        Catch ex As Exception
            EventLog.WriteEntry(My.Application.Info.ProductName, ex.ToString)
        End Try


    End Sub

    Private Sub RemoveDrivefromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveDrivefromList.Click
        'Remove the Drive from the Selected Drive List
        Try


            If SelectedDriveListBox.SelectedItem IsNot Nothing AndAlso SelectedDriveListBox.SelectedItem.ToString <> "" Then
                SelectedDriveListBox.Items.Remove(SelectedDriveListBox.SelectedItem.ToString)
                ScanForDrives()
            Else
                MsgBox("Please select a drive to remove for shredding. " + _
                       "Error: 102")
            End If

        Catch ex As Exception
            EventLog.WriteEntry(My.Application.Info.ProductName, ex.ToString)
        End Try

    End Sub

    Private Sub MoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveUp.Click
        'Move the selected drive one place up the wipe order
        MoveSelectedDrive(-1)
    End Sub

    Private Sub MoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveDown.Click
        'Move the selected drive one place down the wipe order
        MoveSelectedDrive(1)
    End Sub

    Private Sub MoveSelectedDrive(ByVal offset As Integer)
        Dim index As Integer = SelectedDriveListBox.SelectedIndex

        ' Nothing moves without a selection, or past either end of the list.
        If index < 0 OrElse index + offset < 0 OrElse index + offset >= SelectedDriveListBox.Items.Count Then
            Exit Sub
        End If

        Dim drive As Object = SelectedDriveListBox.Items(index)
        SelectedDriveListBox.Items.RemoveAt(index)
        SelectedDriveListBox.Items.Insert(index + offset, drive)
        SelectedDriveListBox.SelectedIndex = index + offset
    End Sub
End Class
