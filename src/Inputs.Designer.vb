<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inputs
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents tbINL As System.Windows.Forms.TextBox
    Friend WithEvents tbINH As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxInputSelect As System.Windows.Forms.ComboBox

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer bearbeitet werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btOK = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.tbINL = New System.Windows.Forms.TextBox()
        Me.tbINH = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxInputSelect = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btOK
        '
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Location = New System.Drawing.Point(88, 472)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "Stop"
        '
        'Timer2
        '
        Me.Timer2.Interval = 20
        '
        'tbINL
        '
        Me.tbINL.Location = New System.Drawing.Point(88, 436)
        Me.tbINL.Name = "tbINL"
        Me.tbINL.ReadOnly = True
        Me.tbINL.Size = New System.Drawing.Size(32, 20)
        Me.tbINL.TabIndex = 1
        '
        'tbINH
        '
        Me.tbINH.Location = New System.Drawing.Point(131, 436)
        Me.tbINH.Name = "tbINH"
        Me.tbINH.ReadOnly = True
        Me.tbINH.Size = New System.Drawing.Size(32, 20)
        Me.tbINH.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(42, 437)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "IN+"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(170, 437)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "IN#"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxInputSelect
        '
        Me.cbxInputSelect.FormattingEnabled = True
        Me.cbxInputSelect.Location = New System.Drawing.Point(70, 12)
        Me.cbxInputSelect.Name = "cbxInputSelect"
        Me.cbxInputSelect.Size = New System.Drawing.Size(110, 21)
        Me.cbxInputSelect.TabIndex = 5
        '
        'Inputs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(256, 511)
        Me.Controls.Add(Me.cbxInputSelect)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbINH)
        Me.Controls.Add(Me.tbINL)
        Me.Controls.Add(Me.btOK)
        Me.Name = "Inputs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inputs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
