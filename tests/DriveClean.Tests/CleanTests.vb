Public Class CleanTests
    Inherits UiTest

    Private Shared Function ChooseDrive(ByVal root As String) As frmCleanUsbdrive
        Dim clean = Shown(Of frmCleanUsbdrive)()
        clean.DriveComboBox1.SelectedItem = clean.DriveComboBox1.Items.Cast(Of DriveInfo).First(Function(d) d.RootDirectory.FullName = root)
        Return clean
    End Function

    <Fact>
    Public Sub CleanWholeDriveShredsEveryFileAndFolder()
        Dim root = TestDrive("dc1")
        Settings.NumberOfPasses = 3
        Dim clean = ChooseDrive(root)
        Assert.Equal(root, clean.DriveComboBox1.SelectedDrive)
        Assert.Equal({"All Done"}, Messages(Sub() clean.cmdShreddDrive.PerformClick()))
        Assert.Empty(Entries(root))
    End Sub

    <Fact>
    Public Sub DebugModeShredsNothing()
        Dim root = TestDrive("dc1")
        Dim before = Entries(root)
        Settings.DebugMode = True
        Dim clean = ChooseDrive(root)
        Assert.Equal({"All Done"}, Messages(Sub() clean.cmdShreddDrive.PerformClick()))
        Assert.Equal(before, Entries(root))
        Assert.Equal("top", File.ReadAllText(root & "/top.txt"))
    End Sub
End Class
