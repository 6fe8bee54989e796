Public Class ProfileCleanTests
    Inherits UiTest

    Private ReadOnly shutdownLog As String = Environment.GetEnvironmentVariable("HOME") & "/shutdown.log"

    Private Function MainWindow() As frmMain
        ' The shutdown that runs must be the stand-in, never the machine's own.
        Assert.EndsWith("/stubs/bin", Environment.GetEnvironmentVariable("PATH").Split(":"c).First(Function(d) File.Exists(d & "/shutdown")))
        File.Delete(shutdownLog)
        Settings.RunFirst = False
        Settings.ListOfSelectedDrives = "/mnt/dc2,,/mnt/dc1"
        Settings.TurnOnShutDown = True
        Settings.ShutDownType = "6"
        Settings.ShutDownWaitTime = 30
        Return Shown(Of frmMain)()
    End Function

    <Fact>
    Public Sub CleanProfileShredsEachDriveInOrderThenShutsDown()
        Dim drives = {TestDrive("dc1"), TestDrive("dc2")}
        Settings.NumberOfPasses = 2
        Dim main = MainWindow()
        ' KillProcesses ends every process it sees: here, in the tests' own PID namespace, there is
        ' none but this one.
        Assert.Equal({Process.GetCurrentProcess().Id}, Process.GetProcesses().Select(Function(p) p.Id))
        ' Windows' own processes are spared: here a program named as its session init process.
        Dim wininit As String = Environment.GetEnvironmentVariable("HOME") & "/wininit"
        File.Copy("/bin/sleep", wininit, True)
        Dim system As Process = Process.Start(wininit, "60")

        main.cmdCleanProfile.PerformClick()
        Assert.False(system.WaitForExit(1000))
        system.Kill()
        Assert.All(drives, Sub(d) Assert.Empty(Entries(d)))
        Assert.Equal("Cleaning /mnt/dc1: 3 files", main.lbStatus.Text)
        Dim waited = Stopwatch.StartNew()
        While Not File.Exists(shutdownLog) AndAlso waited.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal("-r -f -t 30", File.ReadAllText(shutdownLog).Trim())
    End Sub

    <Fact>
    Public Sub CancelOrDemoLeaveTheDrivesUntouched()
        Dim drives = {TestDrive("dc1"), TestDrive("dc2")}
        Dim main = MainWindow()
        Using cancel As New Timer With {.Interval = 200}
            AddHandler cancel.Tick, Sub() Application.OpenForms.OfType(Of frmConfirm).ToList().ForEach(Sub(f) f.Cancel_Button.PerformClick())
            cancel.Start()
            main.cmdCleanProfile.PerformClick()
        End Using
        Settings.ProductkeyValide = "Demo"
        main.cmdCleanProfile.PerformClick()

        Assert.All(drives, Sub(d) Assert.Equal(5, Entries(d).Length))
        Assert.False(File.Exists(shutdownLog))
    End Sub
End Class
