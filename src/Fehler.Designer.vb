Partial Public Class Fehler
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents btReadErrorWarn As System.Windows.Forms.Button
    Friend WithEvents btEraseErrorWarn As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents rtbFehler As System.Windows.Forms.RichTextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btLoadErrorWarn As System.Windows.Forms.Button
    Friend WithEvents btSaveErrorWarn As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.rtbFehler = New System.Windows.Forms.RichTextBox()
        Me.btReadErrorWarn = New System.Windows.Forms.Button()
        Me.btEraseErrorWarn = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btSaveErrorWarn = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btLoadErrorWarn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rtbFehler
        '
        Me.rtbFehler.BackColor = System.Drawing.SystemColors.Control
        Me.rtbFehler.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rtbFehler.DetectUrls = False
        Me.rtbFehler.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbFehler.HideSelection = False
        Me.rtbFehler.Location = New System.Drawing.Point(16, 16)
        Me.rtbFehler.Name = "rtbFehler"
        Me.rtbFehler.ReadOnly = True
        Me.rtbFehler.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbFehler.ShortcutsEnabled = False
        Me.rtbFehler.Size = New System.Drawing.Size(590, 400)
        Me.rtbFehler.TabIndex = 0
        Me.rtbFehler.TabStop = False
        Me.rtbFehler.Text = ""
        Me.rtbFehler.WordWrap = False
        '
        'btReadErrorWarn
        '
        Me.btReadErrorWarn.Location = New System.Drawing.Point(47, 440)
        Me.btReadErrorWarn.Name = "btReadErrorWarn"
        Me.btReadErrorWarn.Size = New System.Drawing.Size(88, 24)
        Me.btReadErrorWarn.TabIndex = 2
        Me.btReadErrorWarn.Text = "Empfangen"
        '
        'btEraseErrorWarn
        '
        Me.btEraseErrorWarn.Location = New System.Drawing.Point(184, 440)
        Me.btEraseErrorWarn.Name = "btEraseErrorWarn"
        Me.btEraseErrorWarn.Size = New System.Drawing.Size(88, 24)
        Me.btEraseErrorWarn.TabIndex = 3
        Me.btEraseErrorWarn.Text = "Löschen"
        '
        'btOK
        '
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOK.Location = New System.Drawing.Point(272, 483)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(88, 24)
        Me.btOK.TabIndex = 5
        Me.btOK.Text = "OK"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'btSaveErrorWarn
        '
        Me.btSaveErrorWarn.Location = New System.Drawing.Point(359, 440)
        Me.btSaveErrorWarn.Name = "btSaveErrorWarn"
        Me.btSaveErrorWarn.Size = New System.Drawing.Size(88, 24)
        Me.btSaveErrorWarn.TabIndex = 6
        Me.btSaveErrorWarn.Text = "Speichern"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btLoadErrorWarn
        '
        Me.btLoadErrorWarn.Location = New System.Drawing.Point(497, 441)
        Me.btLoadErrorWarn.Name = "btLoadErrorWarn"
        Me.btLoadErrorWarn.Size = New System.Drawing.Size(88, 24)
        Me.btLoadErrorWarn.TabIndex = 7
        Me.btLoadErrorWarn.Text = "Laden"
        Me.btLoadErrorWarn.UseVisualStyleBackColor = True
        '
        'Fehler
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(623, 519)
        Me.Controls.Add(Me.btLoadErrorWarn)
        Me.Controls.Add(Me.btSaveErrorWarn)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.btEraseErrorWarn)
        Me.Controls.Add(Me.btReadErrorWarn)
        Me.Controls.Add(Me.rtbFehler)
        Me.Name = "Fehler"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fehler"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
