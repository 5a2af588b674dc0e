<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdjustOffsets
	Inherits System.Windows.Forms.Form

	'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents btOK As System.Windows.Forms.Button
	Friend WithEvents btCancel As System.Windows.Forms.Button
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents gbYOffset As System.Windows.Forms.GroupBox
	Friend WithEvents btYMinus As System.Windows.Forms.Button
	Friend WithEvents btYPlus As System.Windows.Forms.Button
	Friend WithEvents tbYmm As System.Windows.Forms.TextBox
	Friend WithEvents gbXOffset As System.Windows.Forms.GroupBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents btXMinus As System.Windows.Forms.Button
	Friend WithEvents tbXmm As System.Windows.Forms.TextBox
	Friend WithEvents btXPlus As System.Windows.Forms.Button
	Friend WithEvents tbY As System.Windows.Forms.TextBox
	Friend WithEvents tbX As System.Windows.Forms.TextBox
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents Label11 As System.Windows.Forms.Label

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.btOK = New System.Windows.Forms.Button
		Me.btCancel = New System.Windows.Forms.Button
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.gbYOffset = New System.Windows.Forms.GroupBox
		Me.tbY = New System.Windows.Forms.TextBox
		Me.tbYmm = New System.Windows.Forms.TextBox
		Me.btYPlus = New System.Windows.Forms.Button
		Me.btYMinus = New System.Windows.Forms.Button
		Me.gbXOffset = New System.Windows.Forms.GroupBox
		Me.tbX = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.btXMinus = New System.Windows.Forms.Button
		Me.tbXmm = New System.Windows.Forms.TextBox
		Me.btXPlus = New System.Windows.Forms.Button
		Me.Label11 = New System.Windows.Forms.Label
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.gbYOffset.SuspendLayout()
		Me.gbXOffset.SuspendLayout()
		Me.SuspendLayout()
		'
		'btOK
		'
		Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.btOK.Location = New System.Drawing.Point(40, 136)
		Me.btOK.Name = "btOK"
		Me.btOK.Size = New System.Drawing.Size(96, 23)
		Me.btOK.TabIndex = 9
		Me.btOK.Text = "OK"
		'
		'btCancel
		'
		Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btCancel.Location = New System.Drawing.Point(216, 136)
		Me.btCancel.Name = "btCancel"
		Me.btCancel.Size = New System.Drawing.Size(96, 24)
		Me.btCancel.TabIndex = 10
		Me.btCancel.Text = "Abbrechen"
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(208, 16)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(24, 20)
		Me.Label9.TabIndex = 13
		Me.Label9.Text = "mm"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(72, 16)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(32, 20)
		Me.Label10.TabIndex = 15
		Me.Label10.Text = "steps"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'gbYOffset
		'
		Me.gbYOffset.Controls.Add(Me.tbY)
		Me.gbYOffset.Controls.Add(Me.tbYmm)
		Me.gbYOffset.Controls.Add(Me.btYPlus)
		Me.gbYOffset.Controls.Add(Me.btYMinus)
		Me.gbYOffset.Controls.Add(Me.Label10)
		Me.gbYOffset.Controls.Add(Me.Label9)
		Me.gbYOffset.Location = New System.Drawing.Point(24, 72)
		Me.gbYOffset.Name = "gbYOffset"
		Me.gbYOffset.Size = New System.Drawing.Size(304, 48)
		Me.gbYOffset.TabIndex = 22
		Me.gbYOffset.TabStop = False
		Me.gbYOffset.Text = "YOffset"
		'
		'tbY
		'
		Me.tbY.Location = New System.Drawing.Point(110, 16)
		Me.tbY.MaxLength = 5
		Me.tbY.Name = "tbY"
		Me.tbY.ReadOnly = True
		Me.tbY.Size = New System.Drawing.Size(36, 20)
		Me.tbY.TabIndex = 25
		'
		'tbYmm
		'
		Me.tbYmm.Location = New System.Drawing.Point(168, 16)
		Me.tbYmm.MaxLength = 5
		Me.tbYmm.Name = "tbYmm"
		Me.tbYmm.ReadOnly = True
		Me.tbYmm.Size = New System.Drawing.Size(36, 20)
		Me.tbYmm.TabIndex = 24
		'
		'btYPlus
		'
		Me.btYPlus.Location = New System.Drawing.Point(248, 16)
		Me.btYPlus.Name = "btYPlus"
		Me.btYPlus.Size = New System.Drawing.Size(40, 21)
		Me.btYPlus.TabIndex = 20
		Me.btYPlus.Text = "Y+++"
		'
		'btYMinus
		'
		Me.btYMinus.Location = New System.Drawing.Point(16, 16)
		Me.btYMinus.Name = "btYMinus"
		Me.btYMinus.Size = New System.Drawing.Size(40, 21)
		Me.btYMinus.TabIndex = 19
		Me.btYMinus.Text = "Y---"
		'
		'gbXOffset
		'
		Me.gbXOffset.Controls.Add(Me.tbX)
		Me.gbXOffset.Controls.Add(Me.Label12)
		Me.gbXOffset.Controls.Add(Me.btXMinus)
		Me.gbXOffset.Controls.Add(Me.tbXmm)
		Me.gbXOffset.Controls.Add(Me.btXPlus)
		Me.gbXOffset.Controls.Add(Me.Label11)
		Me.gbXOffset.Location = New System.Drawing.Point(24, 16)
		Me.gbXOffset.Name = "gbXOffset"
		Me.gbXOffset.Size = New System.Drawing.Size(304, 48)
		Me.gbXOffset.TabIndex = 21
		Me.gbXOffset.TabStop = False
		Me.gbXOffset.Text = "XOffset"
		'
		'tbX
		'
		Me.tbX.Location = New System.Drawing.Point(110, 16)
		Me.tbX.MaxLength = 5
		Me.tbX.Name = "tbX"
		Me.tbX.ReadOnly = True
		Me.tbX.Size = New System.Drawing.Size(36, 20)
		Me.tbX.TabIndex = 23
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(72, 16)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(32, 21)
		Me.Label12.TabIndex = 21
		Me.Label12.Text = "steps"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btXMinus
		'
		Me.btXMinus.Location = New System.Drawing.Point(16, 16)
		Me.btXMinus.Name = "btXMinus"
		Me.btXMinus.Size = New System.Drawing.Size(40, 21)
		Me.btXMinus.TabIndex = 18
		Me.btXMinus.Text = "X---"
		'
		'tbXmm
		'
		Me.tbXmm.Location = New System.Drawing.Point(168, 16)
		Me.tbXmm.MaxLength = 5
		Me.tbXmm.Name = "tbXmm"
		Me.tbXmm.ReadOnly = True
		Me.tbXmm.Size = New System.Drawing.Size(36, 20)
		Me.tbXmm.TabIndex = 19
		'
		'btXPlus
		'
		Me.btXPlus.Location = New System.Drawing.Point(248, 16)
		Me.btXPlus.Name = "btXPlus"
		Me.btXPlus.Size = New System.Drawing.Size(40, 21)
		Me.btXPlus.TabIndex = 17
		Me.btXPlus.Text = "X+++"
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(208, 16)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(24, 21)
		Me.Label11.TabIndex = 20
		Me.Label11.Text = "mm"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'AdjustOffsets
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(352, 173)
		Me.Controls.Add(Me.gbYOffset)
		Me.Controls.Add(Me.gbXOffset)
		Me.Controls.Add(Me.btCancel)
		Me.Controls.Add(Me.btOK)
		Me.Name = "AdjustOffsets"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.gbYOffset.ResumeLayout(False)
		Me.gbYOffset.PerformLayout()
		Me.gbXOffset.ResumeLayout(False)
		Me.gbXOffset.PerformLayout()
		Me.ResumeLayout(False)

	End Sub

End Class
