Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbbNew = New System.Windows.Forms.ToolBarButton
        Me.tbbLoad = New System.Windows.Forms.ToolBarButton
        Me.tbbSave = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tbbReceive = New System.Windows.Forms.ToolBarButton
        Me.tbbTransmit = New System.Windows.Forms.ToolBarButton
        Me.tbbVerify = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tbbErrorList = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.tbbConfigure = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.tbbSoftwareUpdate = New System.Windows.Forms.ToolBarButton
        Me.tbbInfo = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.gbAutomat = New System.Windows.Forms.GroupBox
        Me.gbEbene8 = New System.Windows.Forms.GroupBox
        Me.cbW89 = New System.Windows.Forms.CheckBox
        Me.cbW88 = New System.Windows.Forms.CheckBox
        Me.cbW87 = New System.Windows.Forms.CheckBox
        Me.cbW86 = New System.Windows.Forms.CheckBox
        Me.cbW85 = New System.Windows.Forms.CheckBox
        Me.cbW84 = New System.Windows.Forms.CheckBox
        Me.cbW83 = New System.Windows.Forms.CheckBox
        Me.cbW82 = New System.Windows.Forms.CheckBox
        Me.cbW81 = New System.Windows.Forms.CheckBox
        Me.cbW80 = New System.Windows.Forms.CheckBox
        Me.gbEbene7 = New System.Windows.Forms.GroupBox
        Me.cbW79 = New System.Windows.Forms.CheckBox
        Me.cbW78 = New System.Windows.Forms.CheckBox
        Me.cbW77 = New System.Windows.Forms.CheckBox
        Me.cbW76 = New System.Windows.Forms.CheckBox
        Me.cbW75 = New System.Windows.Forms.CheckBox
        Me.cbW74 = New System.Windows.Forms.CheckBox
        Me.cbW73 = New System.Windows.Forms.CheckBox
        Me.cbW72 = New System.Windows.Forms.CheckBox
        Me.cbW71 = New System.Windows.Forms.CheckBox
        Me.cbW70 = New System.Windows.Forms.CheckBox
        Me.gbEbene6 = New System.Windows.Forms.GroupBox
        Me.cbW69 = New System.Windows.Forms.CheckBox
        Me.cbW68 = New System.Windows.Forms.CheckBox
        Me.cbW67 = New System.Windows.Forms.CheckBox
        Me.cbW66 = New System.Windows.Forms.CheckBox
        Me.cbW65 = New System.Windows.Forms.CheckBox
        Me.cbW64 = New System.Windows.Forms.CheckBox
        Me.cbW63 = New System.Windows.Forms.CheckBox
        Me.cbW62 = New System.Windows.Forms.CheckBox
        Me.cbW61 = New System.Windows.Forms.CheckBox
        Me.cbW60 = New System.Windows.Forms.CheckBox
        Me.gbEbene5 = New System.Windows.Forms.GroupBox
        Me.cbW59 = New System.Windows.Forms.CheckBox
        Me.cbW58 = New System.Windows.Forms.CheckBox
        Me.cbW57 = New System.Windows.Forms.CheckBox
        Me.cbW56 = New System.Windows.Forms.CheckBox
        Me.cbW55 = New System.Windows.Forms.CheckBox
        Me.cbW54 = New System.Windows.Forms.CheckBox
        Me.cbW53 = New System.Windows.Forms.CheckBox
        Me.cbW52 = New System.Windows.Forms.CheckBox
        Me.cbW51 = New System.Windows.Forms.CheckBox
        Me.cbW50 = New System.Windows.Forms.CheckBox
        Me.gbEbene4 = New System.Windows.Forms.GroupBox
        Me.cbW49 = New System.Windows.Forms.CheckBox
        Me.cbW48 = New System.Windows.Forms.CheckBox
        Me.cbW47 = New System.Windows.Forms.CheckBox
        Me.cbW46 = New System.Windows.Forms.CheckBox
        Me.cbW45 = New System.Windows.Forms.CheckBox
        Me.cbW44 = New System.Windows.Forms.CheckBox
        Me.cbW43 = New System.Windows.Forms.CheckBox
        Me.cbW42 = New System.Windows.Forms.CheckBox
        Me.cbW41 = New System.Windows.Forms.CheckBox
        Me.cbW40 = New System.Windows.Forms.CheckBox
        Me.gbEbene3 = New System.Windows.Forms.GroupBox
        Me.cbW39 = New System.Windows.Forms.CheckBox
        Me.cbW38 = New System.Windows.Forms.CheckBox
        Me.cbW37 = New System.Windows.Forms.CheckBox
        Me.cbW36 = New System.Windows.Forms.CheckBox
        Me.cbW35 = New System.Windows.Forms.CheckBox
        Me.cbW34 = New System.Windows.Forms.CheckBox
        Me.cbW33 = New System.Windows.Forms.CheckBox
        Me.cbW32 = New System.Windows.Forms.CheckBox
        Me.cbW31 = New System.Windows.Forms.CheckBox
        Me.cbW30 = New System.Windows.Forms.CheckBox
        Me.tbStatus = New System.Windows.Forms.TextBox
        Me.gbEbene2 = New System.Windows.Forms.GroupBox
        Me.cbW29 = New System.Windows.Forms.CheckBox
        Me.cbW28 = New System.Windows.Forms.CheckBox
        Me.cbW27 = New System.Windows.Forms.CheckBox
        Me.cbW26 = New System.Windows.Forms.CheckBox
        Me.cbW25 = New System.Windows.Forms.CheckBox
        Me.cbW24 = New System.Windows.Forms.CheckBox
        Me.cbW23 = New System.Windows.Forms.CheckBox
        Me.cbW22 = New System.Windows.Forms.CheckBox
        Me.cbW21 = New System.Windows.Forms.CheckBox
        Me.cbW20 = New System.Windows.Forms.CheckBox
        Me.lbStatus = New System.Windows.Forms.Label
        Me.gbEbene1 = New System.Windows.Forms.GroupBox
        Me.cbW19 = New System.Windows.Forms.CheckBox
        Me.cbW18 = New System.Windows.Forms.CheckBox
        Me.cbW17 = New System.Windows.Forms.CheckBox
        Me.cbW16 = New System.Windows.Forms.CheckBox
        Me.cbW15 = New System.Windows.Forms.CheckBox
        Me.cbW14 = New System.Windows.Forms.CheckBox
        Me.cbW13 = New System.Windows.Forms.CheckBox
        Me.cbW12 = New System.Windows.Forms.CheckBox
        Me.cbW11 = New System.Windows.Forms.CheckBox
        Me.cbW10 = New System.Windows.Forms.CheckBox
        Me.cbxPort = New System.Windows.Forms.ComboBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.gbControl = New System.Windows.Forms.GroupBox
        Me.btHWCfg = New System.Windows.Forms.Button
        Me.btDoExpert = New System.Windows.Forms.Button
        Me.cbxExpert = New System.Windows.Forms.ComboBox
        Me.btMXleft = New System.Windows.Forms.Button
        Me.btKippenReverse = New System.Windows.Forms.Button
        Me.btReibrolle = New System.Windows.Forms.Button
        Me.btMYup = New System.Windows.Forms.Button
        Me.btMYdown = New System.Windows.Forms.Button
        Me.btGotoAusgabe = New System.Windows.Forms.Button
        Me.btGotoVorausgabeDX = New System.Windows.Forms.Button
        Me.btProduktHolen = New System.Windows.Forms.Button
        Me.btMXright = New System.Windows.Forms.Button
        Me.btLightOn = New System.Windows.Forms.Button
        Me.btLightOff = New System.Windows.Forms.Button
        Me.btKippenFront = New System.Windows.Forms.Button
        Me.btInputs = New System.Windows.Forms.Button
        Me.btGotoSelection = New System.Windows.Forms.Button
        Me.btResetXY = New System.Windows.Forms.Button
        Me.btPendelLeft = New System.Windows.Forms.Button
        Me.btPendelRight = New System.Windows.Forms.Button
        Me.btShutterClose = New System.Windows.Forms.Button
        Me.btShutterOpen = New System.Windows.Forms.Button
        Me.btKippenBack = New System.Windows.Forms.Button
        Me.btRondelOpen = New System.Windows.Forms.Button
        Me.btRondelClose = New System.Windows.Forms.Button
        Me.btPoll = New System.Windows.Forms.Button
        Me.btOC = New System.Windows.Forms.Button
        Me.btHWT = New System.Windows.Forms.Button
        Me.btSetPosition = New System.Windows.Forms.Button
        Me.btCopyPosition = New System.Windows.Forms.Button
        Me.lbWahl = New System.Windows.Forms.Label
        Me.tbWahl = New System.Windows.Forms.TextBox
        Me.lbActuellYpos = New System.Windows.Forms.Label
        Me.lbActuellXpos = New System.Windows.Forms.Label
        Me.lbYpos = New System.Windows.Forms.Label
        Me.lbXpos = New System.Windows.Forms.Label
        Me.tbActuellYpos = New System.Windows.Forms.TextBox
        Me.tbActuellXpos = New System.Windows.Forms.TextBox
        Me.tbXpos = New System.Windows.Forms.TextBox
        Me.tbYpos = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.miList = New System.Windows.Forms.MenuItem
        Me.miNew = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miLoad = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.miSave = New System.Windows.Forms.MenuItem
        Me.miAction = New System.Windows.Forms.MenuItem
        Me.miReceive = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.miTransmit = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.miVerify = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.miErrorList = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.miConfigure = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.miSoftwareUpdate = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.miMode = New System.Windows.Forms.MenuItem
        Me.miView = New System.Windows.Forms.MenuItem
        Me.miGerman = New System.Windows.Forms.MenuItem
        Me.miEnglish = New System.Windows.Forms.MenuItem
        Me.miHelp = New System.Windows.Forms.MenuItem
        Me.miInputs = New System.Windows.Forms.MenuItem
        Me.miError = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.miLoadErrorList = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.miInfo = New System.Windows.Forms.MenuItem
        Me.gbWahl = New System.Windows.Forms.GroupBox
        Me.plWahl = New System.Windows.Forms.Panel
        Me.gbPosition = New System.Windows.Forms.GroupBox
        Me.btSetAllXPos = New System.Windows.Forms.Button
        Me.btSetAllYPos = New System.Windows.Forms.Button
        Me.CbOnline = New System.Windows.Forms.CheckBox
        Me.cbSetExisting = New System.Windows.Forms.CheckBox
        Me.tbSoftware = New System.Windows.Forms.TextBox
        Me.lbsoftware = New System.Windows.Forms.Label
        Me.Timer1 = New System.Timers.Timer()
        Me.lbPLD = New System.Windows.Forms.Label
        Me.tbPLD = New System.Windows.Forms.TextBox
        Me.tbHW = New System.Windows.Forms.TextBox
        Me.lbHW = New System.Windows.Forms.Label
        Me.lbError = New System.Windows.Forms.Label
        Me.tbError = New System.Windows.Forms.TextBox
        Me.gbAutomat.SuspendLayout()
        Me.gbEbene8.SuspendLayout()
        Me.gbEbene7.SuspendLayout()
        Me.gbEbene6.SuspendLayout()
        Me.gbEbene5.SuspendLayout()
        Me.gbEbene4.SuspendLayout()
        Me.gbEbene3.SuspendLayout()
        Me.gbEbene2.SuspendLayout()
        Me.gbEbene1.SuspendLayout()
        Me.gbControl.SuspendLayout()
        Me.gbWahl.SuspendLayout()
        Me.plWahl.SuspendLayout()
        Me.gbPosition.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNew, Me.tbbLoad, Me.tbbSave, Me.ToolBarButton1, Me.tbbReceive, Me.tbbTransmit, Me.tbbVerify, Me.ToolBarButton2, Me.tbbErrorList, Me.ToolBarButton3, Me.tbbConfigure, Me.ToolBarButton4, Me.tbbSoftwareUpdate, Me.tbbInfo})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(20, 20)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(896, 28)
        Me.ToolBar1.TabIndex = 16
        '
        'tbbNew
        '
        Me.tbbNew.ImageIndex = 6
        Me.tbbNew.Name = "tbbNew"
        Me.tbbNew.ToolTipText = "Neue Liste"
        '
        'tbbLoad
        '
        Me.tbbLoad.ImageIndex = 0
        Me.tbbLoad.Name = "tbbLoad"
        Me.tbbLoad.ToolTipText = "Liste laden"
        '
        'tbbSave
        '
        Me.tbbSave.ImageIndex = 1
        Me.tbbSave.Name = "tbbSave"
        Me.tbbSave.ToolTipText = "Liste speichern"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbReceive
        '
        Me.tbbReceive.ImageIndex = 2
        Me.tbbReceive.Name = "tbbReceive"
        Me.tbbReceive.ToolTipText = "Liste von Melbevik empfangen"
        '
        'tbbTransmit
        '
        Me.tbbTransmit.ImageIndex = 3
        Me.tbbTransmit.Name = "tbbTransmit"
        Me.tbbTransmit.ToolTipText = "Liste an Melbevik senden"
        '
        'tbbVerify
        '
        Me.tbbVerify.ImageIndex = 7
        Me.tbbVerify.Name = "tbbVerify"
        Me.tbbVerify.ToolTipText = "Liste mit Melbevik vergleichen"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbErrorList
        '
        Me.tbbErrorList.ImageIndex = 8
        Me.tbbErrorList.Name = "tbbErrorList"
        Me.tbbErrorList.ToolTipText = "Fehlerliste von Melbevik empfangen"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbConfigure
        '
        Me.tbbConfigure.ImageIndex = 4
        Me.tbbConfigure.Name = "tbbConfigure"
        Me.tbbConfigure.ToolTipText = "Melbevik konfigurieren"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbSoftwareUpdate
        '
        Me.tbbSoftwareUpdate.ImageIndex = 9
        Me.tbbSoftwareUpdate.Name = "tbbSoftwareUpdate"
        Me.tbbSoftwareUpdate.ToolTipText = "SoftwareUpdate"
        '
        'tbbInfo
        '
        Me.tbbInfo.ImageIndex = 5
        Me.tbbInfo.Name = "tbbInfo"
        Me.tbbInfo.ToolTipText = "Info"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Silver
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        '
        'gbAutomat
        '
        Me.gbAutomat.Controls.Add(Me.gbEbene8)
        Me.gbAutomat.Controls.Add(Me.gbEbene7)
        Me.gbAutomat.Controls.Add(Me.gbEbene6)
        Me.gbAutomat.Controls.Add(Me.gbEbene5)
        Me.gbAutomat.Controls.Add(Me.gbEbene4)
        Me.gbAutomat.Controls.Add(Me.gbEbene3)
        Me.gbAutomat.Controls.Add(Me.tbStatus)
        Me.gbAutomat.Controls.Add(Me.gbEbene2)
        Me.gbAutomat.Controls.Add(Me.lbStatus)
        Me.gbAutomat.Controls.Add(Me.gbEbene1)
        Me.gbAutomat.Location = New System.Drawing.Point(8, 32)
        Me.gbAutomat.Name = "gbAutomat"
        Me.gbAutomat.Size = New System.Drawing.Size(528, 616)
        Me.gbAutomat.TabIndex = 6
        Me.gbAutomat.TabStop = False
        Me.gbAutomat.Text = "Automat"
        '
        'gbEbene8
        '
        Me.gbEbene8.Controls.Add(Me.cbW89)
        Me.gbEbene8.Controls.Add(Me.cbW88)
        Me.gbEbene8.Controls.Add(Me.cbW87)
        Me.gbEbene8.Controls.Add(Me.cbW86)
        Me.gbEbene8.Controls.Add(Me.cbW85)
        Me.gbEbene8.Controls.Add(Me.cbW84)
        Me.gbEbene8.Controls.Add(Me.cbW83)
        Me.gbEbene8.Controls.Add(Me.cbW82)
        Me.gbEbene8.Controls.Add(Me.cbW81)
        Me.gbEbene8.Controls.Add(Me.cbW80)
        Me.gbEbene8.Location = New System.Drawing.Point(16, 536)
        Me.gbEbene8.Name = "gbEbene8"
        Me.gbEbene8.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene8.TabIndex = 26
        Me.gbEbene8.TabStop = False
        Me.gbEbene8.Text = "Ebene8"
        '
        'cbW89
        '
        Me.cbW89.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW89.ContextMenu = Me.ContextMenu1
        Me.cbW89.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW89.Location = New System.Drawing.Point(444, 16)
        Me.cbW89.Name = "cbW89"
        Me.cbW89.Size = New System.Drawing.Size(40, 40)
        Me.cbW89.TabIndex = 69
        Me.cbW89.TabStop = False
        Me.cbW89.Tag = "89"
        Me.cbW89.Text = "89"
        Me.cbW89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW88
        '
        Me.cbW88.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW88.BackColor = System.Drawing.SystemColors.Control
        Me.cbW88.ContextMenu = Me.ContextMenu1
        Me.cbW88.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW88.Location = New System.Drawing.Point(396, 16)
        Me.cbW88.Name = "cbW88"
        Me.cbW88.Size = New System.Drawing.Size(40, 40)
        Me.cbW88.TabIndex = 68
        Me.cbW88.TabStop = False
        Me.cbW88.Tag = "88"
        Me.cbW88.Text = "88"
        Me.cbW88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW88.UseVisualStyleBackColor = False
        '
        'cbW87
        '
        Me.cbW87.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW87.BackColor = System.Drawing.SystemColors.Control
        Me.cbW87.ContextMenu = Me.ContextMenu1
        Me.cbW87.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW87.Location = New System.Drawing.Point(348, 16)
        Me.cbW87.Name = "cbW87"
        Me.cbW87.Size = New System.Drawing.Size(40, 40)
        Me.cbW87.TabIndex = 67
        Me.cbW87.TabStop = False
        Me.cbW87.Tag = "87"
        Me.cbW87.Text = "87"
        Me.cbW87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW87.UseVisualStyleBackColor = False
        '
        'cbW86
        '
        Me.cbW86.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW86.ContextMenu = Me.ContextMenu1
        Me.cbW86.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW86.Location = New System.Drawing.Point(300, 16)
        Me.cbW86.Name = "cbW86"
        Me.cbW86.Size = New System.Drawing.Size(40, 40)
        Me.cbW86.TabIndex = 66
        Me.cbW86.TabStop = False
        Me.cbW86.Tag = "86"
        Me.cbW86.Text = "86"
        Me.cbW86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW85
        '
        Me.cbW85.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW85.ContextMenu = Me.ContextMenu1
        Me.cbW85.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW85.Location = New System.Drawing.Point(252, 16)
        Me.cbW85.Name = "cbW85"
        Me.cbW85.Size = New System.Drawing.Size(40, 40)
        Me.cbW85.TabIndex = 65
        Me.cbW85.TabStop = False
        Me.cbW85.Tag = "85"
        Me.cbW85.Text = "85"
        Me.cbW85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW84
        '
        Me.cbW84.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW84.ContextMenu = Me.ContextMenu1
        Me.cbW84.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW84.Location = New System.Drawing.Point(204, 16)
        Me.cbW84.Name = "cbW84"
        Me.cbW84.Size = New System.Drawing.Size(40, 40)
        Me.cbW84.TabIndex = 64
        Me.cbW84.TabStop = False
        Me.cbW84.Tag = "84"
        Me.cbW84.Text = "84"
        Me.cbW84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW83
        '
        Me.cbW83.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW83.ContextMenu = Me.ContextMenu1
        Me.cbW83.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW83.Location = New System.Drawing.Point(156, 16)
        Me.cbW83.Name = "cbW83"
        Me.cbW83.Size = New System.Drawing.Size(40, 40)
        Me.cbW83.TabIndex = VellanoVersion
        Me.cbW83.TabStop = False
        Me.cbW83.Tag = "83"
        Me.cbW83.Text = "83"
        Me.cbW83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW82
        '
        Me.cbW82.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW82.ContextMenu = Me.ContextMenu1
        Me.cbW82.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW82.Location = New System.Drawing.Point(108, 16)
        Me.cbW82.Name = "cbW82"
        Me.cbW82.Size = New System.Drawing.Size(40, 40)
        Me.cbW82.TabIndex = 62
        Me.cbW82.TabStop = False
        Me.cbW82.Tag = "82"
        Me.cbW82.Text = "82"
        Me.cbW82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW81
        '
        Me.cbW81.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW81.ContextMenu = Me.ContextMenu1
        Me.cbW81.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW81.Location = New System.Drawing.Point(60, 16)
        Me.cbW81.Name = "cbW81"
        Me.cbW81.Size = New System.Drawing.Size(40, 40)
        Me.cbW81.TabIndex = 61
        Me.cbW81.TabStop = False
        Me.cbW81.Tag = "81"
        Me.cbW81.Text = "81"
        Me.cbW81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW80
        '
        Me.cbW80.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW80.ContextMenu = Me.ContextMenu1
        Me.cbW80.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW80.Location = New System.Drawing.Point(12, 16)
        Me.cbW80.Name = "cbW80"
        Me.cbW80.Size = New System.Drawing.Size(40, 40)
        Me.cbW80.TabIndex = 60
        Me.cbW80.TabStop = False
        Me.cbW80.Tag = "80"
        Me.cbW80.Text = "80"
        Me.cbW80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbEbene7
        '
        Me.gbEbene7.Controls.Add(Me.cbW79)
        Me.gbEbene7.Controls.Add(Me.cbW78)
        Me.gbEbene7.Controls.Add(Me.cbW77)
        Me.gbEbene7.Controls.Add(Me.cbW76)
        Me.gbEbene7.Controls.Add(Me.cbW75)
        Me.gbEbene7.Controls.Add(Me.cbW74)
        Me.gbEbene7.Controls.Add(Me.cbW73)
        Me.gbEbene7.Controls.Add(Me.cbW72)
        Me.gbEbene7.Controls.Add(Me.cbW71)
        Me.gbEbene7.Controls.Add(Me.cbW70)
        Me.gbEbene7.Location = New System.Drawing.Point(16, 464)
        Me.gbEbene7.Name = "gbEbene7"
        Me.gbEbene7.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene7.TabIndex = 25
        Me.gbEbene7.TabStop = False
        Me.gbEbene7.Text = "Ebene7"
        '
        'cbW79
        '
        Me.cbW79.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW79.ContextMenu = Me.ContextMenu1
        Me.cbW79.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW79.Location = New System.Drawing.Point(444, 16)
        Me.cbW79.Name = "cbW79"
        Me.cbW79.Size = New System.Drawing.Size(40, 40)
        Me.cbW79.TabIndex = 69
        Me.cbW79.TabStop = False
        Me.cbW79.Tag = "79"
        Me.cbW79.Text = "79"
        Me.cbW79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW78
        '
        Me.cbW78.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW78.BackColor = System.Drawing.SystemColors.Control
        Me.cbW78.ContextMenu = Me.ContextMenu1
        Me.cbW78.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW78.Location = New System.Drawing.Point(396, 16)
        Me.cbW78.Name = "cbW78"
        Me.cbW78.Size = New System.Drawing.Size(40, 40)
        Me.cbW78.TabIndex = 68
        Me.cbW78.TabStop = False
        Me.cbW78.Tag = "78"
        Me.cbW78.Text = "78"
        Me.cbW78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW78.UseVisualStyleBackColor = False
        '
        'cbW77
        '
        Me.cbW77.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW77.BackColor = System.Drawing.SystemColors.Control
        Me.cbW77.ContextMenu = Me.ContextMenu1
        Me.cbW77.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW77.Location = New System.Drawing.Point(348, 16)
        Me.cbW77.Name = "cbW77"
        Me.cbW77.Size = New System.Drawing.Size(40, 40)
        Me.cbW77.TabIndex = 67
        Me.cbW77.TabStop = False
        Me.cbW77.Tag = "77"
        Me.cbW77.Text = "77"
        Me.cbW77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW77.UseVisualStyleBackColor = False
        '
        'cbW76
        '
        Me.cbW76.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW76.ContextMenu = Me.ContextMenu1
        Me.cbW76.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW76.Location = New System.Drawing.Point(300, 16)
        Me.cbW76.Name = "cbW76"
        Me.cbW76.Size = New System.Drawing.Size(40, 40)
        Me.cbW76.TabIndex = 66
        Me.cbW76.TabStop = False
        Me.cbW76.Tag = "76"
        Me.cbW76.Text = "76"
        Me.cbW76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW75
        '
        Me.cbW75.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW75.ContextMenu = Me.ContextMenu1
        Me.cbW75.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW75.Location = New System.Drawing.Point(252, 16)
        Me.cbW75.Name = "cbW75"
        Me.cbW75.Size = New System.Drawing.Size(40, 40)
        Me.cbW75.TabIndex = 65
        Me.cbW75.TabStop = False
        Me.cbW75.Tag = "75"
        Me.cbW75.Text = "75"
        Me.cbW75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW74
        '
        Me.cbW74.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW74.ContextMenu = Me.ContextMenu1
        Me.cbW74.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW74.Location = New System.Drawing.Point(204, 16)
        Me.cbW74.Name = "cbW74"
        Me.cbW74.Size = New System.Drawing.Size(40, 40)
        Me.cbW74.TabIndex = 64
        Me.cbW74.TabStop = False
        Me.cbW74.Tag = "74"
        Me.cbW74.Text = "74"
        Me.cbW74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW73
        '
        Me.cbW73.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW73.ContextMenu = Me.ContextMenu1
        Me.cbW73.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW73.Location = New System.Drawing.Point(156, 16)
        Me.cbW73.Name = "cbW73"
        Me.cbW73.Size = New System.Drawing.Size(40, 40)
        Me.cbW73.TabIndex = VellanoVersion
        Me.cbW73.TabStop = False
        Me.cbW73.Tag = "73"
        Me.cbW73.Text = "73"
        Me.cbW73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW72
        '
        Me.cbW72.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW72.ContextMenu = Me.ContextMenu1
        Me.cbW72.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW72.Location = New System.Drawing.Point(108, 16)
        Me.cbW72.Name = "cbW72"
        Me.cbW72.Size = New System.Drawing.Size(40, 40)
        Me.cbW72.TabIndex = 62
        Me.cbW72.TabStop = False
        Me.cbW72.Tag = "72"
        Me.cbW72.Text = "72"
        Me.cbW72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW71
        '
        Me.cbW71.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW71.ContextMenu = Me.ContextMenu1
        Me.cbW71.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW71.Location = New System.Drawing.Point(60, 16)
        Me.cbW71.Name = "cbW71"
        Me.cbW71.Size = New System.Drawing.Size(40, 40)
        Me.cbW71.TabIndex = 61
        Me.cbW71.TabStop = False
        Me.cbW71.Tag = "71"
        Me.cbW71.Text = "71"
        Me.cbW71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW70
        '
        Me.cbW70.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW70.ContextMenu = Me.ContextMenu1
        Me.cbW70.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW70.Location = New System.Drawing.Point(12, 16)
        Me.cbW70.Name = "cbW70"
        Me.cbW70.Size = New System.Drawing.Size(40, 40)
        Me.cbW70.TabIndex = 60
        Me.cbW70.TabStop = False
        Me.cbW70.Tag = "70"
        Me.cbW70.Text = "70"
        Me.cbW70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbEbene6
        '
        Me.gbEbene6.Controls.Add(Me.cbW69)
        Me.gbEbene6.Controls.Add(Me.cbW68)
        Me.gbEbene6.Controls.Add(Me.cbW67)
        Me.gbEbene6.Controls.Add(Me.cbW66)
        Me.gbEbene6.Controls.Add(Me.cbW65)
        Me.gbEbene6.Controls.Add(Me.cbW64)
        Me.gbEbene6.Controls.Add(Me.cbW63)
        Me.gbEbene6.Controls.Add(Me.cbW62)
        Me.gbEbene6.Controls.Add(Me.cbW61)
        Me.gbEbene6.Controls.Add(Me.cbW60)
        Me.gbEbene6.Location = New System.Drawing.Point(16, 392)
        Me.gbEbene6.Name = "gbEbene6"
        Me.gbEbene6.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene6.TabIndex = 24
        Me.gbEbene6.TabStop = False
        Me.gbEbene6.Text = "Ebene6"
        '
        'cbW69
        '
        Me.cbW69.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW69.ContextMenu = Me.ContextMenu1
        Me.cbW69.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW69.Location = New System.Drawing.Point(444, 16)
        Me.cbW69.Name = "cbW69"
        Me.cbW69.Size = New System.Drawing.Size(40, 40)
        Me.cbW69.TabIndex = 69
        Me.cbW69.TabStop = False
        Me.cbW69.Tag = "69"
        Me.cbW69.Text = "69"
        Me.cbW69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW68
        '
        Me.cbW68.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW68.BackColor = System.Drawing.SystemColors.Control
        Me.cbW68.ContextMenu = Me.ContextMenu1
        Me.cbW68.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW68.Location = New System.Drawing.Point(396, 16)
        Me.cbW68.Name = "cbW68"
        Me.cbW68.Size = New System.Drawing.Size(40, 40)
        Me.cbW68.TabIndex = 68
        Me.cbW68.TabStop = False
        Me.cbW68.Tag = "68"
        Me.cbW68.Text = "68"
        Me.cbW68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW68.UseVisualStyleBackColor = False
        '
        'cbW67
        '
        Me.cbW67.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW67.BackColor = System.Drawing.SystemColors.Control
        Me.cbW67.ContextMenu = Me.ContextMenu1
        Me.cbW67.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW67.Location = New System.Drawing.Point(348, 16)
        Me.cbW67.Name = "cbW67"
        Me.cbW67.Size = New System.Drawing.Size(40, 40)
        Me.cbW67.TabIndex = 67
        Me.cbW67.TabStop = False
        Me.cbW67.Tag = "67"
        Me.cbW67.Text = "67"
        Me.cbW67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW67.UseVisualStyleBackColor = False
        '
        'cbW66
        '
        Me.cbW66.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW66.ContextMenu = Me.ContextMenu1
        Me.cbW66.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW66.Location = New System.Drawing.Point(300, 16)
        Me.cbW66.Name = "cbW66"
        Me.cbW66.Size = New System.Drawing.Size(40, 40)
        Me.cbW66.TabIndex = 66
        Me.cbW66.TabStop = False
        Me.cbW66.Tag = "66"
        Me.cbW66.Text = "66"
        Me.cbW66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW65
        '
        Me.cbW65.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW65.ContextMenu = Me.ContextMenu1
        Me.cbW65.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW65.Location = New System.Drawing.Point(252, 16)
        Me.cbW65.Name = "cbW65"
        Me.cbW65.Size = New System.Drawing.Size(40, 40)
        Me.cbW65.TabIndex = 65
        Me.cbW65.TabStop = False
        Me.cbW65.Tag = "65"
        Me.cbW65.Text = "65"
        Me.cbW65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW64
        '
        Me.cbW64.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW64.ContextMenu = Me.ContextMenu1
        Me.cbW64.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW64.Location = New System.Drawing.Point(204, 16)
        Me.cbW64.Name = "cbW64"
        Me.cbW64.Size = New System.Drawing.Size(40, 40)
        Me.cbW64.TabIndex = 64
        Me.cbW64.TabStop = False
        Me.cbW64.Tag = "64"
        Me.cbW64.Text = "64"
        Me.cbW64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW63
        '
        Me.cbW63.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW63.ContextMenu = Me.ContextMenu1
        Me.cbW63.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW63.Location = New System.Drawing.Point(156, 16)
        Me.cbW63.Name = "cbW63"
        Me.cbW63.Size = New System.Drawing.Size(40, 40)
        Me.cbW63.TabIndex = VellanoVersion
        Me.cbW63.TabStop = False
        Me.cbW63.Tag = "63"
        Me.cbW63.Text = "63"
        Me.cbW63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW62
        '
        Me.cbW62.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW62.ContextMenu = Me.ContextMenu1
        Me.cbW62.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW62.Location = New System.Drawing.Point(108, 16)
        Me.cbW62.Name = "cbW62"
        Me.cbW62.Size = New System.Drawing.Size(40, 40)
        Me.cbW62.TabIndex = 62
        Me.cbW62.TabStop = False
        Me.cbW62.Tag = "62"
        Me.cbW62.Text = "62"
        Me.cbW62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW61
        '
        Me.cbW61.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW61.ContextMenu = Me.ContextMenu1
        Me.cbW61.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW61.Location = New System.Drawing.Point(60, 16)
        Me.cbW61.Name = "cbW61"
        Me.cbW61.Size = New System.Drawing.Size(40, 40)
        Me.cbW61.TabIndex = 61
        Me.cbW61.TabStop = False
        Me.cbW61.Tag = "61"
        Me.cbW61.Text = "61"
        Me.cbW61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW60
        '
        Me.cbW60.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW60.ContextMenu = Me.ContextMenu1
        Me.cbW60.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW60.Location = New System.Drawing.Point(12, 16)
        Me.cbW60.Name = "cbW60"
        Me.cbW60.Size = New System.Drawing.Size(40, 40)
        Me.cbW60.TabIndex = 60
        Me.cbW60.TabStop = False
        Me.cbW60.Tag = "60"
        Me.cbW60.Text = "60"
        Me.cbW60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbEbene5
        '
        Me.gbEbene5.Controls.Add(Me.cbW59)
        Me.gbEbene5.Controls.Add(Me.cbW58)
        Me.gbEbene5.Controls.Add(Me.cbW57)
        Me.gbEbene5.Controls.Add(Me.cbW56)
        Me.gbEbene5.Controls.Add(Me.cbW55)
        Me.gbEbene5.Controls.Add(Me.cbW54)
        Me.gbEbene5.Controls.Add(Me.cbW53)
        Me.gbEbene5.Controls.Add(Me.cbW52)
        Me.gbEbene5.Controls.Add(Me.cbW51)
        Me.gbEbene5.Controls.Add(Me.cbW50)
        Me.gbEbene5.Location = New System.Drawing.Point(16, 320)
        Me.gbEbene5.Name = "gbEbene5"
        Me.gbEbene5.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene5.TabIndex = 5
        Me.gbEbene5.TabStop = False
        Me.gbEbene5.Text = "Ebene5"
        '
        'cbW59
        '
        Me.cbW59.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW59.ContextMenu = Me.ContextMenu1
        Me.cbW59.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW59.Location = New System.Drawing.Point(444, 16)
        Me.cbW59.Name = "cbW59"
        Me.cbW59.Size = New System.Drawing.Size(40, 40)
        Me.cbW59.TabIndex = 59
        Me.cbW59.TabStop = False
        Me.cbW59.Tag = "59"
        Me.cbW59.Text = "59"
        Me.cbW59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW58
        '
        Me.cbW58.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW58.BackColor = System.Drawing.SystemColors.Control
        Me.cbW58.ContextMenu = Me.ContextMenu1
        Me.cbW58.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW58.Location = New System.Drawing.Point(396, 16)
        Me.cbW58.Name = "cbW58"
        Me.cbW58.Size = New System.Drawing.Size(40, 40)
        Me.cbW58.TabIndex = 58
        Me.cbW58.TabStop = False
        Me.cbW58.Tag = "58"
        Me.cbW58.Text = "58"
        Me.cbW58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW58.UseVisualStyleBackColor = False
        '
        'cbW57
        '
        Me.cbW57.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW57.BackColor = System.Drawing.SystemColors.Control
        Me.cbW57.ContextMenu = Me.ContextMenu1
        Me.cbW57.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW57.Location = New System.Drawing.Point(348, 16)
        Me.cbW57.Name = "cbW57"
        Me.cbW57.Size = New System.Drawing.Size(40, 40)
        Me.cbW57.TabIndex = 57
        Me.cbW57.TabStop = False
        Me.cbW57.Tag = "57"
        Me.cbW57.Text = "57"
        Me.cbW57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW57.UseVisualStyleBackColor = False
        '
        'cbW56
        '
        Me.cbW56.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW56.ContextMenu = Me.ContextMenu1
        Me.cbW56.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW56.Location = New System.Drawing.Point(300, 16)
        Me.cbW56.Name = "cbW56"
        Me.cbW56.Size = New System.Drawing.Size(40, 40)
        Me.cbW56.TabIndex = 56
        Me.cbW56.TabStop = False
        Me.cbW56.Tag = "56"
        Me.cbW56.Text = "56"
        Me.cbW56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW55
        '
        Me.cbW55.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW55.ContextMenu = Me.ContextMenu1
        Me.cbW55.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW55.Location = New System.Drawing.Point(252, 16)
        Me.cbW55.Name = "cbW55"
        Me.cbW55.Size = New System.Drawing.Size(40, 40)
        Me.cbW55.TabIndex = 55
        Me.cbW55.TabStop = False
        Me.cbW55.Tag = "55"
        Me.cbW55.Text = "55"
        Me.cbW55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW54
        '
        Me.cbW54.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW54.ContextMenu = Me.ContextMenu1
        Me.cbW54.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW54.Location = New System.Drawing.Point(204, 16)
        Me.cbW54.Name = "cbW54"
        Me.cbW54.Size = New System.Drawing.Size(40, 40)
        Me.cbW54.TabIndex = 54
        Me.cbW54.TabStop = False
        Me.cbW54.Tag = "54"
        Me.cbW54.Text = "54"
        Me.cbW54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW53
        '
        Me.cbW53.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW53.ContextMenu = Me.ContextMenu1
        Me.cbW53.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW53.Location = New System.Drawing.Point(156, 16)
        Me.cbW53.Name = "cbW53"
        Me.cbW53.Size = New System.Drawing.Size(40, 40)
        Me.cbW53.TabIndex = 53
        Me.cbW53.TabStop = False
        Me.cbW53.Tag = "53"
        Me.cbW53.Text = "53"
        Me.cbW53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW52
        '
        Me.cbW52.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW52.ContextMenu = Me.ContextMenu1
        Me.cbW52.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW52.Location = New System.Drawing.Point(108, 16)
        Me.cbW52.Name = "cbW52"
        Me.cbW52.Size = New System.Drawing.Size(40, 40)
        Me.cbW52.TabIndex = 52
        Me.cbW52.TabStop = False
        Me.cbW52.Tag = "52"
        Me.cbW52.Text = "52"
        Me.cbW52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW51
        '
        Me.cbW51.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW51.ContextMenu = Me.ContextMenu1
        Me.cbW51.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW51.Location = New System.Drawing.Point(60, 16)
        Me.cbW51.Name = "cbW51"
        Me.cbW51.Size = New System.Drawing.Size(40, 40)
        Me.cbW51.TabIndex = 51
        Me.cbW51.TabStop = False
        Me.cbW51.Tag = "51"
        Me.cbW51.Text = "51"
        Me.cbW51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW50
        '
        Me.cbW50.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW50.ContextMenu = Me.ContextMenu1
        Me.cbW50.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW50.Location = New System.Drawing.Point(12, 16)
        Me.cbW50.Name = "cbW50"
        Me.cbW50.Size = New System.Drawing.Size(40, 40)
        Me.cbW50.TabIndex = 50
        Me.cbW50.TabStop = False
        Me.cbW50.Tag = "50"
        Me.cbW50.Text = "50"
        Me.cbW50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbEbene4
        '
        Me.gbEbene4.Controls.Add(Me.cbW49)
        Me.gbEbene4.Controls.Add(Me.cbW48)
        Me.gbEbene4.Controls.Add(Me.cbW47)
        Me.gbEbene4.Controls.Add(Me.cbW46)
        Me.gbEbene4.Controls.Add(Me.cbW45)
        Me.gbEbene4.Controls.Add(Me.cbW44)
        Me.gbEbene4.Controls.Add(Me.cbW43)
        Me.gbEbene4.Controls.Add(Me.cbW42)
        Me.gbEbene4.Controls.Add(Me.cbW41)
        Me.gbEbene4.Controls.Add(Me.cbW40)
        Me.gbEbene4.Location = New System.Drawing.Point(16, 248)
        Me.gbEbene4.Name = "gbEbene4"
        Me.gbEbene4.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene4.TabIndex = 4
        Me.gbEbene4.TabStop = False
        Me.gbEbene4.Text = "Ebene4"
        '
        'cbW49
        '
        Me.cbW49.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW49.ContextMenu = Me.ContextMenu1
        Me.cbW49.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW49.Location = New System.Drawing.Point(444, 16)
        Me.cbW49.Name = "cbW49"
        Me.cbW49.Size = New System.Drawing.Size(40, 40)
        Me.cbW49.TabIndex = 49
        Me.cbW49.TabStop = False
        Me.cbW49.Tag = "49"
        Me.cbW49.Text = "49"
        Me.cbW49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW48
        '
        Me.cbW48.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW48.BackColor = System.Drawing.SystemColors.Control
        Me.cbW48.ContextMenu = Me.ContextMenu1
        Me.cbW48.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW48.Location = New System.Drawing.Point(396, 16)
        Me.cbW48.Name = "cbW48"
        Me.cbW48.Size = New System.Drawing.Size(40, 40)
        Me.cbW48.TabIndex = 48
        Me.cbW48.TabStop = False
        Me.cbW48.Tag = "48"
        Me.cbW48.Text = "48"
        Me.cbW48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW48.UseVisualStyleBackColor = False
        '
        'cbW47
        '
        Me.cbW47.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW47.BackColor = System.Drawing.SystemColors.Control
        Me.cbW47.ContextMenu = Me.ContextMenu1
        Me.cbW47.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW47.Location = New System.Drawing.Point(348, 16)
        Me.cbW47.Name = "cbW47"
        Me.cbW47.Size = New System.Drawing.Size(40, 40)
        Me.cbW47.TabIndex = 47
        Me.cbW47.TabStop = False
        Me.cbW47.Tag = "47"
        Me.cbW47.Text = "47"
        Me.cbW47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW47.UseVisualStyleBackColor = False
        '
        'cbW46
        '
        Me.cbW46.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW46.ContextMenu = Me.ContextMenu1
        Me.cbW46.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW46.Location = New System.Drawing.Point(300, 16)
        Me.cbW46.Name = "cbW46"
        Me.cbW46.Size = New System.Drawing.Size(40, 40)
        Me.cbW46.TabIndex = 46
        Me.cbW46.TabStop = False
        Me.cbW46.Tag = "46"
        Me.cbW46.Text = "46"
        Me.cbW46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW45
        '
        Me.cbW45.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW45.ContextMenu = Me.ContextMenu1
        Me.cbW45.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW45.Location = New System.Drawing.Point(252, 16)
        Me.cbW45.Name = "cbW45"
        Me.cbW45.Size = New System.Drawing.Size(40, 40)
        Me.cbW45.TabIndex = 45
        Me.cbW45.TabStop = False
        Me.cbW45.Tag = "45"
        Me.cbW45.Text = "45"
        Me.cbW45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW44
        '
        Me.cbW44.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW44.ContextMenu = Me.ContextMenu1
        Me.cbW44.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW44.Location = New System.Drawing.Point(204, 16)
        Me.cbW44.Name = "cbW44"
        Me.cbW44.Size = New System.Drawing.Size(40, 40)
        Me.cbW44.TabIndex = 44
        Me.cbW44.TabStop = False
        Me.cbW44.Tag = "44"
        Me.cbW44.Text = "44"
        Me.cbW44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW43
        '
        Me.cbW43.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW43.ContextMenu = Me.ContextMenu1
        Me.cbW43.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW43.Location = New System.Drawing.Point(156, 16)
        Me.cbW43.Name = "cbW43"
        Me.cbW43.Size = New System.Drawing.Size(40, 40)
        Me.cbW43.TabIndex = 43
        Me.cbW43.TabStop = False
        Me.cbW43.Tag = "43"
        Me.cbW43.Text = "43"
        Me.cbW43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW42
        '
        Me.cbW42.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW42.ContextMenu = Me.ContextMenu1
        Me.cbW42.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW42.Location = New System.Drawing.Point(108, 16)
        Me.cbW42.Name = "cbW42"
        Me.cbW42.Size = New System.Drawing.Size(40, 40)
        Me.cbW42.TabIndex = 42
        Me.cbW42.TabStop = False
        Me.cbW42.Tag = "42"
        Me.cbW42.Text = "42"
        Me.cbW42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW41
        '
        Me.cbW41.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW41.ContextMenu = Me.ContextMenu1
        Me.cbW41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW41.Location = New System.Drawing.Point(60, 16)
        Me.cbW41.Name = "cbW41"
        Me.cbW41.Size = New System.Drawing.Size(40, 40)
        Me.cbW41.TabIndex = 41
        Me.cbW41.TabStop = False
        Me.cbW41.Tag = "41"
        Me.cbW41.Text = "41"
        Me.cbW41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW40
        '
        Me.cbW40.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW40.ContextMenu = Me.ContextMenu1
        Me.cbW40.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW40.Location = New System.Drawing.Point(12, 16)
        Me.cbW40.Name = "cbW40"
        Me.cbW40.Size = New System.Drawing.Size(40, 40)
        Me.cbW40.TabIndex = 40
        Me.cbW40.TabStop = False
        Me.cbW40.Tag = "40"
        Me.cbW40.Text = "40"
        Me.cbW40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbEbene3
        '
        Me.gbEbene3.Controls.Add(Me.cbW39)
        Me.gbEbene3.Controls.Add(Me.cbW38)
        Me.gbEbene3.Controls.Add(Me.cbW37)
        Me.gbEbene3.Controls.Add(Me.cbW36)
        Me.gbEbene3.Controls.Add(Me.cbW35)
        Me.gbEbene3.Controls.Add(Me.cbW34)
        Me.gbEbene3.Controls.Add(Me.cbW33)
        Me.gbEbene3.Controls.Add(Me.cbW32)
        Me.gbEbene3.Controls.Add(Me.cbW31)
        Me.gbEbene3.Controls.Add(Me.cbW30)
        Me.gbEbene3.Location = New System.Drawing.Point(16, 176)
        Me.gbEbene3.Name = "gbEbene3"
        Me.gbEbene3.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene3.TabIndex = 3
        Me.gbEbene3.TabStop = False
        Me.gbEbene3.Text = "Ebene3"
        '
        'cbW39
        '
        Me.cbW39.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW39.ContextMenu = Me.ContextMenu1
        Me.cbW39.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW39.Location = New System.Drawing.Point(444, 16)
        Me.cbW39.Name = "cbW39"
        Me.cbW39.Size = New System.Drawing.Size(40, 40)
        Me.cbW39.TabIndex = 39
        Me.cbW39.TabStop = False
        Me.cbW39.Tag = "39"
        Me.cbW39.Text = "39"
        Me.cbW39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW38
        '
        Me.cbW38.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW38.BackColor = System.Drawing.SystemColors.Control
        Me.cbW38.ContextMenu = Me.ContextMenu1
        Me.cbW38.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW38.Location = New System.Drawing.Point(396, 16)
        Me.cbW38.Name = "cbW38"
        Me.cbW38.Size = New System.Drawing.Size(40, 40)
        Me.cbW38.TabIndex = 38
        Me.cbW38.TabStop = False
        Me.cbW38.Tag = "38"
        Me.cbW38.Text = "38"
        Me.cbW38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW38.UseVisualStyleBackColor = False
        '
        'cbW37
        '
        Me.cbW37.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW37.BackColor = System.Drawing.SystemColors.Control
        Me.cbW37.ContextMenu = Me.ContextMenu1
        Me.cbW37.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW37.Location = New System.Drawing.Point(348, 16)
        Me.cbW37.Name = "cbW37"
        Me.cbW37.Size = New System.Drawing.Size(40, 40)
        Me.cbW37.TabIndex = 37
        Me.cbW37.TabStop = False
        Me.cbW37.Tag = "37"
        Me.cbW37.Text = "37"
        Me.cbW37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW37.UseVisualStyleBackColor = False
        '
        'cbW36
        '
        Me.cbW36.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW36.ContextMenu = Me.ContextMenu1
        Me.cbW36.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW36.Location = New System.Drawing.Point(300, 16)
        Me.cbW36.Name = "cbW36"
        Me.cbW36.Size = New System.Drawing.Size(40, 40)
        Me.cbW36.TabIndex = 36
        Me.cbW36.TabStop = False
        Me.cbW36.Tag = "36"
        Me.cbW36.Text = "36"
        Me.cbW36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW35
        '
        Me.cbW35.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW35.ContextMenu = Me.ContextMenu1
        Me.cbW35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW35.Location = New System.Drawing.Point(252, 16)
        Me.cbW35.Name = "cbW35"
        Me.cbW35.Size = New System.Drawing.Size(40, 40)
        Me.cbW35.TabIndex = 35
        Me.cbW35.TabStop = False
        Me.cbW35.Tag = "35"
        Me.cbW35.Text = "35"
        Me.cbW35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW34
        '
        Me.cbW34.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW34.ContextMenu = Me.ContextMenu1
        Me.cbW34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW34.Location = New System.Drawing.Point(204, 16)
        Me.cbW34.Name = "cbW34"
        Me.cbW34.Size = New System.Drawing.Size(40, 40)
        Me.cbW34.TabIndex = 34
        Me.cbW34.TabStop = False
        Me.cbW34.Tag = "34"
        Me.cbW34.Text = "34"
        Me.cbW34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW33
        '
        Me.cbW33.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW33.ContextMenu = Me.ContextMenu1
        Me.cbW33.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW33.Location = New System.Drawing.Point(156, 16)
        Me.cbW33.Name = "cbW33"
        Me.cbW33.Size = New System.Drawing.Size(40, 40)
        Me.cbW33.TabIndex = 33
        Me.cbW33.TabStop = False
        Me.cbW33.Tag = "33"
        Me.cbW33.Text = "33"
        Me.cbW33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW32
        '
        Me.cbW32.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW32.ContextMenu = Me.ContextMenu1
        Me.cbW32.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW32.Location = New System.Drawing.Point(108, 16)
        Me.cbW32.Name = "cbW32"
        Me.cbW32.Size = New System.Drawing.Size(40, 40)
        Me.cbW32.TabIndex = 32
        Me.cbW32.TabStop = False
        Me.cbW32.Tag = "32"
        Me.cbW32.Text = "32"
        Me.cbW32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW31
        '
        Me.cbW31.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW31.ContextMenu = Me.ContextMenu1
        Me.cbW31.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW31.Location = New System.Drawing.Point(60, 16)
        Me.cbW31.Name = "cbW31"
        Me.cbW31.Size = New System.Drawing.Size(40, 40)
        Me.cbW31.TabIndex = 31
        Me.cbW31.TabStop = False
        Me.cbW31.Tag = "31"
        Me.cbW31.Text = "31"
        Me.cbW31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW30
        '
        Me.cbW30.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW30.ContextMenu = Me.ContextMenu1
        Me.cbW30.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW30.Location = New System.Drawing.Point(12, 16)
        Me.cbW30.Name = "cbW30"
        Me.cbW30.Size = New System.Drawing.Size(40, 40)
        Me.cbW30.TabIndex = BuildDay
        Me.cbW30.TabStop = False
        Me.cbW30.Tag = "30"
        Me.cbW30.Text = "30"
        Me.cbW30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbStatus
        '
        Me.tbStatus.BackColor = System.Drawing.SystemColors.Control
        Me.tbStatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbStatus.Location = New System.Drawing.Point(220, 12)
        Me.tbStatus.Name = "tbStatus"
        Me.tbStatus.ReadOnly = True
        Me.tbStatus.Size = New System.Drawing.Size(120, 20)
        Me.tbStatus.TabIndex = 23
        Me.tbStatus.TabStop = False
        Me.tbStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbEbene2
        '
        Me.gbEbene2.Controls.Add(Me.cbW29)
        Me.gbEbene2.Controls.Add(Me.cbW28)
        Me.gbEbene2.Controls.Add(Me.cbW27)
        Me.gbEbene2.Controls.Add(Me.cbW26)
        Me.gbEbene2.Controls.Add(Me.cbW25)
        Me.gbEbene2.Controls.Add(Me.cbW24)
        Me.gbEbene2.Controls.Add(Me.cbW23)
        Me.gbEbene2.Controls.Add(Me.cbW22)
        Me.gbEbene2.Controls.Add(Me.cbW21)
        Me.gbEbene2.Controls.Add(Me.cbW20)
        Me.gbEbene2.Location = New System.Drawing.Point(16, 104)
        Me.gbEbene2.Name = "gbEbene2"
        Me.gbEbene2.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene2.TabIndex = 2
        Me.gbEbene2.TabStop = False
        Me.gbEbene2.Text = "Ebene2"
        '
        'cbW29
        '
        Me.cbW29.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW29.ContextMenu = Me.ContextMenu1
        Me.cbW29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW29.Location = New System.Drawing.Point(444, 16)
        Me.cbW29.Name = "cbW29"
        Me.cbW29.Size = New System.Drawing.Size(40, 40)
        Me.cbW29.TabIndex = 29
        Me.cbW29.TabStop = False
        Me.cbW29.Tag = "29"
        Me.cbW29.Text = "29"
        Me.cbW29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW28
        '
        Me.cbW28.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW28.BackColor = System.Drawing.SystemColors.Control
        Me.cbW28.ContextMenu = Me.ContextMenu1
        Me.cbW28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW28.Location = New System.Drawing.Point(396, 16)
        Me.cbW28.Name = "cbW28"
        Me.cbW28.Size = New System.Drawing.Size(40, 40)
        Me.cbW28.TabIndex = 28
        Me.cbW28.TabStop = False
        Me.cbW28.Tag = "28"
        Me.cbW28.Text = "28"
        Me.cbW28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW28.UseVisualStyleBackColor = False
        '
        'cbW27
        '
        Me.cbW27.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW27.BackColor = System.Drawing.SystemColors.Control
        Me.cbW27.ContextMenu = Me.ContextMenu1
        Me.cbW27.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW27.Location = New System.Drawing.Point(348, 16)
        Me.cbW27.Name = "cbW27"
        Me.cbW27.Size = New System.Drawing.Size(40, 40)
        Me.cbW27.TabIndex = 27
        Me.cbW27.TabStop = False
        Me.cbW27.Tag = "27"
        Me.cbW27.Text = "27"
        Me.cbW27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW27.UseVisualStyleBackColor = False
        '
        'cbW26
        '
        Me.cbW26.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW26.ContextMenu = Me.ContextMenu1
        Me.cbW26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW26.Location = New System.Drawing.Point(300, 16)
        Me.cbW26.Name = "cbW26"
        Me.cbW26.Size = New System.Drawing.Size(40, 40)
        Me.cbW26.TabIndex = 26
        Me.cbW26.TabStop = False
        Me.cbW26.Tag = "26"
        Me.cbW26.Text = "26"
        Me.cbW26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW25
        '
        Me.cbW25.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW25.ContextMenu = Me.ContextMenu1
        Me.cbW25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW25.Location = New System.Drawing.Point(252, 16)
        Me.cbW25.Name = "cbW25"
        Me.cbW25.Size = New System.Drawing.Size(40, 40)
        Me.cbW25.TabIndex = 25
        Me.cbW25.TabStop = False
        Me.cbW25.Tag = "25"
        Me.cbW25.Text = "25"
        Me.cbW25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW24
        '
        Me.cbW24.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW24.ContextMenu = Me.ContextMenu1
        Me.cbW24.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW24.Location = New System.Drawing.Point(204, 16)
        Me.cbW24.Name = "cbW24"
        Me.cbW24.Size = New System.Drawing.Size(40, 40)
        Me.cbW24.TabIndex = 24
        Me.cbW24.TabStop = False
        Me.cbW24.Tag = "24"
        Me.cbW24.Text = "24"
        Me.cbW24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW23
        '
        Me.cbW23.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW23.ContextMenu = Me.ContextMenu1
        Me.cbW23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW23.Location = New System.Drawing.Point(156, 16)
        Me.cbW23.Name = "cbW23"
        Me.cbW23.Size = New System.Drawing.Size(40, 40)
        Me.cbW23.TabIndex = 23
        Me.cbW23.TabStop = False
        Me.cbW23.Tag = "23"
        Me.cbW23.Text = "23"
        Me.cbW23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW22
        '
        Me.cbW22.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW22.ContextMenu = Me.ContextMenu1
        Me.cbW22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW22.Location = New System.Drawing.Point(108, 16)
        Me.cbW22.Name = "cbW22"
        Me.cbW22.Size = New System.Drawing.Size(40, 40)
        Me.cbW22.TabIndex = 22
        Me.cbW22.TabStop = False
        Me.cbW22.Tag = "22"
        Me.cbW22.Text = "22"
        Me.cbW22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW21
        '
        Me.cbW21.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW21.ContextMenu = Me.ContextMenu1
        Me.cbW21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW21.Location = New System.Drawing.Point(60, 16)
        Me.cbW21.Name = "cbW21"
        Me.cbW21.Size = New System.Drawing.Size(40, 40)
        Me.cbW21.TabIndex = 21
        Me.cbW21.TabStop = False
        Me.cbW21.Tag = "21"
        Me.cbW21.Text = "21"
        Me.cbW21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW20
        '
        Me.cbW20.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW20.ContextMenu = Me.ContextMenu1
        Me.cbW20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW20.Location = New System.Drawing.Point(12, 16)
        Me.cbW20.Name = "cbW20"
        Me.cbW20.Size = New System.Drawing.Size(40, 40)
        Me.cbW20.TabIndex = 20
        Me.cbW20.TabStop = False
        Me.cbW20.Tag = "20"
        Me.cbW20.Text = "20"
        Me.cbW20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbStatus
        '
        Me.lbStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbStatus.Location = New System.Drawing.Point(180, 12)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(40, 20)
        Me.lbStatus.TabIndex = 22
        Me.lbStatus.Text = "Status:"
        Me.lbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbEbene1
        '
        Me.gbEbene1.Controls.Add(Me.cbW19)
        Me.gbEbene1.Controls.Add(Me.cbW18)
        Me.gbEbene1.Controls.Add(Me.cbW17)
        Me.gbEbene1.Controls.Add(Me.cbW16)
        Me.gbEbene1.Controls.Add(Me.cbW15)
        Me.gbEbene1.Controls.Add(Me.cbW14)
        Me.gbEbene1.Controls.Add(Me.cbW13)
        Me.gbEbene1.Controls.Add(Me.cbW12)
        Me.gbEbene1.Controls.Add(Me.cbW11)
        Me.gbEbene1.Controls.Add(Me.cbW10)
        Me.gbEbene1.Location = New System.Drawing.Point(16, 32)
        Me.gbEbene1.Name = "gbEbene1"
        Me.gbEbene1.Size = New System.Drawing.Size(496, 66)
        Me.gbEbene1.TabIndex = 1
        Me.gbEbene1.TabStop = False
        Me.gbEbene1.Text = "Ebene1"
        '
        'cbW19
        '
        Me.cbW19.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW19.ContextMenu = Me.ContextMenu1
        Me.cbW19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW19.Location = New System.Drawing.Point(444, 16)
        Me.cbW19.Name = "cbW19"
        Me.cbW19.Size = New System.Drawing.Size(40, 40)
        Me.cbW19.TabIndex = 19
        Me.cbW19.TabStop = False
        Me.cbW19.Tag = "19"
        Me.cbW19.Text = "19"
        Me.cbW19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW18
        '
        Me.cbW18.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW18.BackColor = System.Drawing.SystemColors.Control
        Me.cbW18.ContextMenu = Me.ContextMenu1
        Me.cbW18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW18.Location = New System.Drawing.Point(396, 16)
        Me.cbW18.Name = "cbW18"
        Me.cbW18.Size = New System.Drawing.Size(40, 40)
        Me.cbW18.TabIndex = 18
        Me.cbW18.TabStop = False
        Me.cbW18.Tag = "18"
        Me.cbW18.Text = "18"
        Me.cbW18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW18.UseVisualStyleBackColor = False
        '
        'cbW17
        '
        Me.cbW17.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW17.BackColor = System.Drawing.SystemColors.Control
        Me.cbW17.ContextMenu = Me.ContextMenu1
        Me.cbW17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW17.Location = New System.Drawing.Point(348, 16)
        Me.cbW17.Name = "cbW17"
        Me.cbW17.Size = New System.Drawing.Size(40, 40)
        Me.cbW17.TabIndex = 17
        Me.cbW17.TabStop = False
        Me.cbW17.Tag = "17"
        Me.cbW17.Text = "17"
        Me.cbW17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cbW17.UseVisualStyleBackColor = False
        '
        'cbW16
        '
        Me.cbW16.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW16.ContextMenu = Me.ContextMenu1
        Me.cbW16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW16.Location = New System.Drawing.Point(300, 16)
        Me.cbW16.Name = "cbW16"
        Me.cbW16.Size = New System.Drawing.Size(40, 40)
        Me.cbW16.TabIndex = 16
        Me.cbW16.TabStop = False
        Me.cbW16.Tag = "16"
        Me.cbW16.Text = "16"
        Me.cbW16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW15
        '
        Me.cbW15.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW15.ContextMenu = Me.ContextMenu1
        Me.cbW15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW15.Location = New System.Drawing.Point(252, 16)
        Me.cbW15.Name = "cbW15"
        Me.cbW15.Size = New System.Drawing.Size(40, 40)
        Me.cbW15.TabIndex = 15
        Me.cbW15.TabStop = False
        Me.cbW15.Tag = "15"
        Me.cbW15.Text = "15"
        Me.cbW15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW14
        '
        Me.cbW14.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW14.ContextMenu = Me.ContextMenu1
        Me.cbW14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW14.Location = New System.Drawing.Point(204, 16)
        Me.cbW14.Name = "cbW14"
        Me.cbW14.Size = New System.Drawing.Size(40, 40)
        Me.cbW14.TabIndex = 14
        Me.cbW14.TabStop = False
        Me.cbW14.Tag = "14"
        Me.cbW14.Text = "14"
        Me.cbW14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW13
        '
        Me.cbW13.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW13.ContextMenu = Me.ContextMenu1
        Me.cbW13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW13.Location = New System.Drawing.Point(156, 16)
        Me.cbW13.Name = "cbW13"
        Me.cbW13.Size = New System.Drawing.Size(40, 40)
        Me.cbW13.TabIndex = 13
        Me.cbW13.TabStop = False
        Me.cbW13.Tag = "13"
        Me.cbW13.Text = "13"
        Me.cbW13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW12
        '
        Me.cbW12.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW12.ContextMenu = Me.ContextMenu1
        Me.cbW12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW12.Location = New System.Drawing.Point(108, 16)
        Me.cbW12.Name = "cbW12"
        Me.cbW12.Size = New System.Drawing.Size(40, 40)
        Me.cbW12.TabIndex = 12
        Me.cbW12.TabStop = False
        Me.cbW12.Tag = "12"
        Me.cbW12.Text = "12"
        Me.cbW12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW11
        '
        Me.cbW11.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW11.ContextMenu = Me.ContextMenu1
        Me.cbW11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW11.Location = New System.Drawing.Point(60, 16)
        Me.cbW11.Name = "cbW11"
        Me.cbW11.Size = New System.Drawing.Size(40, 40)
        Me.cbW11.TabIndex = 11
        Me.cbW11.TabStop = False
        Me.cbW11.Tag = "11"
        Me.cbW11.Text = "11"
        Me.cbW11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbW10
        '
        Me.cbW10.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbW10.ContextMenu = Me.ContextMenu1
        Me.cbW10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbW10.Location = New System.Drawing.Point(12, 16)
        Me.cbW10.Name = "cbW10"
        Me.cbW10.Size = New System.Drawing.Size(40, 40)
        Me.cbW10.TabIndex = MINWAHL
        Me.cbW10.TabStop = False
        Me.cbW10.Tag = "10"
        Me.cbW10.Text = "10"
        Me.cbW10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxPort
        '
        Me.cbxPort.Location = New System.Drawing.Point(272, 6)
        Me.cbxPort.Name = "cbxPort"
        Me.cbxPort.Size = New System.Drawing.Size(80, 21)
        Me.cbxPort.TabIndex = 18
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'gbControl
        '
        Me.gbControl.Controls.Add(Me.btHWCfg)
        Me.gbControl.Controls.Add(Me.btDoExpert)
        Me.gbControl.Controls.Add(Me.cbxExpert)
        Me.gbControl.Controls.Add(Me.btMXleft)
        Me.gbControl.Controls.Add(Me.btKippenReverse)
        Me.gbControl.Controls.Add(Me.btReibrolle)
        Me.gbControl.Controls.Add(Me.btMYup)
        Me.gbControl.Controls.Add(Me.btMYdown)
        Me.gbControl.Controls.Add(Me.btGotoAusgabe)
        Me.gbControl.Controls.Add(Me.btGotoVorausgabeDX)
        Me.gbControl.Controls.Add(Me.btProduktHolen)
        Me.gbControl.Controls.Add(Me.btMXright)
        Me.gbControl.Controls.Add(Me.btLightOn)
        Me.gbControl.Controls.Add(Me.btLightOff)
        Me.gbControl.Controls.Add(Me.btKippenFront)
        Me.gbControl.Controls.Add(Me.btInputs)
        Me.gbControl.Controls.Add(Me.btGotoSelection)
        Me.gbControl.Controls.Add(Me.btResetXY)
        Me.gbControl.Controls.Add(Me.btPendelLeft)
        Me.gbControl.Controls.Add(Me.btPendelRight)
        Me.gbControl.Controls.Add(Me.btShutterClose)
        Me.gbControl.Controls.Add(Me.btShutterOpen)
        Me.gbControl.Controls.Add(Me.btKippenBack)
        Me.gbControl.Controls.Add(Me.btRondelOpen)
        Me.gbControl.Controls.Add(Me.btRondelClose)
        Me.gbControl.Controls.Add(Me.btPoll)
        Me.gbControl.Controls.Add(Me.btOC)
        Me.gbControl.Controls.Add(Me.btHWT)
        Me.gbControl.Location = New System.Drawing.Point(552, 208)
        Me.gbControl.Name = "gbControl"
        Me.gbControl.Size = New System.Drawing.Size(336, 440)
        Me.gbControl.TabIndex = 19
        Me.gbControl.TabStop = False
        Me.gbControl.Text = "Test"
        '
        'btHWCfg
        '
        Me.btHWCfg.Location = New System.Drawing.Point(256, 344)
        Me.btHWCfg.Name = "btHWCfg"
        Me.btHWCfg.Size = New System.Drawing.Size(72, 23)
        Me.btHWCfg.TabIndex = 58
        Me.btHWCfg.Text = "HWConfig"
        '
        'btDoExpert
        '
        Me.btDoExpert.Enabled = False
        Me.btDoExpert.Location = New System.Drawing.Point(232, 244)
        Me.btDoExpert.Name = "btDoExpert"
        Me.btDoExpert.Size = New System.Drawing.Size(88, 23)
        Me.btDoExpert.TabIndex = 57
        Me.btDoExpert.Text = "Ausführen"
        Me.btDoExpert.Visible = False
        '
        'cbxExpert
        '
        Me.cbxExpert.Enabled = False
        Me.cbxExpert.Location = New System.Drawing.Point(16, 244)
        Me.cbxExpert.Name = "cbxExpert"
        Me.cbxExpert.Size = New System.Drawing.Size(200, 21)
        Me.cbxExpert.TabIndex = 56
        Me.cbxExpert.Visible = False
        '
        'btMXleft
        '
        Me.btMXleft.Location = New System.Drawing.Point(8, 312)
        Me.btMXleft.Name = "btMXleft"
        Me.btMXleft.Size = New System.Drawing.Size(152, 23)
        Me.btMXleft.TabIndex = 55
        Me.btMXleft.Text = "MX_links"
        '
        'btKippenReverse
        '
        Me.btKippenReverse.Location = New System.Drawing.Point(8, 112)
        Me.btKippenReverse.Name = "btKippenReverse"
        Me.btKippenReverse.Size = New System.Drawing.Size(152, 23)
        Me.btKippenReverse.TabIndex = 53
        Me.btKippenReverse.Text = "Kippen reverse"
        '
        'btReibrolle
        '
        Me.btReibrolle.Location = New System.Drawing.Point(176, 112)
        Me.btReibrolle.Name = "btReibrolle"
        Me.btReibrolle.Size = New System.Drawing.Size(152, 23)
        Me.btReibrolle.TabIndex = 52
        Me.btReibrolle.Text = "Reibrolle"
        '
        'btMYup
        '
        Me.btMYup.Location = New System.Drawing.Point(176, 280)
        Me.btMYup.Name = "btMYup"
        Me.btMYup.Size = New System.Drawing.Size(152, 23)
        Me.btMYup.TabIndex = 51
        Me.btMYup.Text = "MY_hoch"
        '
        'btMYdown
        '
        Me.btMYdown.Location = New System.Drawing.Point(8, 280)
        Me.btMYdown.Name = "btMYdown"
        Me.btMYdown.Size = New System.Drawing.Size(152, 23)
        Me.btMYdown.TabIndex = 50
        Me.btMYdown.Text = "MY_runter"
        '
        'btGotoAusgabe
        '
        Me.btGotoAusgabe.Location = New System.Drawing.Point(176, 408)
        Me.btGotoAusgabe.Name = "btGotoAusgabe"
        Me.btGotoAusgabe.Size = New System.Drawing.Size(152, 23)
        Me.btGotoAusgabe.TabIndex = 49
        Me.btGotoAusgabe.Text = "Fahre zu Ausgabe"
        '
        'btGotoVorausgabeDX
        '
        Me.btGotoVorausgabeDX.ContextMenu = Me.ContextMenu1
        Me.btGotoVorausgabeDX.Location = New System.Drawing.Point(8, 408)
        Me.btGotoVorausgabeDX.Name = "btGotoVorausgabeDX"
        Me.btGotoVorausgabeDX.Size = New System.Drawing.Size(152, 23)
        Me.btGotoVorausgabeDX.TabIndex = 48
        Me.btGotoVorausgabeDX.Text = "Fahre zu VorausgabeDX"
        '
        'btProduktHolen
        '
        Me.btProduktHolen.Location = New System.Drawing.Point(176, 376)
        Me.btProduktHolen.Name = "btProduktHolen"
        Me.btProduktHolen.Size = New System.Drawing.Size(152, 23)
        Me.btProduktHolen.TabIndex = 46
        Me.btProduktHolen.Text = "Produkt holen"
        '
        'btMXright
        '
        Me.btMXright.Location = New System.Drawing.Point(176, 312)
        Me.btMXright.Name = "btMXright"
        Me.btMXright.Size = New System.Drawing.Size(152, 23)
        Me.btMXright.TabIndex = 43
        Me.btMXright.Text = "MX_rechts"
        '
        'btLightOn
        '
        Me.btLightOn.Location = New System.Drawing.Point(8, 208)
        Me.btLightOn.Name = "btLightOn"
        Me.btLightOn.Size = New System.Drawing.Size(152, 23)
        Me.btLightOn.TabIndex = 42
        Me.btLightOn.Text = "Licht an"
        '
        'btLightOff
        '
        Me.btLightOff.Location = New System.Drawing.Point(176, 208)
        Me.btLightOff.Name = "btLightOff"
        Me.btLightOff.Size = New System.Drawing.Size(152, 23)
        Me.btLightOff.TabIndex = 41
        Me.btLightOff.Text = "Licht aus"
        '
        'btKippenFront
        '
        Me.btKippenFront.Location = New System.Drawing.Point(176, 80)
        Me.btKippenFront.Name = "btKippenFront"
        Me.btKippenFront.Size = New System.Drawing.Size(152, 23)
        Me.btKippenFront.TabIndex = 40
        Me.btKippenFront.Text = "Kippen vorn"
        '
        'btInputs
        '
        Me.btInputs.Location = New System.Drawing.Point(92, 16)
        Me.btInputs.Name = "btInputs"
        Me.btInputs.Size = New System.Drawing.Size(152, 23)
        Me.btInputs.TabIndex = 39
        Me.btInputs.Text = "Inputs"
        '
        'btGotoSelection
        '
        Me.btGotoSelection.ContextMenu = Me.ContextMenu1
        Me.btGotoSelection.Location = New System.Drawing.Point(8, 376)
        Me.btGotoSelection.Name = "btGotoSelection"
        Me.btGotoSelection.Size = New System.Drawing.Size(152, 23)
        Me.btGotoSelection.TabIndex = 38
        Me.btGotoSelection.Text = "Fahre zu Wahl"
        '
        'btResetXY
        '
        Me.btResetXY.Location = New System.Drawing.Point(92, 344)
        Me.btResetXY.Name = "btResetXY"
        Me.btResetXY.Size = New System.Drawing.Size(152, 23)
        Me.btResetXY.TabIndex = 37
        Me.btResetXY.Text = "ResetXY"
        '
        'btPendelLeft
        '
        Me.btPendelLeft.Location = New System.Drawing.Point(8, 48)
        Me.btPendelLeft.Name = "btPendelLeft"
        Me.btPendelLeft.Size = New System.Drawing.Size(152, 23)
        Me.btPendelLeft.TabIndex = 36
        Me.btPendelLeft.Text = "Pendel links"
        '
        'btPendelRight
        '
        Me.btPendelRight.Location = New System.Drawing.Point(176, 48)
        Me.btPendelRight.Name = "btPendelRight"
        Me.btPendelRight.Size = New System.Drawing.Size(152, 23)
        Me.btPendelRight.TabIndex = 35
        Me.btPendelRight.Text = "Pendel rechts"
        '
        'btShutterClose
        '
        Me.btShutterClose.Location = New System.Drawing.Point(8, 144)
        Me.btShutterClose.Name = "btShutterClose"
        Me.btShutterClose.Size = New System.Drawing.Size(152, 23)
        Me.btShutterClose.TabIndex = 34
        Me.btShutterClose.Text = "Shutter zu"
        '
        'btShutterOpen
        '
        Me.btShutterOpen.Location = New System.Drawing.Point(176, 144)
        Me.btShutterOpen.Name = "btShutterOpen"
        Me.btShutterOpen.Size = New System.Drawing.Size(152, 23)
        Me.btShutterOpen.TabIndex = 33
        Me.btShutterOpen.Text = "Shutter auf"
        '
        'btKippenBack
        '
        Me.btKippenBack.Location = New System.Drawing.Point(8, 80)
        Me.btKippenBack.Name = "btKippenBack"
        Me.btKippenBack.Size = New System.Drawing.Size(152, 23)
        Me.btKippenBack.TabIndex = 32
        Me.btKippenBack.Text = "Kippen hinten"
        '
        'btRondelOpen
        '
        Me.btRondelOpen.Location = New System.Drawing.Point(176, 176)
        Me.btRondelOpen.Name = "btRondelOpen"
        Me.btRondelOpen.Size = New System.Drawing.Size(152, 23)
        Me.btRondelOpen.TabIndex = 31
        Me.btRondelOpen.Text = "Rondel auf"
        '
        'btRondelClose
        '
        Me.btRondelClose.Location = New System.Drawing.Point(8, 176)
        Me.btRondelClose.Name = "btRondelClose"
        Me.btRondelClose.Size = New System.Drawing.Size(152, 23)
        Me.btRondelClose.TabIndex = BuildDay
        Me.btRondelClose.Text = "Rondel zu"
        '
        'btPoll
        '
        Me.btPoll.Location = New System.Drawing.Point(8, 16)
        Me.btPoll.Name = "btPoll"
        Me.btPoll.Size = New System.Drawing.Size(72, 23)
        Me.btPoll.TabIndex = 27
        Me.btPoll.Text = "Poll"
        Me.btPoll.Visible = False
        '
        'btOC
        '
        Me.btOC.Location = New System.Drawing.Point(256, 16)
        Me.btOC.Name = "btOC"
        Me.btOC.Size = New System.Drawing.Size(72, 23)
        Me.btOC.TabIndex = 26
        Me.btOC.Text = "Überstrom"
        Me.btOC.Visible = False
        '
        'btHWT
        '
        Me.btHWT.Location = New System.Drawing.Point(8, 344)
        Me.btHWT.Name = "btHWT"
        Me.btHWT.Size = New System.Drawing.Size(72, 23)
        Me.btHWT.TabIndex = 28
        Me.btHWT.Text = "Tests"
        Me.btHWT.Visible = False
        '
        'btSetPosition
        '
        Me.btSetPosition.Location = New System.Drawing.Point(120, 80)
        Me.btSetPosition.Name = "btSetPosition"
        Me.btSetPosition.Size = New System.Drawing.Size(96, 23)
        Me.btSetPosition.TabIndex = 49
        Me.btSetPosition.Text = "Setze Wahl"
        '
        'btCopyPosition
        '
        Me.btCopyPosition.Location = New System.Drawing.Point(232, 48)
        Me.btCopyPosition.Name = "btCopyPosition"
        Me.btCopyPosition.Size = New System.Drawing.Size(96, 23)
        Me.btCopyPosition.TabIndex = 48
        Me.btCopyPosition.Text = "Kopiere Wahl"
        '
        'lbWahl
        '
        Me.lbWahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWahl.Location = New System.Drawing.Point(16, 6)
        Me.lbWahl.Name = "lbWahl"
        Me.lbWahl.Size = New System.Drawing.Size(24, 16)
        Me.lbWahl.TabIndex = 47
        Me.lbWahl.Text = "Nr:"
        Me.lbWahl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbWahl
        '
        Me.tbWahl.Location = New System.Drawing.Point(40, 4)
        Me.tbWahl.MaxLength = 2
        Me.tbWahl.Name = "tbWahl"
        Me.tbWahl.ReadOnly = True
        Me.tbWahl.Size = New System.Drawing.Size(24, 20)
        Me.tbWahl.TabIndex = 46
        '
        'lbActuellYpos
        '
        Me.lbActuellYpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbActuellYpos.Location = New System.Drawing.Point(216, 18)
        Me.lbActuellYpos.Name = "lbActuellYpos"
        Me.lbActuellYpos.Size = New System.Drawing.Size(16, 16)
        Me.lbActuellYpos.TabIndex = 45
        Me.lbActuellYpos.Text = "Y:"
        Me.lbActuellYpos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbActuellXpos
        '
        Me.lbActuellXpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbActuellXpos.Location = New System.Drawing.Point(136, 18)
        Me.lbActuellXpos.Name = "lbActuellXpos"
        Me.lbActuellXpos.Size = New System.Drawing.Size(16, 16)
        Me.lbActuellXpos.TabIndex = 44
        Me.lbActuellXpos.Text = "X:"
        Me.lbActuellXpos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbYpos
        '
        Me.lbYpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbYpos.Location = New System.Drawing.Point(176, 6)
        Me.lbYpos.Name = "lbYpos"
        Me.lbYpos.Size = New System.Drawing.Size(16, 16)
        Me.lbYpos.TabIndex = 43
        Me.lbYpos.Text = "Y:"
        Me.lbYpos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbXpos
        '
        Me.lbXpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbXpos.Location = New System.Drawing.Point(96, 6)
        Me.lbXpos.Name = "lbXpos"
        Me.lbXpos.Size = New System.Drawing.Size(16, 16)
        Me.lbXpos.TabIndex = 42
        Me.lbXpos.Text = "X:"
        Me.lbXpos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbActuellYpos
        '
        Me.tbActuellYpos.Location = New System.Drawing.Point(232, 16)
        Me.tbActuellYpos.MaxLength = 4
        Me.tbActuellYpos.Name = "tbActuellYpos"
        Me.tbActuellYpos.Size = New System.Drawing.Size(40, 20)
        Me.tbActuellYpos.TabIndex = 41
        '
        'tbActuellXpos
        '
        Me.tbActuellXpos.Location = New System.Drawing.Point(152, 16)
        Me.tbActuellXpos.MaxLength = 4
        Me.tbActuellXpos.Name = "tbActuellXpos"
        Me.tbActuellXpos.Size = New System.Drawing.Size(40, 20)
        Me.tbActuellXpos.TabIndex = 40
        '
        'tbXpos
        '
        Me.tbXpos.Location = New System.Drawing.Point(112, 4)
        Me.tbXpos.MaxLength = 4
        Me.tbXpos.Name = "tbXpos"
        Me.tbXpos.ReadOnly = True
        Me.tbXpos.Size = New System.Drawing.Size(40, 20)
        Me.tbXpos.TabIndex = 29
        '
        'tbYpos
        '
        Me.tbYpos.Location = New System.Drawing.Point(192, 4)
        Me.tbYpos.MaxLength = 4
        Me.tbYpos.Name = "tbYpos"
        Me.tbYpos.ReadOnly = True
        Me.tbYpos.Size = New System.Drawing.Size(40, 20)
        Me.tbYpos.TabIndex = 28
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miList, Me.miAction, Me.miView, Me.miHelp})
        '
        'miList
        '
        Me.miList.Index = 0
        Me.miList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miNew, Me.MenuItem2, Me.miLoad, Me.MenuItem12, Me.miSave})
        Me.miList.Text = "Liste"
        '
        'miNew
        '
        Me.miNew.Index = 0
        Me.miNew.Text = "Neu"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'miLoad
        '
        Me.miLoad.Index = 2
        Me.miLoad.Text = "Laden"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Text = "-"
        '
        'miSave
        '
        Me.miSave.Index = 4
        Me.miSave.Text = "Speichern"
        '
        'miAction
        '
        Me.miAction.Index = 1
        Me.miAction.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miReceive, Me.MenuItem1, Me.miTransmit, Me.MenuItem9, Me.miVerify, Me.MenuItem5, Me.miErrorList, Me.MenuItem6, Me.miConfigure, Me.MenuItem3, Me.miSoftwareUpdate, Me.MenuItem7, Me.miMode})
        Me.miAction.Text = "Aktion"
        '
        'miReceive
        '
        Me.miReceive.Index = 0
        Me.miReceive.Text = "Empfangen"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'miTransmit
        '
        Me.miTransmit.Index = 2
        Me.miTransmit.Text = "Senden"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 3
        Me.MenuItem9.Text = "-"
        '
        'miVerify
        '
        Me.miVerify.Index = 4
        Me.miVerify.Text = "Vergleichen"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Text = "-"
        '
        'miErrorList
        '
        Me.miErrorList.Index = 6
        Me.miErrorList.Text = "Fehlerliste"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 7
        Me.MenuItem6.Text = "-"
        '
        'miConfigure
        '
        Me.miConfigure.Index = 8
        Me.miConfigure.Text = "Konfigurieren"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 9
        Me.MenuItem3.Text = "-"
        '
        'miSoftwareUpdate
        '
        Me.miSoftwareUpdate.Index = MINWAHL
        Me.miSoftwareUpdate.Text = "Software-Update"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 11
        Me.MenuItem7.Text = "-"
        '
        'miMode
        '
        Me.miMode.Index = 12
        Me.miMode.Text = "Modus"
        '
        'miView
        '
        Me.miView.Index = 2
        Me.miView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miGerman, Me.miEnglish})
        Me.miView.Text = "Ansicht"
        '
        'miGerman
        '
        Me.miGerman.Index = 0
        Me.miGerman.Text = "Deutsch"
        '
        'miEnglish
        '
        Me.miEnglish.Index = 1
        Me.miEnglish.Text = "Englisch"
        '
        'miHelp
        '
        Me.miHelp.Index = 3
        Me.miHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miInputs, Me.miError, Me.MenuItem11, Me.miLoadErrorList, Me.MenuItem10, Me.miInfo})
        Me.miHelp.Text = "Hilfe"
        '
        'miInputs
        '
        Me.miInputs.Index = 0
        Me.miInputs.Text = "Eingänge"
        '
        'miError
        '
        Me.miError.Index = 1
        Me.miError.Text = "Fehler"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "-"
        '
        'miLoadErrorList
        '
        Me.miLoadErrorList.Index = 3
        Me.miLoadErrorList.Text = "Fehlerliste laden"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 4
        Me.MenuItem10.Text = "-"
        '
        'miInfo
        '
        Me.miInfo.Index = 5
        Me.miInfo.Text = "Info"
        '
        'gbWahl
        '
        Me.gbWahl.Controls.Add(Me.plWahl)
        Me.gbWahl.Location = New System.Drawing.Point(552, 32)
        Me.gbWahl.Name = "gbWahl"
        Me.gbWahl.Size = New System.Drawing.Size(336, 48)
        Me.gbWahl.TabIndex = 20
        Me.gbWahl.TabStop = False
        Me.gbWahl.Text = "Wahl"
        '
        'plWahl
        '
        Me.plWahl.Controls.Add(Me.lbWahl)
        Me.plWahl.Controls.Add(Me.lbXpos)
        Me.plWahl.Controls.Add(Me.lbYpos)
        Me.plWahl.Controls.Add(Me.tbYpos)
        Me.plWahl.Controls.Add(Me.tbXpos)
        Me.plWahl.Controls.Add(Me.tbWahl)
        Me.plWahl.Location = New System.Drawing.Point(40, 14)
        Me.plWahl.Name = "plWahl"
        Me.plWahl.Size = New System.Drawing.Size(256, 28)
        Me.plWahl.TabIndex = 0
        '
        'gbPosition
        '
        Me.gbPosition.Controls.Add(Me.btSetAllXPos)
        Me.gbPosition.Controls.Add(Me.btSetAllYPos)
        Me.gbPosition.Controls.Add(Me.CbOnline)
        Me.gbPosition.Controls.Add(Me.lbActuellYpos)
        Me.gbPosition.Controls.Add(Me.lbActuellXpos)
        Me.gbPosition.Controls.Add(Me.tbActuellYpos)
        Me.gbPosition.Controls.Add(Me.tbActuellXpos)
        Me.gbPosition.Controls.Add(Me.btCopyPosition)
        Me.gbPosition.Controls.Add(Me.btSetPosition)
        Me.gbPosition.Controls.Add(Me.cbSetExisting)
        Me.gbPosition.Location = New System.Drawing.Point(552, 88)
        Me.gbPosition.Name = "gbPosition"
        Me.gbPosition.Size = New System.Drawing.Size(336, 112)
        Me.gbPosition.TabIndex = 21
        Me.gbPosition.TabStop = False
        Me.gbPosition.Text = "Position"
        '
        'btSetAllXPos
        '
        Me.btSetAllXPos.Location = New System.Drawing.Point(8, 80)
        Me.btSetAllXPos.Name = "btSetAllXPos"
        Me.btSetAllXPos.Size = New System.Drawing.Size(106, 23)
        Me.btSetAllXPos.TabIndex = 55
        Me.btSetAllXPos.Text = "Setze XPos Spalte"
        '
        'btSetAllYPos
        '
        Me.btSetAllYPos.Location = New System.Drawing.Point(224, 80)
        Me.btSetAllYPos.Name = "btSetAllYPos"
        Me.btSetAllYPos.Size = New System.Drawing.Size(106, 23)
        Me.btSetAllYPos.TabIndex = 54
        Me.btSetAllYPos.Text = "Setze YPos Reihe"
        '
        'CbOnline
        '
        Me.CbOnline.Location = New System.Drawing.Point(16, 24)
        Me.CbOnline.Name = "CbOnline"
        Me.CbOnline.Size = New System.Drawing.Size(64, 24)
        Me.CbOnline.TabIndex = 53
        Me.CbOnline.Text = "Online"
        '
        'cbSetExisting
        '
        Me.cbSetExisting.Location = New System.Drawing.Point(16, 48)
        Me.cbSetExisting.Name = "cbSetExisting"
        Me.cbSetExisting.Size = New System.Drawing.Size(176, 24)
        Me.cbSetExisting.TabIndex = 52
        Me.cbSetExisting.Text = "Setze nur vorhandene Wahlen"
        '
        'tbSoftware
        '
        Me.tbSoftware.Location = New System.Drawing.Point(416, 6)
        Me.tbSoftware.Name = "tbSoftware"
        Me.tbSoftware.ReadOnly = True
        Me.tbSoftware.Size = New System.Drawing.Size(120, 20)
        Me.tbSoftware.TabIndex = 24
        Me.tbSoftware.TabStop = False
        Me.tbSoftware.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbsoftware
        '
        Me.lbsoftware.Location = New System.Drawing.Point(352, 6)
        Me.lbsoftware.Name = "lbsoftware"
        Me.lbsoftware.Size = New System.Drawing.Size(64, 20)
        Me.lbsoftware.TabIndex = 25
        Me.lbsoftware.Text = "Software:"
        Me.lbsoftware.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1.0R
        Me.Timer1.SynchronizingObject = Me
        '
        'lbPLD
        '
        Me.lbPLD.Location = New System.Drawing.Point(648, 6)
        Me.lbPLD.Name = "lbPLD"
        Me.lbPLD.Size = New System.Drawing.Size(32, 20)
        Me.lbPLD.TabIndex = 26
        Me.lbPLD.Text = "PLD:"
        Me.lbPLD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbPLD
        '
        Me.tbPLD.Location = New System.Drawing.Point(680, 6)
        Me.tbPLD.Name = "tbPLD"
        Me.tbPLD.ReadOnly = True
        Me.tbPLD.Size = New System.Drawing.Size(40, 20)
        Me.tbPLD.TabIndex = 27
        Me.tbPLD.TabStop = False
        Me.tbPLD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbHW
        '
        Me.tbHW.Location = New System.Drawing.Point(579, 6)
        Me.tbHW.Name = "tbHW"
        Me.tbHW.ReadOnly = True
        Me.tbHW.Size = New System.Drawing.Size(64, 20)
        Me.tbHW.TabIndex = 28
        Me.tbHW.TabStop = False
        Me.tbHW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbHW
        '
        Me.lbHW.Location = New System.Drawing.Point(550, 6)
        Me.lbHW.Name = "lbHW"
        Me.lbHW.Size = New System.Drawing.Size(BuildDay, 20)
        Me.lbHW.TabIndex = 29
        Me.lbHW.Text = "HW:"
        Me.lbHW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbError
        '
        Me.lbError.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbError.Location = New System.Drawing.Point(720, 6)
        Me.lbError.Name = "lbError"
        Me.lbError.Size = New System.Drawing.Size(56, 20)
        Me.lbError.TabIndex = 27
        Me.lbError.Text = "ERROR:"
        Me.lbError.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbError
        '
        Me.tbError.BackColor = System.Drawing.SystemColors.Control
        Me.tbError.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbError.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbError.Location = New System.Drawing.Point(776, 6)
        Me.tbError.Name = "tbError"
        Me.tbError.ReadOnly = True
        Me.tbError.Size = New System.Drawing.Size(28, 20)
        Me.tbError.TabIndex = BuildDay
        Me.tbError.TabStop = False
        Me.tbError.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(896, 665)
        Me.Controls.Add(Me.tbError)
        Me.Controls.Add(Me.lbError)
        Me.Controls.Add(Me.lbHW)
        Me.Controls.Add(Me.tbHW)
        Me.Controls.Add(Me.tbPLD)
        Me.Controls.Add(Me.lbPLD)
        Me.Controls.Add(Me.lbsoftware)
        Me.Controls.Add(Me.tbSoftware)
        Me.Controls.Add(Me.gbPosition)
        Me.Controls.Add(Me.gbWahl)
        Me.Controls.Add(Me.gbControl)
        Me.Controls.Add(Me.cbxPort)
        Me.Controls.Add(Me.gbAutomat)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Vellano"
        Me.gbAutomat.ResumeLayout(False)
        Me.gbAutomat.PerformLayout()
        Me.gbEbene8.ResumeLayout(False)
        Me.gbEbene7.ResumeLayout(False)
        Me.gbEbene6.ResumeLayout(False)
        Me.gbEbene5.ResumeLayout(False)
        Me.gbEbene4.ResumeLayout(False)
        Me.gbEbene3.ResumeLayout(False)
        Me.gbEbene2.ResumeLayout(False)
        Me.gbEbene1.ResumeLayout(False)
        Me.gbControl.ResumeLayout(False)
        Me.gbWahl.ResumeLayout(False)
        Me.plWahl.ResumeLayout(False)
        Me.plWahl.PerformLayout()
        Me.gbPosition.ResumeLayout(False)
        Me.gbPosition.PerformLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
