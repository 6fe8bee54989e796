''' <summary>
''' Checks a five-part product key typed into five text boxes and keeps the outcome in application
''' settings. On load, the dialog refills the boxes from the saved parts and shows the saved status.
''' On submit, each part must be exactly five characters and then pass validate with its own pair of
''' numbers. Only then are the parts saved and the status marked valid. A separate button records
''' demo status instead.
''' </summary>
Public Class frmProductKey

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmProductKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings.ProductKey1
        TextBox2.Text = My.Settings.ProductKey2
        TextBox3.Text = My.Settings.ProductKey3
        TextBox4.Text = My.Settings.ProductKey4
        TextBox5.Text = My.Settings.ProductKey5

        ' The status setting holds text, either "True" or "Demo". Any other value leaves Label2
        ' with its designer text.
        Dim st As String = My.Settings.ProductkeyValide
        If st = "True" Then
            Label2.Text = "Product Key is Valid"
        ElseIf st = "Demo" Then
            Label2.Text = "Product Key is Demo"
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each length check stops at the first part that is not exactly five characters. That
        ' matters because validate always reads five characters.
        If TextBox1.Text.Length = 5 Then
        Else
            MsgBox("The key you have enter is invaladed")
            Exit Sub
        End If

        If TextBox2.Text.Length = 5 Then
        Else
            MsgBox("The key you have enter is invaladed")
            Exit Sub
        End If

        If TextBox3.Text.Length = 5 Then
        Else
            MsgBox("The key you have enter is invaladed")
            Exit Sub
        End If
        If TextBox4.Text.Length = 5 Then
        Else
            MsgBox("The key you have enter is invaladed")
            Exit Sub
        End If
        If TextBox5.Text.Length = 5 Then
        Else
            MsgBox("The key you have enter is invaladed")
            Exit Sub
        End If

        ' And, not AndAlso, so all five validate calls run even after one fails. Any failure
        ' rejects the whole key, and nothing is saved.
        If validate(3, 7, TextBox1.Text) = True And validate(5, 7, TextBox2.Text) = True And _
            validate(3, 5, TextBox3.Text) = True And validate(5, 5, TextBox4.Text) = True And _
            validate(3, 6, TextBox5.Text) = True Then

            My.Settings.ProductKey1 = TextBox1.Text
            My.Settings.ProductKey2 = TextBox2.Text
            My.Settings.ProductKey3 = TextBox3.Text
            My.Settings.ProductKey4 = TextBox4.Text
            My.Settings.ProductKey5 = TextBox5.Text
            ' CBool(True) is stored as the text "True", which is the value the Load handler tests
            ' for.
            My.Settings.ProductkeyValide = CBool(True)
            Me.Close()
        Else
            MsgBox("The key you have enter is invaladed")
        End If
    End Sub


    ''' <summary>
    ''' Sums the five characters of usercode as numbers. The code passes when that sum divided by
    ''' divby equals keycode, so the sum must be exactly keycode times divby. For example, "12345"
    ''' sums to 15, and 15 / 5 = 3, so it passes validate(3, 5, ...).
    ''' </summary>
    Function validate(ByVal keycode, ByVal divby, ByVal usercode) As Boolean

        Dim dt As Object = 0
        Dim x As Object = 0
        Do Until x = 5
            x = x + 1
            ' Mid takes one character at position x (1 to 5). Adding it to the numeric Object
            ' total converts it to a number, so the digits are added rather than joined.
            dt = dt + Mid(usercode, x, 1)
        Loop

        If dt / divby = keycode Then
            Return CBool(True)
        Else
            Return CBool(False)
        End If
    End Function

    Private Sub cmdDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDemo.Click
        ' Demo mode writes the text "Demo" to the same setting and leaves the saved key parts
        ' unchanged.
        My.Settings.ProductkeyValide = "Demo"
        Me.Close()
    End Sub

End Class
