<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HardwareTest
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbxHWT As System.Windows.Forms.ComboBox
    Friend WithEvents btStart As System.Windows.Forms.Button
    Friend WithEvents btResult As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btResultAutonom As System.Windows.Forms.Button
    Friend WithEvents btStop As System.Windows.Forms.Button
    Friend WithEvents btAbort As System.Windows.Forms.Button
    Friend WithEvents rtbResult As System.Windows.Forms.RichTextBox
    Friend WithEvents btTrace As System.Windows.Forms.Button
    Friend WithEvents btReset As System.Windows.Forms.Button
    Friend WithEvents btStartPCVend As System.Windows.Forms.Button
    Friend WithEvents btStopPCVend As System.Windows.Forms.Button
    Friend WithEvents gbPCVend As System.Windows.Forms.GroupBox

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbxHWT = New System.Windows.Forms.ComboBox()
        Me.btStart = New System.Windows.Forms.Button()
        Me.btResult = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.btResultAutonom = New System.Windows.Forms.Button()
        Me.btStop = New System.Windows.Forms.Button()
        Me.btAbort = New System.Windows.Forms.Button()
        Me.rtbResult = New System.Windows.Forms.RichTextBox()
        Me.btTrace = New System.Windows.Forms.Button()
        Me.btStartPCVend = New System.Windows.Forms.Button()
        Me.btStopPCVend = New System.Windows.Forms.Button()
        Me.btReset = New System.Windows.Forms.Button()
        Me.gbPCVend = New System.Windows.Forms.GroupBox()
        Me.gbPCVend.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxHWT
        '
        Me.cbxHWT.Location = New System.Drawing.Point(16, 16)
        Me.cbxHWT.Name = "cbxHWT"
        Me.cbxHWT.Size = New System.Drawing.Size(184, 21)
        Me.cbxHWT.TabIndex = 1
        '
        'btStart
        '
        Me.btStart.Enabled = False
        Me.btStart.Location = New System.Drawing.Point(240, 16)
        Me.btStart.Name = "btStart"
        Me.btStart.Size = New System.Drawing.Size(120, 24)
        Me.btStart.TabIndex = 2
        Me.btStart.Text = "StartTest"
        '
        'btResult
        '
        Me.btResult.Location = New System.Drawing.Point(240, 336)
        Me.btResult.Name = "btResult"
        Me.btResult.Size = New System.Drawing.Size(120, 24)
        Me.btResult.TabIndex = 3
        Me.btResult.Text = "Result"
        '
        'btOK
        '
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Location = New System.Drawing.Point(128, 480)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(120, 24)
        Me.btOK.TabIndex = 4
        Me.btOK.Text = "Ok"
        '
        'btResultAutonom
        '
        Me.btResultAutonom.Location = New System.Drawing.Point(32, 336)
        Me.btResultAutonom.Name = "btResultAutonom"
        Me.btResultAutonom.Size = New System.Drawing.Size(120, 24)
        Me.btResultAutonom.TabIndex = 6
        Me.btResultAutonom.Text = "Result autonom"
        '
        'btStop
        '
        Me.btStop.Location = New System.Drawing.Point(240, 56)
        Me.btStop.Name = "btStop"
        Me.btStop.Size = New System.Drawing.Size(120, 24)
        Me.btStop.TabIndex = 7
        Me.btStop.Text = "StopTest"
        Me.btStop.Visible = False
        '
        'btAbort
        '
        Me.btAbort.Location = New System.Drawing.Point(32, 96)
        Me.btAbort.Name = "btAbort"
        Me.btAbort.Size = New System.Drawing.Size(120, 24)
        Me.btAbort.TabIndex = 8
        Me.btAbort.Text = "AbortTrace"
        Me.btAbort.Visible = False
        '
        'rtbResult
        '
        Me.rtbResult.BackColor = System.Drawing.SystemColors.Control
        Me.rtbResult.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbResult.Location = New System.Drawing.Point(16, 136)
        Me.rtbResult.Name = "rtbResult"
        Me.rtbResult.ReadOnly = True
        Me.rtbResult.Size = New System.Drawing.Size(360, 184)
        Me.rtbResult.TabIndex = 9
        Me.rtbResult.Text = ""
        '
        'btTrace
        '
        Me.btTrace.Location = New System.Drawing.Point(32, 56)
        Me.btTrace.Name = "btTrace"
        Me.btTrace.Size = New System.Drawing.Size(120, 24)
        Me.btTrace.TabIndex = 10
        Me.btTrace.Text = "Trace"
        Me.btTrace.Visible = False
        '
        'btStartPCVend
        '
        Me.btStartPCVend.Location = New System.Drawing.Point(16, 24)
        Me.btStartPCVend.Name = "btStartPCVend"
        Me.btStartPCVend.Size = New System.Drawing.Size(120, 24)
        Me.btStartPCVend.TabIndex = 11
        Me.btStartPCVend.Text = "Start"
        '
        'btStopPCVend
        '
        Me.btStopPCVend.Location = New System.Drawing.Point(224, 24)
        Me.btStopPCVend.Name = "btStopPCVend"
        Me.btStopPCVend.Size = New System.Drawing.Size(120, 24)
        Me.btStopPCVend.TabIndex = 12
        Me.btStopPCVend.Text = "Stop"
        '
        'btReset
        '
        Me.btReset.Location = New System.Drawing.Point(240, 96)
        Me.btReset.Name = "btReset"
        Me.btReset.Size = New System.Drawing.Size(120, 24)
        Me.btReset.TabIndex = 16
        Me.btReset.Text = "ResetMelbevik"
        '
        'gbPCVend
        '
        Me.gbPCVend.Controls.Add(Me.btStartPCVend)
        Me.gbPCVend.Controls.Add(Me.btStopPCVend)
        Me.gbPCVend.Location = New System.Drawing.Point(16, 384)
        Me.gbPCVend.Name = "gbPCVend"
        Me.gbPCVend.Size = New System.Drawing.Size(360, 64)
        Me.gbPCVend.TabIndex = 17
        Me.gbPCVend.TabStop = False
        Me.gbPCVend.Text = "PCVend"
        '
        'HardwareTest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(392, 517)
        Me.Controls.Add(Me.gbPCVend)
        Me.Controls.Add(Me.btReset)
        Me.Controls.Add(Me.btTrace)
        Me.Controls.Add(Me.rtbResult)
        Me.Controls.Add(Me.btAbort)
        Me.Controls.Add(Me.btStop)
        Me.Controls.Add(Me.btResultAutonom)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.btResult)
        Me.Controls.Add(Me.btStart)
        Me.Controls.Add(Me.cbxHWT)
        Me.Name = "HardwareTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "HardwareTests"
        Me.gbPCVend.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
