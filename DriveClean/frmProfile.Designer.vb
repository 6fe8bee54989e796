<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProfile
    Inherits System.Windows.Forms.Form

    'Form continues to override Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProfile))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.numberOfPasses = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.RefreshList = New System.Windows.Forms.Button
        Me.SelectedDriveListBox = New System.Windows.Forms.ListBox
        Me.DriveListBox = New System.Windows.Forms.ListBox
        Me.AddDriveToList = New System.Windows.Forms.Button
        Me.RemoveDrivefromList = New System.Windows.Forms.Button
        Me.Passes = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.MoveDown = New System.Windows.Forms.Button
        Me.MoveUp = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbDebugMode = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numberOfPasses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Passes.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(272, 412)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'numberOfPasses
        '
        Me.numberOfPasses.Location = New System.Drawing.Point(104, 9)
        Me.numberOfPasses.Name = "numberOfPasses"
        Me.numberOfPasses.Size = New System.Drawing.Size(99, 20)
        Me.numberOfPasses.TabIndex = 3
        Me.numberOfPasses.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Number of passes"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(385, 52)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'RefreshList
        '
        Me.RefreshList.Location = New System.Drawing.Point(6, 237)
        Me.RefreshList.Name = "RefreshList"
        Me.RefreshList.Size = New System.Drawing.Size(120, 23)
        Me.RefreshList.TabIndex = 7
        Me.RefreshList.Text = "Refresh List"
        Me.RefreshList.UseVisualStyleBackColor = True
        '
        'SelectedDriveListBox
        '
        Me.SelectedDriveListBox.FormattingEnabled = True
        Me.SelectedDriveListBox.Location = New System.Drawing.Point(223, 19)
        Me.SelectedDriveListBox.Name = "SelectedDriveListBox"
        Me.SelectedDriveListBox.Size = New System.Drawing.Size(120, 212)
        Me.SelectedDriveListBox.TabIndex = 8
        '
        'DriveListBox
        '
        Me.DriveListBox.FormattingEnabled = True
        Me.DriveListBox.Location = New System.Drawing.Point(6, 19)
        Me.DriveListBox.Name = "DriveListBox"
        Me.DriveListBox.Size = New System.Drawing.Size(129, 212)
        Me.DriveListBox.Sorted = True
        Me.DriveListBox.TabIndex = 9
        '
        'AddDriveToList
        '
        Me.AddDriveToList.Location = New System.Drawing.Point(141, 87)
        Me.AddDriveToList.Name = "AddDriveToList"
        Me.AddDriveToList.Size = New System.Drawing.Size(75, 23)
        Me.AddDriveToList.TabIndex = 10
        Me.AddDriveToList.Text = "Add"
        Me.AddDriveToList.UseVisualStyleBackColor = True
        '
        'RemoveDrivefromList
        '
        Me.RemoveDrivefromList.Location = New System.Drawing.Point(141, 128)
        Me.RemoveDrivefromList.Name = "RemoveDrivefromList"
        Me.RemoveDrivefromList.Size = New System.Drawing.Size(75, 23)
        Me.RemoveDrivefromList.TabIndex = 11
        Me.RemoveDrivefromList.Text = "Remove"
        Me.RemoveDrivefromList.UseVisualStyleBackColor = True
        '
        'Passes
        '
        Me.Passes.Controls.Add(Me.Label1)
        Me.Passes.Controls.Add(Me.numberOfPasses)
        Me.Passes.Controls.Add(Me.Label2)
        Me.Passes.Location = New System.Drawing.Point(5, 5)
        Me.Passes.Name = "Passes"
        Me.Passes.Size = New System.Drawing.Size(413, 90)
        Me.Passes.TabIndex = 12
        Me.Passes.TabStop = False
        Me.Passes.Text = "Passes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MoveDown)
        Me.GroupBox1.Controls.Add(Me.MoveUp)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DriveListBox)
        Me.GroupBox1.Controls.Add(Me.RefreshList)
        Me.GroupBox1.Controls.Add(Me.RemoveDrivefromList)
        Me.GroupBox1.Controls.Add(Me.SelectedDriveListBox)
        Me.GroupBox1.Controls.Add(Me.AddDriveToList)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 94)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 304)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Add drive to list"
        '
        'MoveDown
        '
        Me.MoveDown.Location = New System.Drawing.Point(349, 128)
        Me.MoveDown.Name = "MoveDown"
        Me.MoveDown.Size = New System.Drawing.Size(51, 23)
        Me.MoveDown.TabIndex = 14
        Me.MoveDown.Text = "Down"
        Me.MoveDown.UseVisualStyleBackColor = True
        '
        'MoveUp
        '
        Me.MoveUp.Location = New System.Drawing.Point(349, 87)
        Me.MoveUp.Name = "MoveUp"
        Me.MoveUp.Size = New System.Drawing.Size(51, 23)
        Me.MoveUp.TabIndex = 13
        Me.MoveUp.Text = "UP"
        Me.MoveUp.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 263)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(299, 26)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Note: When you are adding Drive to the worklist, the shredder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " will shredd in the order you have arre" & _
            "nged"
        '
        'cbDebugMode
        '
        Me.cbDebugMode.AutoSize = True
        Me.cbDebugMode.Location = New System.Drawing.Point(12, 404)
        Me.cbDebugMode.Name = "cbDebugMode"
        Me.cbDebugMode.Size = New System.Drawing.Size(88, 17)
        Me.cbDebugMode.TabIndex = 14
        Me.cbDebugMode.Text = "Debug Mode"
        Me.cbDebugMode.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 424)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(243, 26)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Note: Debug Mode will disable the ably to Shredd " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Files on your computer. "
        '
        'frmProfile
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(430, 453)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbDebugMode)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Passes)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProfile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dialog1"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.numberOfPasses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Passes.ResumeLayout(False)
        Me.Passes.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents numberOfPasses As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RefreshList As System.Windows.Forms.Button
    Friend WithEvents SelectedDriveListBox As System.Windows.Forms.ListBox
    Friend WithEvents DriveListBox As System.Windows.Forms.ListBox
    Friend WithEvents AddDriveToList As System.Windows.Forms.Button
    Friend WithEvents RemoveDrivefromList As System.Windows.Forms.Button
    Friend WithEvents Passes As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MoveDown As System.Windows.Forms.Button
    Friend WithEvents MoveUp As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbDebugMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
