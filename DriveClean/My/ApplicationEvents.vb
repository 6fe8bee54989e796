Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' A user who is not an administrator gets UserOSCheck's message, and the start is cancelled.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            e.Cancel = UserOSCheck()
        End Sub
    End Class
End Namespace
