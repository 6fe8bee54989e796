''' <summary>
''' Counts the files in a folder, and optionally in all its nested subfolders, while calling
''' DoEvents so a Windows Forms UI keeps responding during long scans.
''' </summary>
Module Status
    Public Function CalcFiles(ByVal strRootFolder As String, ByVal SubDirectors As Boolean) As Long
        Dim file As String
        Dim unit As String
        Dim count As Long
        count = 0
        ' If the folder's files can't be listed, the error is swallowed and the folder adds
        ' nothing to the count.
        Try
            For Each file In My.Computer.FileSystem.GetFiles(strRootFolder)
                count += 1
                System.Windows.Forms.Application.DoEvents()
            Next file
        Catch ex As Exception

        End Try
        If SubDirectors = True Then
            ' If the subfolders can't be listed, the files already counted at this level are still
            ' returned.
            Try
                For Each unit In My.Computer.FileSystem.GetDirectories _
                        (strRootFolder)
                    ' The recursive call passes True, so every deeper level is counted as well.
                    count += CalcFiles(unit, True)
                    System.Windows.Forms.Application.DoEvents()
                Next unit
            Catch ex As Exception

            End Try
        End If
        Return count
    End Function
End Module
