<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.cmdProfile = New System.Windows.Forms.Button()
        Me.cmdCleanProfile = New System.Windows.Forms.Button()
        Me.cmdCleanDrive = New System.Windows.Forms.Button()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdProductKey = New System.Windows.Forms.Button()
        Me.cmdAbout = New System.Windows.Forms.Button()
        Me.lbStatus = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdProfile
        '
        Me.cmdProfile.Location = New System.Drawing.Point(12, 12)
        Me.cmdProfile.Name = "cmdProfile"
        Me.cmdProfile.Size = New System.Drawing.Size(120, 29)
        Me.cmdProfile.TabIndex = 0
        Me.cmdProfile.Text = "Profile"
        Me.cmdProfile.UseVisualStyleBackColor = True
        '
        'cmdCleanProfile
        '
        Me.cmdCleanProfile.Location = New System.Drawing.Point(142, 12)
        Me.cmdCleanProfile.Name = "cmdCleanProfile"
        Me.cmdCleanProfile.Size = New System.Drawing.Size(120, 29)
        Me.cmdCleanProfile.TabIndex = 1
        Me.cmdCleanProfile.Text = "Clean Profile"
        Me.cmdCleanProfile.UseVisualStyleBackColor = True
        '
        'cmdCleanDrive
        '
        Me.cmdCleanDrive.Location = New System.Drawing.Point(12, 47)
        Me.cmdCleanDrive.Name = "cmdCleanDrive"
        Me.cmdCleanDrive.Size = New System.Drawing.Size(120, 29)
        Me.cmdCleanDrive.TabIndex = 2
        Me.cmdCleanDrive.Text = "Clean Whole Drive"
        Me.cmdCleanDrive.UseVisualStyleBackColor = True
        '
        'cmdOptions
        '
        Me.cmdOptions.Location = New System.Drawing.Point(142, 47)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(120, 29)
        Me.cmdOptions.TabIndex = 3
        Me.cmdOptions.Text = "Options"
        Me.cmdOptions.UseVisualStyleBackColor = True
        '
        'cmdProductKey
        '
        Me.cmdProductKey.Location = New System.Drawing.Point(12, 82)
        Me.cmdProductKey.Name = "cmdProductKey"
        Me.cmdProductKey.Size = New System.Drawing.Size(120, 29)
        Me.cmdProductKey.TabIndex = 4
        Me.cmdProductKey.Text = "Product Key"
        Me.cmdProductKey.UseVisualStyleBackColor = True
        '
        'cmdAbout
        '
        Me.cmdAbout.Location = New System.Drawing.Point(142, 82)
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Size = New System.Drawing.Size(120, 29)
        Me.cmdAbout.TabIndex = 5
        Me.cmdAbout.Text = "About"
        Me.cmdAbout.UseVisualStyleBackColor = True
        '
        'lbStatus
        '
        Me.lbStatus.AutoSize = True
        Me.lbStatus.Location = New System.Drawing.Point(12, 122)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(0, 13)
        Me.lbStatus.TabIndex = 6
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(274, 144)
        Me.Controls.Add(Me.lbStatus)
        Me.Controls.Add(Me.cmdProfile)
        Me.Controls.Add(Me.cmdCleanProfile)
        Me.Controls.Add(Me.cmdCleanDrive)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.cmdProductKey)
        Me.Controls.Add(Me.cmdAbout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drive Clean - Profiler"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdProfile As System.Windows.Forms.Button
    Friend WithEvents cmdCleanProfile As System.Windows.Forms.Button
    Friend WithEvents cmdCleanDrive As System.Windows.Forms.Button
    Friend WithEvents cmdOptions As System.Windows.Forms.Button
    Friend WithEvents cmdProductKey As System.Windows.Forms.Button
    Friend WithEvents cmdAbout As System.Windows.Forms.Button
    Friend WithEvents lbStatus As System.Windows.Forms.Label
End Class
