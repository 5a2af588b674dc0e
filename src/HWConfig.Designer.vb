<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HWConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cbNewArm As System.Windows.Forms.CheckBox
    Friend WithEvents cbLaser As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoConfig As System.Windows.Forms.CheckBox
    Friend WithEvents gbHWConfig As System.Windows.Forms.GroupBox
    Friend WithEvents btReset As System.Windows.Forms.Button
    Friend WithEvents btSave As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents cbxAutomat As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btReset = New System.Windows.Forms.Button
        Me.cbNewArm = New System.Windows.Forms.CheckBox
        Me.cbLaser = New System.Windows.Forms.CheckBox
        Me.cbAutoConfig = New System.Windows.Forms.CheckBox
        Me.btSave = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.gbHWConfig = New System.Windows.Forms.GroupBox
        Me.cbxAutomat = New System.Windows.Forms.ComboBox
        Me.gbHWConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'btReset
        '
        Me.btReset.Location = New System.Drawing.Point(184, 160)
        Me.btReset.Name = "btReset"
        Me.btReset.Size = New System.Drawing.Size(80, 24)
        Me.btReset.TabIndex = 0
        Me.btReset.Text = "Reset"
        '
        'cbNewArm
        '
        Me.cbNewArm.Location = New System.Drawing.Point(8, 16)
        Me.cbNewArm.Name = "cbNewArm"
        Me.cbNewArm.Size = New System.Drawing.Size(104, 20)
        Me.cbNewArm.TabIndex = 1
        Me.cbNewArm.Text = "Neuer Arm"
        '
        'cbLaser
        '
        Me.cbLaser.Location = New System.Drawing.Point(8, 40)
        Me.cbLaser.Name = "cbLaser"
        Me.cbLaser.Size = New System.Drawing.Size(120, 20)
        Me.cbLaser.TabIndex = 2
        Me.cbLaser.Text = "Laser"
        '
        'cbAutoConfig
        '
        Me.cbAutoConfig.Location = New System.Drawing.Point(8, 64)
        Me.cbAutoConfig.Name = "cbAutoConfig"
        Me.cbAutoConfig.Size = New System.Drawing.Size(136, 20)
        Me.cbAutoConfig.TabIndex = 3
        Me.cbAutoConfig.Text = "AutoKonfiguration"
        '
        'btSave
        '
        Me.btSave.Location = New System.Drawing.Point(8, 160)
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(80, 24)
        Me.btSave.TabIndex = 4
        Me.btSave.Text = "Speichern"
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(96, 160)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(80, 24)
        Me.btCancel.TabIndex = 5
        Me.btCancel.Text = "Abbrechen"
        '
        'gbHWConfig
        '
        Me.gbHWConfig.Controls.Add(Me.cbLaser)
        Me.gbHWConfig.Controls.Add(Me.cbAutoConfig)
        Me.gbHWConfig.Controls.Add(Me.cbNewArm)
        Me.gbHWConfig.Location = New System.Drawing.Point(8, 48)
        Me.gbHWConfig.Name = "gbHWConfig"
        Me.gbHWConfig.Size = New System.Drawing.Size(256, 96)
        Me.gbHWConfig.TabIndex = 6
        Me.gbHWConfig.TabStop = False
        Me.gbHWConfig.Text = "HWConfig"
        '
        'cbxAutomat
        '
        Me.cbxAutomat.Location = New System.Drawing.Point(56, 16)
        Me.cbxAutomat.Name = "cbxAutomat"
        Me.cbxAutomat.Size = New System.Drawing.Size(160, 21)
        Me.cbxAutomat.TabIndex = 7
        '
        'HWConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(272, 197)
        Me.Controls.Add(Me.cbxAutomat)
        Me.Controls.Add(Me.gbHWConfig)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btSave)
        Me.Controls.Add(Me.btReset)
        Me.Name = "HWConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "HWConfig"
        Me.gbHWConfig.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
