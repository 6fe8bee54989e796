Public Class frmCleanUsbdrive

    ''' <summary>
    ''' CleanDrive
    ''' </summary>
    Public Sub CleanDrive(ByVal strPathStart As String)
        Dim strFile As String
        Dim strFolders As String
        ' An error on one file is ignored so the remaining files are still processed.
        For Each strFile In My.Computer.FileSystem.GetFiles(strPathStart)
            Try
                Try
                    shedder(strFile)
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Catch ex As Exception
            End Try
        Next
        For Each strFolders In My.Computer.FileSystem.GetDirectories(strPathStart)
            Try
                ' Clear the subfolder's contents first, so the delete below can find it empty.
                CleanDrive(strFolders)
                Application.DoEvents()

                Try
                    ' ThrowIfDirectoryNonEmpty keeps any folder that still holds a file that was
                    ' not removed; the error is ignored so the walk goes on.
                    My.Computer.FileSystem.DeleteDirectory(strFolders, FileIO.DeleteDirectoryOption.ThrowIfDirectoryNonEmpty)
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Catch ex As Exception
            End Try


        Next
    End Sub

    Private Sub shedder(ByVal FilePath As String)
        Dim sh As NineRays.CryptoSharp.IShredder = New NineRays.CryptoSharp.WinShredder()
        sh.NumberOfPasses() = My.Settings.NumberOfPasses
        Try
            ' In debug mode no file is shredded, so the folder deletes later fail and the tree
            ' stays.
            If My.Settings.DebugMode = True Then
                Exit Sub
            End If
            sh.Shred(FilePath)
            Application.DoEvents()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdShreddDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShreddDrive.Click
        CleanDrive(DriveComboBox1.SelectedDrive)
        ' This shows even when some files or folders failed, because those errors are ignored.
        MsgBox("All Done")
    End Sub

    Private Sub frmCleanUsbdrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strCheckProductKeyValidStatus As String = My.Settings.ProductkeyValide
        ' Only "Demo" disables shredding; any other value leaves the button enabled.
        Select Case strCheckProductKeyValidStatus
            Case "True"
                Exit Sub
            Case "Demo"
                DemoMode()
        End Select
    End Sub

    Private Sub DemoMode()
        cmdShreddDrive.Enabled = False
    End Sub


End Class
