''' <summary>
''' Shows a first-run notice whose checkbox starts from ShowNextTime. When the form closes by any
''' route, the checkbox state is written back, and clearing it also sets RunFirst to False.
''' </summary>
Public Class frmRunFirstTime

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub frmRunFirstTime_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyClass.FormClosed
        My.Settings.ShowNextTime = cbShowNextTime.Checked
        If cbShowNextTime.Checked = False Then
            My.Settings.RunFirst = False
        End If
    End Sub

    Private Sub frmRunFirstTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cbShowNextTime.Checked = My.Settings.ShowNextTime
    End Sub
End Class
