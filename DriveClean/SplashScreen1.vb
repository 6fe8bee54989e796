Imports System.Reflection
Imports System.IO

Partial Public NotInheritable Class SplashScreen1


    ''' <summary>
    ''' The designer text of Version, "Version {0}.{1:00}", is the format: major 2, minor 5 shows
    ''' "Version 2.05". The result replaces the format text, so it works only once per load.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up the dialog text at runtime according to the application's assembly information


        'Application title
        If My.Application.Info.Title <> "" Then
            ' The description goes on a second line under the title. When the title is empty, the
            ' assembly name is shown instead.
            ApplicationTitle.Text = My.Application.Info.Title & vbCrLf & My.Application.Info.Description
        Else
            'If the application title is missing, use the application name, without the extension
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        'Format the version information using the text set into the Version control at design time as the
        '  formatting string.  This allows for effective localization if desired.

        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)


        Copyright.Text = My.Application.Info.Copyright

    End Sub
End Class
