Partial Public Class Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents gbConfig As System.Windows.Forms.GroupBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents cbxUnit As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEbene6 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEbene3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEbene5 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEbene4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEbene2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEbene1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEbene7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbxEbene8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbxTyp8 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTyp7 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTyp6 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTyp3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTyp5 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTyp4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTyp2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTyp1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxAutomat As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents gbYOffset As System.Windows.Forms.GroupBox
    Friend WithEvents btYMinus As System.Windows.Forms.Button
    Friend WithEvents btYPlus As System.Windows.Forms.Button
    Friend WithEvents cbxYOffset As System.Windows.Forms.ComboBox
    Friend WithEvents tbYmm As System.Windows.Forms.TextBox
    Friend WithEvents gbXOffset As System.Windows.Forms.GroupBox
    Friend WithEvents cbxXOffset As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btXMinus As System.Windows.Forms.Button
    Friend WithEvents tbXmm As System.Windows.Forms.TextBox
    Friend WithEvents btXPlus As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbxXOffsetAusgabe As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btXAMinus As System.Windows.Forms.Button
    Friend WithEvents tbXAmm As System.Windows.Forms.TextBox
    Friend WithEvents btXAPlus As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents gbXOffsetAusgabe As System.Windows.Forms.GroupBox
    Friend WithEvents gbYOffsetAusgabe As System.Windows.Forms.GroupBox
    Friend WithEvents cbxYOffsetAusgabe As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btYAMinus As System.Windows.Forms.Button
    Friend WithEvents tbYAmm As System.Windows.Forms.TextBox
    Friend WithEvents btYAPlus As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents gbXScale As System.Windows.Forms.GroupBox
    Friend WithEvents cbxXScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btXSMinus As System.Windows.Forms.Button
    Friend WithEvents tbXSmm As System.Windows.Forms.TextBox
    Friend WithEvents btXSPlus As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents gbYScale As System.Windows.Forms.GroupBox
    Friend WithEvents tbYSmm As System.Windows.Forms.TextBox
    Friend WithEvents cbxYScale As System.Windows.Forms.ComboBox
    Friend WithEvents btYSPlus As System.Windows.Forms.Button
    Friend WithEvents btYSMinus As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbConfigNewArm As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbConfig = New System.Windows.Forms.GroupBox
        Me.cbxTyp1 = New System.Windows.Forms.ComboBox
        Me.cbxTyp8 = New System.Windows.Forms.ComboBox
        Me.cbxTyp7 = New System.Windows.Forms.ComboBox
        Me.cbxTyp6 = New System.Windows.Forms.ComboBox
        Me.cbxTyp3 = New System.Windows.Forms.ComboBox
        Me.cbxTyp5 = New System.Windows.Forms.ComboBox
        Me.cbxTyp4 = New System.Windows.Forms.ComboBox
        Me.cbxTyp2 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbxEbene8 = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxEbene7 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbxEbene6 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxEbene3 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxEbene5 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxEbene4 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxEbene1 = New System.Windows.Forms.ComboBox
        Me.cbxEbene2 = New System.Windows.Forms.ComboBox
        Me.btOK = New System.Windows.Forms.Button
        Me.btCancel = New System.Windows.Forms.Button
        Me.cbxUnit = New System.Windows.Forms.ComboBox
        Me.cbxAutomat = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.gbYOffset = New System.Windows.Forms.GroupBox
        Me.tbYmm = New System.Windows.Forms.TextBox
        Me.cbxYOffset = New System.Windows.Forms.ComboBox
        Me.btYPlus = New System.Windows.Forms.Button
        Me.btYMinus = New System.Windows.Forms.Button
        Me.gbXOffset = New System.Windows.Forms.GroupBox
        Me.cbxXOffset = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btXMinus = New System.Windows.Forms.Button
        Me.tbXmm = New System.Windows.Forms.TextBox
        Me.btXPlus = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.gbXOffsetAusgabe = New System.Windows.Forms.GroupBox
        Me.cbxXOffsetAusgabe = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btXAMinus = New System.Windows.Forms.Button
        Me.tbXAmm = New System.Windows.Forms.TextBox
        Me.btXAPlus = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.gbYOffsetAusgabe = New System.Windows.Forms.GroupBox
        Me.cbxYOffsetAusgabe = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btYAMinus = New System.Windows.Forms.Button
        Me.tbYAmm = New System.Windows.Forms.TextBox
        Me.btYAPlus = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbConfigNewArm = New System.Windows.Forms.CheckBox
        Me.gbXScale = New System.Windows.Forms.GroupBox
        Me.cbxXScale = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.btXSMinus = New System.Windows.Forms.Button
        Me.tbXSmm = New System.Windows.Forms.TextBox
        Me.btXSPlus = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.gbYScale = New System.Windows.Forms.GroupBox
        Me.tbYSmm = New System.Windows.Forms.TextBox
        Me.cbxYScale = New System.Windows.Forms.ComboBox
        Me.btYSPlus = New System.Windows.Forms.Button
        Me.btYSMinus = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.gbConfig.SuspendLayout()
        Me.gbYOffset.SuspendLayout()
        Me.gbXOffset.SuspendLayout()
        Me.gbXOffsetAusgabe.SuspendLayout()
        Me.gbYOffsetAusgabe.SuspendLayout()
        Me.gbXScale.SuspendLayout()
        Me.gbYScale.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbConfig
        '
        Me.gbConfig.Controls.Add(Me.cbxTyp1)
        Me.gbConfig.Controls.Add(Me.cbxTyp8)
        Me.gbConfig.Controls.Add(Me.cbxTyp7)
        Me.gbConfig.Controls.Add(Me.cbxTyp6)
        Me.gbConfig.Controls.Add(Me.cbxTyp3)
        Me.gbConfig.Controls.Add(Me.cbxTyp5)
        Me.gbConfig.Controls.Add(Me.cbxTyp4)
        Me.gbConfig.Controls.Add(Me.cbxTyp2)
        Me.gbConfig.Controls.Add(Me.Label8)
        Me.gbConfig.Controls.Add(Me.cbxEbene8)
        Me.gbConfig.Controls.Add(Me.Label7)
        Me.gbConfig.Controls.Add(Me.cbxEbene7)
        Me.gbConfig.Controls.Add(Me.Label6)
        Me.gbConfig.Controls.Add(Me.cbxEbene6)
        Me.gbConfig.Controls.Add(Me.Label5)
        Me.gbConfig.Controls.Add(Me.cbxEbene3)
        Me.gbConfig.Controls.Add(Me.Label4)
        Me.gbConfig.Controls.Add(Me.cbxEbene5)
        Me.gbConfig.Controls.Add(Me.Label3)
        Me.gbConfig.Controls.Add(Me.cbxEbene4)
        Me.gbConfig.Controls.Add(Me.Label2)
        Me.gbConfig.Controls.Add(Me.Label1)
        Me.gbConfig.Controls.Add(Me.cbxEbene1)
        Me.gbConfig.Controls.Add(Me.cbxEbene2)
        Me.gbConfig.Location = New System.Drawing.Point(24, 96)
        Me.gbConfig.Name = "gbConfig"
        Me.gbConfig.Size = New System.Drawing.Size(304, 277)
        Me.gbConfig.TabIndex = 2
        Me.gbConfig.TabStop = False
        Me.gbConfig.Text = "Fachkonfiguration"
        '
        'cbxTyp1
        '
        Me.cbxTyp1.Location = New System.Drawing.Point(176, 20)
        Me.cbxTyp1.Name = "cbxTyp1"
        Me.cbxTyp1.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp1.TabIndex = 17
        '
        'cbxTyp8
        '
        Me.cbxTyp8.Location = New System.Drawing.Point(176, 244)
        Me.cbxTyp8.Name = "cbxTyp8"
        Me.cbxTyp8.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp8.TabIndex = 31
        '
        'cbxTyp7
        '
        Me.cbxTyp7.Location = New System.Drawing.Point(176, 212)
        Me.cbxTyp7.Name = "cbxTyp7"
        Me.cbxTyp7.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp7.TabIndex = 29
        '
        'cbxTyp6
        '
        Me.cbxTyp6.Location = New System.Drawing.Point(176, 180)
        Me.cbxTyp6.Name = "cbxTyp6"
        Me.cbxTyp6.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp6.TabIndex = 25
        '
        'cbxTyp3
        '
        Me.cbxTyp3.Location = New System.Drawing.Point(176, 84)
        Me.cbxTyp3.Name = "cbxTyp3"
        Me.cbxTyp3.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp3.TabIndex = 20
        '
        'cbxTyp5
        '
        Me.cbxTyp5.Location = New System.Drawing.Point(176, 148)
        Me.cbxTyp5.Name = "cbxTyp5"
        Me.cbxTyp5.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp5.TabIndex = 23
        '
        'cbxTyp4
        '
        Me.cbxTyp4.Location = New System.Drawing.Point(176, 116)
        Me.cbxTyp4.Name = "cbxTyp4"
        Me.cbxTyp4.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp4.TabIndex = 21
        '
        'cbxTyp2
        '
        Me.cbxTyp2.Location = New System.Drawing.Point(176, 52)
        Me.cbxTyp2.Name = "cbxTyp2"
        Me.cbxTyp2.Size = New System.Drawing.Size(96, 21)
        Me.cbxTyp2.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 244)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 24)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Ebene8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxEbene8
        '
        Me.cbxEbene8.Location = New System.Drawing.Point(88, 244)
        Me.cbxEbene8.Name = "cbxEbene8"
        Me.cbxEbene8.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene8.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 24)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Ebene7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxEbene7
        '
        Me.cbxEbene7.Location = New System.Drawing.Point(88, 212)
        Me.cbxEbene7.Name = "cbxEbene7"
        Me.cbxEbene7.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene7.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 24)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Ebene6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxEbene6
        '
        Me.cbxEbene6.Location = New System.Drawing.Point(88, 180)
        Me.cbxEbene6.Name = "cbxEbene6"
        Me.cbxEbene6.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene6.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 24)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Ebene5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxEbene3
        '
        Me.cbxEbene3.Location = New System.Drawing.Point(88, 84)
        Me.cbxEbene3.Name = "cbxEbene3"
        Me.cbxEbene3.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 24)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Ebene4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxEbene5
        '
        Me.cbxEbene5.Location = New System.Drawing.Point(88, 148)
        Me.cbxEbene5.Name = "cbxEbene5"
        Me.cbxEbene5.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene5.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 24)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ebene3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxEbene4
        '
        Me.cbxEbene4.Location = New System.Drawing.Point(88, 116)
        Me.cbxEbene4.Name = "cbxEbene4"
        Me.cbxEbene4.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene4.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ebene2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ebene1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxEbene1
        '
        Me.cbxEbene1.Location = New System.Drawing.Point(88, 20)
        Me.cbxEbene1.Name = "cbxEbene1"
        Me.cbxEbene1.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene1.TabIndex = 1
        '
        'cbxEbene2
        '
        Me.cbxEbene2.Location = New System.Drawing.Point(88, 52)
        Me.cbxEbene2.Name = "cbxEbene2"
        Me.cbxEbene2.Size = New System.Drawing.Size(64, 21)
        Me.cbxEbene2.TabIndex = 2
        '
        'btOK
        '
        Me.btOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btOK.Location = New System.Drawing.Point(40, 648)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(96, 23)
        Me.btOK.TabIndex = 9
        Me.btOK.Text = "OK"
        '
        'btCancel
        '
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(216, 648)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(96, 24)
        Me.btCancel.TabIndex = 10
        Me.btCancel.Text = "Abbrechen"
        '
        'cbxUnit
        '
        Me.cbxUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxUnit.Location = New System.Drawing.Point(104, 40)
        Me.cbxUnit.Name = "cbxUnit"
        Me.cbxUnit.Size = New System.Drawing.Size(160, 21)
        Me.cbxUnit.TabIndex = 8
        Me.cbxUnit.TabStop = False
        '
        'cbxAutomat
        '
        Me.cbxAutomat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAutomat.Location = New System.Drawing.Point(104, 8)
        Me.cbxAutomat.Name = "cbxAutomat"
        Me.cbxAutomat.Size = New System.Drawing.Size(160, 21)
        Me.cbxAutomat.TabIndex = 11
        Me.cbxAutomat.TabStop = False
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
        Me.gbYOffset.Controls.Add(Me.tbYmm)
        Me.gbYOffset.Controls.Add(Me.cbxYOffset)
        Me.gbYOffset.Controls.Add(Me.btYPlus)
        Me.gbYOffset.Controls.Add(Me.btYMinus)
        Me.gbYOffset.Controls.Add(Me.Label10)
        Me.gbYOffset.Controls.Add(Me.Label9)
        Me.gbYOffset.Location = New System.Drawing.Point(24, 422)
        Me.gbYOffset.Name = "gbYOffset"
        Me.gbYOffset.Size = New System.Drawing.Size(304, 42)
        Me.gbYOffset.TabIndex = 22
        Me.gbYOffset.TabStop = False
        Me.gbYOffset.Text = "YOffset"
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
        'cbxYOffset
        '
        Me.cbxYOffset.Location = New System.Drawing.Point(104, 16)
        Me.cbxYOffset.Name = "cbxYOffset"
        Me.cbxYOffset.Size = New System.Drawing.Size(54, 21)
        Me.cbxYOffset.TabIndex = 23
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
        Me.gbXOffset.Controls.Add(Me.cbxXOffset)
        Me.gbXOffset.Controls.Add(Me.Label12)
        Me.gbXOffset.Controls.Add(Me.btXMinus)
        Me.gbXOffset.Controls.Add(Me.tbXmm)
        Me.gbXOffset.Controls.Add(Me.btXPlus)
        Me.gbXOffset.Controls.Add(Me.Label11)
        Me.gbXOffset.Location = New System.Drawing.Point(24, 378)
        Me.gbXOffset.Name = "gbXOffset"
        Me.gbXOffset.Size = New System.Drawing.Size(304, 42)
        Me.gbXOffset.TabIndex = 21
        Me.gbXOffset.TabStop = False
        Me.gbXOffset.Text = "XOffset"
        '
        'cbxXOffset
        '
        Me.cbxXOffset.Location = New System.Drawing.Point(104, 16)
        Me.cbxXOffset.Name = "cbxXOffset"
        Me.cbxXOffset.Size = New System.Drawing.Size(54, 21)
        Me.cbxXOffset.TabIndex = 22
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
        'gbXOffsetAusgabe
        '
        Me.gbXOffsetAusgabe.Controls.Add(Me.cbxXOffsetAusgabe)
        Me.gbXOffsetAusgabe.Controls.Add(Me.Label13)
        Me.gbXOffsetAusgabe.Controls.Add(Me.btXAMinus)
        Me.gbXOffsetAusgabe.Controls.Add(Me.tbXAmm)
        Me.gbXOffsetAusgabe.Controls.Add(Me.btXAPlus)
        Me.gbXOffsetAusgabe.Controls.Add(Me.Label14)
        Me.gbXOffsetAusgabe.Location = New System.Drawing.Point(24, 554)
        Me.gbXOffsetAusgabe.Name = "gbXOffsetAusgabe"
        Me.gbXOffsetAusgabe.Size = New System.Drawing.Size(304, 42)
        Me.gbXOffsetAusgabe.TabIndex = 23
        Me.gbXOffsetAusgabe.TabStop = False
        Me.gbXOffsetAusgabe.Text = "XOffset Ausgabe"
        '
        'cbxXOffsetAusgabe
        '
        Me.cbxXOffsetAusgabe.Location = New System.Drawing.Point(104, 16)
        Me.cbxXOffsetAusgabe.Name = "cbxXOffsetAusgabe"
        Me.cbxXOffsetAusgabe.Size = New System.Drawing.Size(54, 21)
        Me.cbxXOffsetAusgabe.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(72, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 21)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "steps"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btXAMinus
        '
        Me.btXAMinus.Location = New System.Drawing.Point(16, 16)
        Me.btXAMinus.Name = "btXAMinus"
        Me.btXAMinus.Size = New System.Drawing.Size(40, 21)
        Me.btXAMinus.TabIndex = 18
        Me.btXAMinus.Text = "X---"
        '
        'tbXAmm
        '
        Me.tbXAmm.Location = New System.Drawing.Point(168, 16)
        Me.tbXAmm.MaxLength = 5
        Me.tbXAmm.Name = "tbXAmm"
        Me.tbXAmm.ReadOnly = True
        Me.tbXAmm.Size = New System.Drawing.Size(36, 20)
        Me.tbXAmm.TabIndex = 19
        '
        'btXAPlus
        '
        Me.btXAPlus.Location = New System.Drawing.Point(248, 16)
        Me.btXAPlus.Name = "btXAPlus"
        Me.btXAPlus.Size = New System.Drawing.Size(40, 21)
        Me.btXAPlus.TabIndex = 17
        Me.btXAPlus.Text = "X+++"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(208, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 21)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "mm"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbYOffsetAusgabe
        '
        Me.gbYOffsetAusgabe.Controls.Add(Me.cbxYOffsetAusgabe)
        Me.gbYOffsetAusgabe.Controls.Add(Me.Label15)
        Me.gbYOffsetAusgabe.Controls.Add(Me.btYAMinus)
        Me.gbYOffsetAusgabe.Controls.Add(Me.tbYAmm)
        Me.gbYOffsetAusgabe.Controls.Add(Me.btYAPlus)
        Me.gbYOffsetAusgabe.Controls.Add(Me.Label16)
        Me.gbYOffsetAusgabe.Location = New System.Drawing.Point(24, 598)
        Me.gbYOffsetAusgabe.Name = "gbYOffsetAusgabe"
        Me.gbYOffsetAusgabe.Size = New System.Drawing.Size(304, 42)
        Me.gbYOffsetAusgabe.TabIndex = 24
        Me.gbYOffsetAusgabe.TabStop = False
        Me.gbYOffsetAusgabe.Text = "YOffset Ausgabe"
        '
        'cbxYOffsetAusgabe
        '
        Me.cbxYOffsetAusgabe.Location = New System.Drawing.Point(104, 16)
        Me.cbxYOffsetAusgabe.Name = "cbxYOffsetAusgabe"
        Me.cbxYOffsetAusgabe.Size = New System.Drawing.Size(54, 21)
        Me.cbxYOffsetAusgabe.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(72, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 21)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "steps"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btYAMinus
        '
        Me.btYAMinus.Location = New System.Drawing.Point(16, 16)
        Me.btYAMinus.Name = "btYAMinus"
        Me.btYAMinus.Size = New System.Drawing.Size(40, 21)
        Me.btYAMinus.TabIndex = 18
        Me.btYAMinus.Text = "Y---"
        '
        'tbYAmm
        '
        Me.tbYAmm.Location = New System.Drawing.Point(168, 16)
        Me.tbYAmm.MaxLength = 5
        Me.tbYAmm.Name = "tbYAmm"
        Me.tbYAmm.ReadOnly = True
        Me.tbYAmm.Size = New System.Drawing.Size(36, 20)
        Me.tbYAmm.TabIndex = 19
        '
        'btYAPlus
        '
        Me.btYAPlus.Location = New System.Drawing.Point(248, 16)
        Me.btYAPlus.Name = "btYAPlus"
        Me.btYAPlus.Size = New System.Drawing.Size(40, 21)
        Me.btYAPlus.TabIndex = 17
        Me.btYAPlus.Text = "Y+++"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(208, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 21)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "mm"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbConfigNewArm
        '
        Me.cbConfigNewArm.Location = New System.Drawing.Point(104, 72)
        Me.cbConfigNewArm.Name = "cbConfigNewArm"
        Me.cbConfigNewArm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbConfigNewArm.Size = New System.Drawing.Size(176, 16)
        Me.cbConfigNewArm.TabIndex = 26
        '
        'gbXScale
        '
        Me.gbXScale.Controls.Add(Me.cbxXScale)
        Me.gbXScale.Controls.Add(Me.Label17)
        Me.gbXScale.Controls.Add(Me.btXSMinus)
        Me.gbXScale.Controls.Add(Me.tbXSmm)
        Me.gbXScale.Controls.Add(Me.btXSPlus)
        Me.gbXScale.Controls.Add(Me.Label18)
        Me.gbXScale.Location = New System.Drawing.Point(24, 466)
        Me.gbXScale.Name = "gbXScale"
        Me.gbXScale.Size = New System.Drawing.Size(304, 42)
        Me.gbXScale.TabIndex = 27
        Me.gbXScale.TabStop = False
        Me.gbXScale.Text = "XScale"
        '
        'cbxXScale
        '
        Me.cbxXScale.Location = New System.Drawing.Point(104, 16)
        Me.cbxXScale.Name = "cbxXScale"
        Me.cbxXScale.Size = New System.Drawing.Size(54, 21)
        Me.cbxXScale.TabIndex = 22
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(72, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 21)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "steps"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btXSMinus
        '
        Me.btXSMinus.Location = New System.Drawing.Point(16, 16)
        Me.btXSMinus.Name = "btXSMinus"
        Me.btXSMinus.Size = New System.Drawing.Size(40, 21)
        Me.btXSMinus.TabIndex = 18
        Me.btXSMinus.Text = "X---"
        '
        'tbXSmm
        '
        Me.tbXSmm.Location = New System.Drawing.Point(168, 16)
        Me.tbXSmm.MaxLength = 5
        Me.tbXSmm.Name = "tbXSmm"
        Me.tbXSmm.ReadOnly = True
        Me.tbXSmm.Size = New System.Drawing.Size(36, 20)
        Me.tbXSmm.TabIndex = 19
        '
        'btXSPlus
        '
        Me.btXSPlus.Location = New System.Drawing.Point(248, 16)
        Me.btXSPlus.Name = "btXSPlus"
        Me.btXSPlus.Size = New System.Drawing.Size(40, 21)
        Me.btXSPlus.TabIndex = 17
        Me.btXSPlus.Text = "X+++"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(208, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 21)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "mm"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbYScale
        '
        Me.gbYScale.Controls.Add(Me.tbYSmm)
        Me.gbYScale.Controls.Add(Me.cbxYScale)
        Me.gbYScale.Controls.Add(Me.btYSPlus)
        Me.gbYScale.Controls.Add(Me.btYSMinus)
        Me.gbYScale.Controls.Add(Me.Label19)
        Me.gbYScale.Controls.Add(Me.Label20)
        Me.gbYScale.Location = New System.Drawing.Point(24, 510)
        Me.gbYScale.Name = "gbYScale"
        Me.gbYScale.Size = New System.Drawing.Size(304, 42)
        Me.gbYScale.TabIndex = 28
        Me.gbYScale.TabStop = False
        Me.gbYScale.Text = "YScale"
        '
        'tbYSmm
        '
        Me.tbYSmm.Location = New System.Drawing.Point(168, 16)
        Me.tbYSmm.MaxLength = 5
        Me.tbYSmm.Name = "tbYSmm"
        Me.tbYSmm.ReadOnly = True
        Me.tbYSmm.Size = New System.Drawing.Size(36, 20)
        Me.tbYSmm.TabIndex = 24
        '
        'cbxYScale
        '
        Me.cbxYScale.Location = New System.Drawing.Point(104, 16)
        Me.cbxYScale.Name = "cbxYScale"
        Me.cbxYScale.Size = New System.Drawing.Size(54, 21)
        Me.cbxYScale.TabIndex = 23
        '
        'btYSPlus
        '
        Me.btYSPlus.Location = New System.Drawing.Point(248, 16)
        Me.btYSPlus.Name = "btYSPlus"
        Me.btYSPlus.Size = New System.Drawing.Size(40, 21)
        Me.btYSPlus.TabIndex = 20
        Me.btYSPlus.Text = "Y+++"
        '
        'btYSMinus
        '
        Me.btYSMinus.Location = New System.Drawing.Point(16, 16)
        Me.btYSMinus.Name = "btYSMinus"
        Me.btYSMinus.Size = New System.Drawing.Size(40, 21)
        Me.btYSMinus.TabIndex = 19
        Me.btYSMinus.Text = "Y---"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(72, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 20)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "steps"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(208, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 20)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "mm"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Config
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(352, 685)
        Me.Controls.Add(Me.gbYScale)
        Me.Controls.Add(Me.gbXScale)
        Me.Controls.Add(Me.cbConfigNewArm)
        Me.Controls.Add(Me.gbXOffsetAusgabe)
        Me.Controls.Add(Me.gbYOffset)
        Me.Controls.Add(Me.gbXOffset)
        Me.Controls.Add(Me.cbxAutomat)
        Me.Controls.Add(Me.cbxUnit)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.gbConfig)
        Me.Controls.Add(Me.gbYOffsetAusgabe)
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Konfiguration"
        Me.gbConfig.ResumeLayout(False)
        Me.gbYOffset.ResumeLayout(False)
        Me.gbYOffset.PerformLayout()
        Me.gbXOffset.ResumeLayout(False)
        Me.gbXOffset.PerformLayout()
        Me.gbXOffsetAusgabe.ResumeLayout(False)
        Me.gbXOffsetAusgabe.PerformLayout()
        Me.gbYOffsetAusgabe.ResumeLayout(False)
        Me.gbYOffsetAusgabe.PerformLayout()
        Me.gbXScale.ResumeLayout(False)
        Me.gbXScale.PerformLayout()
        Me.gbYScale.ResumeLayout(False)
        Me.gbYScale.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
