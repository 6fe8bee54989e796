Imports System.Reflection

<Assembly: Xunit.v3.Parallelization(Mode:=Xunit.Sdk.ParallelMode.None)>

''' <summary>
''' Each test starts from the default settings, with the Run key that Windows always has.
''' </summary>
Public MustInherit Class UiTest
    Friend Shared ReadOnly Settings As Global.DriveClean.My.MySettings = Global.DriveClean.My.MySettings.Default

    Protected Sub New()
        Settings.Reset()
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").Close()
    End Sub

    ''' <summary>Shows a form as the program does, so its Load runs.</summary>
    Protected Shared Function Shown(Of T As {Form, New})() As T
        Dim form As New T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Runs an action, closing each message box it raises; returns their texts.</summary>
    Protected Shared Function Messages(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                           texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' A tmpfs drive that the test run mounted in its own PID and mount namespace, filled with
    ''' files in nested folders. Nothing else is ever handed to the shredder.
    ''' </summary>
    Protected Shared Function TestDrive(ByVal name As String) As String
        Assert.Equal(1, Process.GetCurrentProcess().Id)
        Dim root As String = "/mnt/" & name
        Assert.Equal("tmpfs", New DriveInfo(root).DriveFormat)
        Directory.CreateDirectory(root & "/docs/old")
        File.WriteAllText(root & "/top.txt", "top")
        File.WriteAllText(root & "/docs/a.txt", "a")
        File.WriteAllBytes(root & "/docs/old/b.bin", New Byte(100000) {})
        Return root
    End Function

    Protected Shared Function Entries(ByVal root As String) As String()
        Return Directory.GetFileSystemEntries(root, "*", SearchOption.AllDirectories)
    End Function
End Class
