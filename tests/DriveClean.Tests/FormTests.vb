Imports System.Security.Principal

Public Class FormTests
    Inherits UiTest

    <Fact>
    Public Sub NonAdministratorGetsTheMessageAndTheStartIsCancelled()
        Dim user As IPrincipal = Threading.Thread.CurrentPrincipal
        Threading.Thread.CurrentPrincipal = New GenericPrincipal(New GenericIdentity("guest"), New String() {})
        Try
            Dim cancel As Object = Nothing
            Dim texts = Messages(Sub() cancel = UserOSCheck())
            Assert.True(CBool(cancel))
            Assert.Contains("not aport of the Administrators Group", Assert.Single(texts))
        Finally
            Threading.Thread.CurrentPrincipal = user
        End Try
    End Sub

    <Fact>
    Public Sub MainWindowOpensEachPart()
        Settings.RunFirst = False
        Dim main = Shown(Of frmMain)()
        Dim opened As New List(Of String)
        Using answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick, Sub()
                                        For Each part In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                            opened.Add(part.GetType().Name)
                                            part.Close()
                                        Next
                                    End Sub
            answer.Start()
            For Each button In {main.cmdProfile, main.cmdCleanDrive, main.cmdOptions, main.cmdProductKey, main.cmdAbout}
                button.PerformClick()
            Next
        End Using
        Assert.Equal({"frmProfile", "frmCleanUsbdrive", "frmOptions", "frmProductKey", "frmAbout"}, opened)
    End Sub

    <Fact>
    Public Sub OptionsAreClampedSavedOnOkAndKeptOnCancel()
        Dim options = Shown(Of frmOptions)()
        options.numberOfPasses.Value = 12
        Assert.Equal(9D, options.numberOfPasses.Value)
        options.numberOfPasses.Value = 0
        Assert.Equal(1D, options.numberOfPasses.Value)
        options.numberOfPasses.Value = 4
        options.cbDebugMode.Checked = True
        options.cbTurnOnShutDown.Checked = True
        options.cbShutDownAction.SelectedItem = "Reboot - Force"
        options.WaitTime.Value = 30
        options.OK_Button.PerformClick()
        Settings.Save()
        Settings.Reload()
        Assert.Equal(4, Settings.NumberOfPasses)
        Assert.True(Settings.DebugMode)
        Assert.True(Settings.TurnOnShutDown)
        Assert.Equal("6", Settings.ShutDownType)
        Assert.Equal(30, Settings.ShutDownWaitTime)

        options = Shown(Of frmOptions)()
        Assert.Equal("Reboot - Force", options.cbShutDownAction.SelectedItem)
        options.numberOfPasses.Value = 2
        options.Cancel_Button.PerformClick()
        Assert.Equal(4, Settings.NumberOfPasses)
    End Sub

    <Fact>
    Public Sub EnableAndDisableWriteAndRemoveTheRunValue()
        Dim options = Shown(Of frmOptions)()
        options.cmdInstallStartup.PerformClick()
        Dim run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        Assert.EndsWith("\Drive Clean - Profiler.exe""", CStr(run.GetValue(run.GetValueNames().Single())))
        Assert.True(Settings.startup)
        Assert.Equal("Drive Clean - Profiler is set to start up", options.lbStartup.Text)

        options.cmdUninstallStartup.PerformClick()
        run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        Assert.Empty(run.GetValueNames())
        Assert.False(Settings.startup)
    End Sub

    <Fact>
    Public Sub ProductKeyRefusesShortOrWrongKeysAndDemoSetsDemoMode()
        Dim key = Shown(Of frmProductKey)()
        key.TextBox1.Text = "1234"
        Assert.Equal({"The key you have enter is invaladed"}, Messages(Sub() key.Button1.PerformClick()))
        For Each box In {key.TextBox1, key.TextBox2, key.TextBox3, key.TextBox4, key.TextBox5}
            box.Text = "11111"
        Next
        Assert.Equal({"The key you have enter is invaladed"}, Messages(Sub() key.Button1.PerformClick()))
        Assert.Equal("False", Settings.ProductkeyValide)

        key.cmdDemo.PerformClick()
        Assert.Equal("Demo", Settings.ProductkeyValide)
        Assert.False(Shown(Of frmOptions)().cbDebugMode.Enabled)
        Assert.False(Shown(Of frmCleanUsbdrive)().cmdShreddDrive.Enabled)
    End Sub

    <Fact>
    Public Sub ProfileAddsDrivesAndMovesThemUpAndDownInOrder()
        TestDrive("dc1")
        TestDrive("dc2")
        Dim profile = Shown(Of frmProfile)()
        profile.RefreshList.PerformClick()
        For Each drive In {"/mnt/dc1", "/mnt/dc2"}
            profile.DriveListBox.SelectedItem = profile.DriveListBox.Items.Cast(Of Object).First(Function(d) d.ToString() = drive)
            profile.AddDriveToList.PerformClick()
        Next
        Assert.Equal({"/mnt/dc1", "/mnt/dc2"}, profile.SelectedDriveListBox.Items.Cast(Of String))

        profile.SelectedDriveListBox.SelectedIndex = 1
        profile.MoveUp.PerformClick()
        profile.MoveUp.PerformClick()
        Assert.Equal({"/mnt/dc2", "/mnt/dc1"}, profile.SelectedDriveListBox.Items.Cast(Of String))
        profile.MoveDown.PerformClick()
        profile.MoveDown.PerformClick()
        Assert.Equal({"/mnt/dc1", "/mnt/dc2"}, profile.SelectedDriveListBox.Items.Cast(Of String))
        profile.MoveUp.PerformClick()
        profile.numberOfPasses.Value = 3
        profile.OK_Button.PerformClick()
        Assert.Equal("/mnt/dc2,/mnt/dc1", Settings.ListOfSelectedDrives)
        Assert.Equal(3, Settings.NumberOfPasses)
    End Sub
End Class
