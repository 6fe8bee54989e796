Public Class StartTests
    Inherits UiTest

    ''' <summary>
    ''' Runs the program's own start in an AppDomain of its own, where it is the entry assembly, as
    ''' it is when started; ProgramUser answers its windows there. It runs twice, as a restart.
    ''' </summary>
    Private Shared Function Start() As String()
        Dim program As String = GetType(frmMain).Assembly.Location
        Dim domain As AppDomain = AppDomain.CreateDomain("program", Nothing, New AppDomainSetup With {
            .ApplicationBase = Path.GetDirectoryName(program), .ConfigurationFile = program & ".config"})
        Try
            domain.DoCallBack(AddressOf ProgramUser.Attend)
            domain.ExecuteAssembly(program)
            Return CType(domain.GetData("seen"), String())
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    <Fact>
    Public Sub StartShowsSplashFirstRunMainWindowAndAboutBox()
        Dim seen = Start()
        Assert.Equal({"SplashScreen1: Drive Clean - Profiler" & vbCrLf & "Shreds every file of a drive, or of a profile of drives in the order you set.|Version 1.00|Copyright © 2008 Drive Clean",
                      "frmRunFirstTime", "frmMain",
                      "frmAbout: About Drive Clean - Profiler|Drive Clean - Profiler|Version 1.0.0.0|Copyright © 2008 Drive Clean|Drive Clean|Shreds every file of a drive, or of a profile of drives in the order you set."}, seen)
        Assert.Equal(seen.Where(Function(s) s <> "frmRunFirstTime"), Start())
    End Sub
End Class

''' <summary>Inside the program's AppDomain: notes each window it shows, and answers it.</summary>
Public Class ProgramUser
    Private Shared ReadOnly seen As New List(Of String)

    Public Shared Sub Attend()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
    End Sub

    Private Shared Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso Not seen.Any(Function(s) s.StartsWith(f.Name))).ToList()
            Dim note As String = form.Name
            ' The main window is answered once the windows of its start are gone.
            If TypeOf form Is frmMain AndAlso Application.OpenForms.Cast(Of Form).Last() IsNot form Then
                Continue For
            End If
            If TypeOf form Is SplashScreen1 Then
                Dim splash = CType(form, SplashScreen1)
                note &= ": " & String.Join("|", splash.ApplicationTitle.Text, splash.Version.Text, splash.Copyright.Text)
            ElseIf TypeOf form Is frmRunFirstTime Then
                form.BeginInvoke(New Action(AddressOf CType(form, frmRunFirstTime).cmdOK.PerformClick))
            ElseIf TypeOf form Is frmMain Then
                form.BeginInvoke(New Action(AddressOf CType(form, frmMain).cmdAbout.PerformClick))
            ElseIf TypeOf form Is frmAbout Then
                Dim about = CType(form, frmAbout)
                note &= ": " & String.Join("|", about.Text, about.LabelProductName.Text, about.LabelVersion.Text, about.LabelCopyright.Text, about.LabelCompanyName.Text, about.TextBoxDescription.Text)
                about.Close()
                Application.OpenForms.Cast(Of Form).First(Function(f) TypeOf f Is frmMain).Close()
            End If
            seen.Add(note)
        Next
        AppDomain.CurrentDomain.SetData("seen", seen.ToArray())
    End Sub
End Class
