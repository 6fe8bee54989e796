<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.OK_Button = New System.Windows.Forms.Button()
    Me.Cancel_Button = New System.Windows.Forms.Button()
    Me.numberOfPasses = New System.Windows.Forms.NumericUpDown()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Passes = New System.Windows.Forms.GroupBox()
    Me.cbDebugMode = New System.Windows.Forms.CheckBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.cbTurnOnShutDown = New System.Windows.Forms.CheckBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.WaitTime = New System.Windows.Forms.NumericUpDown()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.cbShutDownAction = New System.Windows.Forms.ComboBox()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.lbStartup = New System.Windows.Forms.Label()
    Me.cmdUninstallStartup = New System.Windows.Forms.Button()
    Me.cmdInstallStartup = New System.Windows.Forms.Button()
    Me.TableLayoutPanel1.SuspendLayout()
    CType(Me.numberOfPasses, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Passes.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    CType(Me.WaitTime, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox2.SuspendLayout()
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
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(272, 341)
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
    'cbDebugMode
    '
    Me.cbDebugMode.AutoSize = True
    Me.cbDebugMode.Location = New System.Drawing.Point(14, 320)
    Me.cbDebugMode.Name = "cbDebugMode"
    Me.cbDebugMode.Size = New System.Drawing.Size(88, 17)
    Me.cbDebugMode.TabIndex = 14
    Me.cbDebugMode.Text = "Debug Mode"
    Me.cbDebugMode.UseVisualStyleBackColor = True
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(14, 340)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(243, 26)
    Me.Label4.TabIndex = 15
    Me.Label4.Text = "Note: Debug Mode will disable the ably to Shredd " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Files on your compu" & _
        "ter. "
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.cbTurnOnShutDown)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.Label5)
    Me.GroupBox1.Controls.Add(Me.WaitTime)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.cbShutDownAction)
    Me.GroupBox1.Location = New System.Drawing.Point(8, 101)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(410, 124)
    Me.GroupBox1.TabIndex = 16
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "ShutDown Computer"
    '
    'cbTurnOnShutDown
    '
    Me.cbTurnOnShutDown.AutoSize = True
    Me.cbTurnOnShutDown.Location = New System.Drawing.Point(10, 20)
    Me.cbTurnOnShutDown.Name = "cbTurnOnShutDown"
    Me.cbTurnOnShutDown.Size = New System.Drawing.Size(116, 17)
    Me.cbTurnOnShutDown.TabIndex = 5
    Me.cbTurnOnShutDown.Text = "Turn on ShutDown"
    Me.cbTurnOnShutDown.UseVisualStyleBackColor = True
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(4, 73)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(38, 13)
    Me.Label6.TabIndex = 4
    Me.Label6.Text = "Wait : "
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(4, 50)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(46, 13)
    Me.Label5.TabIndex = 3
    Me.Label5.Text = "Action : "
    '
    'WaitTime
    '
    Me.WaitTime.Location = New System.Drawing.Point(57, 73)
    Me.WaitTime.Name = "WaitTime"
    Me.WaitTime.Size = New System.Drawing.Size(120, 20)
    Me.WaitTime.TabIndex = 2
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(8, 96)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(250, 13)
    Me.Label3.TabIndex = 1
    Me.Label3.Text = "Note: This is used  after the a Profile clean is done. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    '
    'cbShutDownAction
    '
    Me.cbShutDownAction.FormattingEnabled = True
    Me.cbShutDownAction.Items.AddRange(New Object() {"ShutDown", "Reboot", "Logoff", "ShutDown - Force", "Reboot - Force", "Logoff - Force"})
    Me.cbShutDownAction.Location = New System.Drawing.Point(56, 46)
    Me.cbShutDownAction.Name = "cbShutDownAction"
    Me.cbShutDownAction.Size = New System.Drawing.Size(121, 21)
    Me.cbShutDownAction.TabIndex = 0
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.lbStartup)
    Me.GroupBox2.Controls.Add(Me.cmdUninstallStartup)
    Me.GroupBox2.Controls.Add(Me.cmdInstallStartup)
    Me.GroupBox2.Location = New System.Drawing.Point(8, 232)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(407, 82)
    Me.GroupBox2.TabIndex = 17
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Auto Startup"
    '
    'lbStartup
    '
    Me.lbStartup.AutoSize = True
    Me.lbStartup.Location = New System.Drawing.Point(11, 16)
    Me.lbStartup.Name = "lbStartup"
    Me.lbStartup.Size = New System.Drawing.Size(198, 13)
    Me.lbStartup.TabIndex = 2
    Me.lbStartup.Text = "Drive Clean - Profiler is set to not start up"
    '
    'cmdUninstallStartup
    '
    Me.cmdUninstallStartup.Location = New System.Drawing.Point(90, 44)
    Me.cmdUninstallStartup.Name = "cmdUninstallStartup"
    Me.cmdUninstallStartup.Size = New System.Drawing.Size(75, 23)
    Me.cmdUninstallStartup.TabIndex = 1
    Me.cmdUninstallStartup.Text = "Disable"
    Me.cmdUninstallStartup.UseVisualStyleBackColor = True
    '
    'cmdInstallStartup
    '
    Me.cmdInstallStartup.Location = New System.Drawing.Point(9, 44)
    Me.cmdInstallStartup.Name = "cmdInstallStartup"
    Me.cmdInstallStartup.Size = New System.Drawing.Size(75, 23)
    Me.cmdInstallStartup.TabIndex = 0
    Me.cmdInstallStartup.Text = "Enable"
    Me.cmdInstallStartup.UseVisualStyleBackColor = True
    '
    'frmOptions
    '
    Me.AcceptButton = Me.OK_Button
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.Cancel_Button
    Me.ClientSize = New System.Drawing.Size(430, 382)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.cbDebugMode)
    Me.Controls.Add(Me.Passes)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmOptions"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Options"
    Me.TableLayoutPanel1.ResumeLayout(False)
    CType(Me.numberOfPasses, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Passes.ResumeLayout(False)
    Me.Passes.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.WaitTime, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents numberOfPasses As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Passes As System.Windows.Forms.GroupBox
    Friend WithEvents cbDebugMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbShutDownAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents WaitTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbTurnOnShutDown As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUninstallStartup As System.Windows.Forms.Button
    Friend WithEvents cmdInstallStartup As System.Windows.Forms.Button
    Friend WithEvents lbStartup As System.Windows.Forms.Label
End Class
