<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCleanUsbdrive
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCleanUsbdrive))
        Me.DriveComboBox1 = New ZinoLib.Windows.Controls.DriveComboBox()
        Me.cmdShreddDrive = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DriveComboBox1
        '
        Me.DriveComboBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DriveComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DriveComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DriveComboBox1.FormattingEnabled = True
        Me.DriveComboBox1.Location = New System.Drawing.Point(0, 0)
        Me.DriveComboBox1.Name = "DriveComboBox1"
        Me.DriveComboBox1.Size = New System.Drawing.Size(212, 21)
        Me.DriveComboBox1.TabIndex = 0
        '
        'cmdShreddDrive
        '
        Me.cmdShreddDrive.Location = New System.Drawing.Point(69, 27)
        Me.cmdShreddDrive.Name = "cmdShreddDrive"
        Me.cmdShreddDrive.Size = New System.Drawing.Size(77, 41)
        Me.cmdShreddDrive.TabIndex = 1
        Me.cmdShreddDrive.Text = "Shredd"
        Me.cmdShreddDrive.UseVisualStyleBackColor = True
        '
        'frmCleanUsbdrive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 75)
        Me.Controls.Add(Me.cmdShreddDrive)
        Me.Controls.Add(Me.DriveComboBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCleanUsbdrive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Clean Whole Drive"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DriveComboBox1 As ZinoLib.Windows.Controls.DriveComboBox
    Friend WithEvents cmdShreddDrive As System.Windows.Forms.Button
End Class
