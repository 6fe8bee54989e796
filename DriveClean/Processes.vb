Module Processes

    ''' <summary>
    ''' Kills every running process whose name is not listed in the empty Case branches. Listed
    ''' names match a branch that does nothing, so they keep running.
    ''' </summary>
    Public Sub KillProcesses()
        Dim processlist() As Process = Process.GetProcesses()
        For Each p As Process In processlist
            Dim pn As String = p.ProcessName
            Select Case pn
                Case "Drive Clean - Profiler.exe", "notepad.exe", "testkill.exe"
                Case "testkill.vhost.exe", "services.exe", "winlogon.exe"
                Case "System", "svchost.exe", "System Idle Process"
                Case "alg.exe", "lass.exe", "svhost.exe"
                Case "csrss.exe", "smss.exe"
                Case "Drive Clean - Profiler", "notepad", "testkill"
                Case "testkill.vshost", "services", "winlogon"
                Case "System", "svchost", "System Idle Process"
                Case "alg", "svhost", "csrss"
                Case "smss", "lsass", "wininit"
                Case Else
                    ' Failures such as access denied or an already exited process are ignored so
                    ' the loop goes on.
                    Try
                        p.Kill()
                    Catch ex As Exception
                    End Try

            End Select
        Next
    End Sub
 
End Module
