Partial Class Ausgabe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents tbAusgabe As System.Windows.Forms.TextBox

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbAusgabe = New System.Windows.Forms.TextBox
        Me.btOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tbAusgabe
        '
        Me.tbAusgabe.Location = New System.Drawing.Point(16, 16)
        Me.tbAusgabe.Name = "tbAusgabe"
        Me.tbAusgabe.ReadOnly = True
        Me.tbAusgabe.Size = New System.Drawing.Size(176, 20)
        Me.tbAusgabe.TabIndex = 6
        Me.tbAusgabe.TabStop = False
        '
        'btOK
        '
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Location = New System.Drawing.Point(56, 48)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(96, 24)
        Me.btOK.TabIndex = 7
        Me.btOK.Text = "Ok"
        '
        'Ausgabe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(208, 85)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.tbAusgabe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Ausgabe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ausgabe"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
