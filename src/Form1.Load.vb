' Prepares the main form at load time and manages the serial link to the controller. Form1_Load
' sets the language texts, creates the Rs232 port object and lists the free COM ports. It reads
' HardwareTest.txt and ErrorWarn.txt from beside the program and fills the automat table and the
' compartment list, then ends with SetConfiguratorStates. Choosing a port goes through
' myform_OpenCom and receivesetup, which store versions and hardware configuration in shared
' fields such as Melbevik_FeatureLevel, HWAutomat and HWConfig. The context menu, the compartment
' check boxes and SetConfiguratorStates read those fields and the Flag_ fields to decide what is
' offered, enabled or shown.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tells whether a compartment position counts as set. The pair (0,0) means no position, and
    ''' negative values or values above VALID_MAX are out of range. For example (0,0) gives False,
    ''' (0,5) gives True, and (VALID_MAX + 1, 3) gives False. InitList zeroes every position, so
    ''' every compartment fails this test until it gets coordinates.
    ''' </summary>
    Private Function test_selectionvalid(ByVal xpos As Integer, ByVal ypos As Integer) As Boolean
        ' And and Or do not short-circuit, but every operand is a plain comparison, so evaluating
        ' all of them is harmless.
        If ((xpos = 0) And (ypos = 0)) Or xpos < 0 Or ypos < 0 Or xpos > VALID_MAX Or ypos > VALID_MAX Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The menu is rebuilt on each popup, so its items always match the control that was
    ''' right-clicked. The control is stored in obj_cbx or obj_bt, and the item handlers read it
    ''' later when an item is chosen.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' set menuitems depending on Sourcecontrol to show
        ContextMenu1.MenuItems.Clear()
        ' Compartment items appear only while Flag_Mode is set, which is the same flag that makes
        ' gbPosition and the test buttons visible in SetConfiguratorStates.
        If Flag_Mode Then
            If TypeOf ContextMenu1.SourceControl Is CheckBox Then
                ' Option Strict Off lets the Control be assigned here without a cast. The Tag of a
                ' compartment check box holds its index into RobList, as cbW1_Click also assumes.
                obj_cbx = ContextMenu1.SourceControl
                ' A compartment without a valid position is offered the item that calls
                ' Enable_Wahl. One with a valid position is offered the item that calls
                ' Disable_Wahl.
                If Not test_selectionvalid(RobList(obj_cbx.Tag).xpos, RobList(obj_cbx.Tag).ypos) Then
                    ContextMenu1.MenuItems.Add(strSelectionExists, AddressOf Enable_OnClick)
                Else
                    ContextMenu1.MenuItems.Add(strSelectionNotExists, AddressOf Disable_OnClick)
                End If
            End If
        End If
        ' Melbevik_FeatureLevel comes from the fourth byte of the hardware version in receivesetup
        ' and is reset to 0 whenever the port is reopened or closed. The move and adjust items
        ' therefore need a connected controller that reports a level above 1.
        If Melbevik_FeatureLevel > 1 Then
            If TypeOf ContextMenu1.SourceControl Is Button Then
                obj_bt = ContextMenu1.SourceControl
                ' Buttons are told apart by Name. Any button other than these two gets no items,
                ' so its menu stays empty.
                If obj_bt.Name = btGotoSelection.Name Then
                    ContextMenu1.MenuItems.Add(strGotoFach, AddressOf GotoFach_OnClick)
                    ContextMenu1.MenuItems.Add(strGotoFachProduct, AddressOf GotoFachProduct_OnClick)

                    ContextMenu1.MenuItems.Add(strAdjustXYOffsets, AddressOf AdjustXYOffsets_OnClick)
                    ContextMenu1.MenuItems.Add(strAdjustXYScale, AddressOf AdjustXYScale_OnClick)
                ElseIf obj_bt.Name = btGotoVorausgabeDX.Name Then
                    ContextMenu1.MenuItems.Add(strGotoVorausgabe, AddressOf GotoVorausgabeDX_OnClick)

                    ContextMenu1.MenuItems.Add(strAdjustXYOffsets_Ausgabe, AddressOf AdjustXYOffsets_Ausgabe_OnClick)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handlers below act on the control stored by ContextMenu1_Popup. The Nothing check covers
    ''' a handler running before any popup has stored a control.
    ''' </summary>
    Protected Sub Disable_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_cbx IsNot Nothing Then
            Disable_Wahl(obj_cbx.Tag)
        End If
    End Sub
    Protected Sub Enable_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_cbx IsNot Nothing Then
            Enable_Wahl(obj_cbx.Tag)
        End If
    End Sub

    Protected Sub GotoFach_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_bt IsNot Nothing Then
            ' Sends the move command for the currently selected compartment. CByte raises an
            ' overflow if selection is outside 0 to 255.
            ComPort.RobDebug(Rs232.ROB_CMD_GotoSelection, CByte(selection))
        End If
    End Sub

    Protected Sub GotoFachProduct_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_bt IsNot Nothing Then
            ' Same as GotoFach_OnClick, but with the command that also takes the product,
            ' according to its name.
            ComPort.RobDebug(Rs232.ROB_CMD_GotoSelectionProduct, CByte(selection))
        End If
    End Sub

    Protected Sub AdjustXYOffsets_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_bt IsNot Nothing Then
            AdjustXYOffsets()
        End If
    End Sub

    Protected Sub AdjustXYScale_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_bt IsNot Nothing Then
            AdjustXYScale()
        End If
    End Sub

    Protected Sub GotoVorausgabeDX_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_bt IsNot Nothing Then
            ' This command carries no compartment, so a zero argument is passed.
            ComPort.RobDebug(Rs232.ROB_CMD_GotoVorausgabeDX, 0)
        End If
    End Sub

    Protected Sub AdjustXYOffsets_Ausgabe_OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If obj_bt IsNot Nothing Then
            AdjustXYOffsets_Ausgabe()
        End If
    End Sub


    ''' <summary>
    ''' One handler serves every compartment check box, cbW10 to cbW89. The box's Tag is its RobList
    ''' index, and sender is used late-bound because Option Strict is Off.
    ''' </summary>
    Private Sub cbW1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbW60.Click, cbW61.Click, cbW62.Click, cbW63.Click, cbW64.Click, cbW65.Click, _
    cbW66.Click, cbW67.Click, cbW68.Click, cbW69.Click, cbW70.Click, cbW71.Click, cbW72.Click, cbW73.Click, cbW74.Click, cbW75.Click, cbW76.Click, cbW77.Click, _
    cbW78.Click, cbW79.Click, cbW80.Click, cbW81.Click, cbW82.Click, cbW83.Click, cbW84.Click, cbW85.Click, cbW86.Click, cbW87.Click, cbW88.Click, cbW89.Click, _
    cbW50.Click, cbW51.Click, cbW52.Click, cbW53.Click, cbW54.Click, cbW55.Click, cbW56.Click, cbW57.Click, cbW58.Click, cbW59.Click, cbW40.Click, cbW41.Click, _
    cbW42.Click, cbW43.Click, cbW44.Click, cbW45.Click, cbW46.Click, cbW47.Click, cbW48.Click, cbW49.Click, cbW30.Click, cbW31.Click, cbW32.Click, cbW33.Click, _
    cbW34.Click, cbW35.Click, cbW36.Click, cbW37.Click, cbW38.Click, cbW39.Click, cbW20.Click, cbW21.Click, cbW22.Click, cbW23.Click, cbW24.Click, cbW25.Click, _
    cbW26.Click, cbW27.Click, cbW28.Click, cbW29.Click, cbW10.Click, cbW11.Click, cbW12.Click, cbW13.Click, cbW14.Click, cbW15.Click, cbW16.Click, cbW17.Click, _
    cbW18.Click, cbW19.Click
        Dim objectindex As Integer

        ' Tag is converted implicitly to Integer, so a box whose Tag is not numeric would raise an
        ' exception here.
        objectindex = sender.tag
        ' A negative Tag leaves the position boxes untouched. Otherwise the coordinates are shown
        ' as four hex digits, for example a ypos of 300 shows as 012C.
        If objectindex > -1 Then
            tbYpos.Text = String.Format("{0:X4}", RobList(objectindex).ypos)
            tbXpos.Text = String.Format("{0:X4}", RobList(objectindex).xpos)
        End If

        ' DeselectAllCbs receives the clicked index before the selection is updated from the box's
        ' new Checked state.
        DeselectAllCbs(objectindex)

        ' Click has already toggled Checked, so a box that was just ticked makes its compartment
        ' the selection and an unticked one clears it.
        If sender.checked Then
            SetSelection(objectindex, True)
        Else
            SetSelection(objectindex, False)
        End If
        ' The enabled states of the buttons depend on Flag_Selection, so they are recomputed after
        ' every click.
        SetConfiguratorStates()
    End Sub


    ''' <summary>
    ''' Fills cbxPort with a Disconnect entry followed by every COM port from 1 to 100 that ComPort
    ''' reports as free. PortIndex maps each combo index to its port number. For example, if only
    ''' COM3 and COM7 are free, the items are Disconnect, COM3 and COM7, PortIndex holds 0, 3 and 7,
    ''' and MaxPorts is 3.
    ''' </summary>
    Private Sub Scan_Ports()
        Dim port As Integer
        Dim i As Integer

        cbxPort.Items.Clear()
        ' Add disconect at index 0
        cbxPort.Items.Add(strDisconnect)
        ' Index 0 maps to port 0, which myform_OpenCom treats as disconnect.
        PortIndex(0) = 0

        ' start
        i = 1
        ' Get available ports
        For port = 1 To 100 Step 1
            If ComPort.IsPortAvailable(port) Then
                cbxPort.Items.Add("COM" & port)
                PortIndex(i) = port
                i = i + 1
            End If
        Next port

        ' MaxPorts counts the Disconnect entry as well, so it equals the number of combo items.
        MaxPorts = i

        ' Clear leaves no selected item, so setting index 0 raises SelectedIndexChanged. That
        ' closes any open port and disconnects through myform_OpenCom.
        cbxPort.SelectedIndex = 0
    End Sub

    Private Sub cbxPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPort.SelectedIndexChanged
        ' Every change of the combo, whether by the user or by code, reopens the link using the
        ' port number mapped in Scan_Ports.
        myform_OpenCom(PortIndex(cbxPort.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Closes the open port; port 0 only disconnects. Otherwise the port is opened and the
    ''' controller set up; a failure leaves the form disconnected.
    ''' </summary>
    Private Sub myform_OpenCom(ByVal port As Integer)
        ' All connection state is cleared before any open is attempted. A failed open therefore
        ' never leaves version texts or a feature level from the previous port.
        ComPort.Close()
        Flag_Port = False
        Melbevik_FeatureLevel = 0
        tbSoftware.Text = ""
        tbHW.Text = ""
        tbPLD.Text = ""
        tbError.Text = ""
        If port > 0 Then
            ' An open that returns INVALID_HANDLE_VALUE only shows a message. A port that opens
            ' but fails receivesetup is closed again, so Flag_Port is set only when both steps
            ' succeed.
            If ComPort.Open(port) = Rs232.INVALID_HANDLE_VALUE Then
                MsgBox(String.Format(strErrorOpenPort, port))
            ElseIf Not receivesetup(True) Then
                MsgBox(strErrorROBSetup)
                ComPort.Close()
            Else
                Flag_Port = True
            End If
        End If
        ' After a failure the combo goes back to Disconnect. Because the index changes, this runs
        ' the handler once more with port 0, which closes the port and clears the texts again.
        ' That second pass leaves the index at 0, so no further event follows.
        If Not Flag_Port Then
            cbxPort.SelectedIndex = 0
        End If
        SetConfiguratorStates()
    End Sub

    ''' <summary>
    ''' Reads the software, hardware and PLD versions, registers Vellano and reads the HW config.
    ''' False when the controller does not answer the setup.
    ''' </summary>
    Friend Function receivesetup(ByVal showerrors As Boolean) As Boolean
        ' buf is declared with upper bound 16, which gives 17 bytes. It holds the version reply
        ' first and the hardware configuration reply later.
        Dim buf(16) As Byte
        Dim needed As Integer

        ' Only a failed setup request makes the function return False. Missing versions below just
        ' give messages, and True is still returned.
        If Not ComPort.RobSetup(strSW) Then
            Return False
        End If
        tbSoftware.Text = strSW

        ' The first four version bytes are read in order: hardware major and minor, PLD version
        ' and feature level. For example the bytes 1, 2, &H1A, 2 give strHW "1.2", strPLD "1A" and
        ' Melbevik_FeatureLevel 2, which is enough for the move items of the context menu.
        If ComPort.RobHWVersion(buf) Then
            strHW = String.Format("{0}.{1}", buf(0), buf(1))
            pld_cpu = buf(2)
            strPLD = String.Format("{0:X2}", buf(2))
            Melbevik_FeatureLevel = buf(3)
            ' A PLD byte of &HFF is reported as invalid. The same value is stored below when the
            ' controller gives no hardware version, so pld_cpu = &HFF covers both cases.
            If pld_cpu = &HFF And showerrors Then
                MsgBox(strPLDVersionInvalid)
            End If
        Else
            ' Without a hardware version, the feature level falls to 0. That hides the extended
            ' menu items and skips the hardware configuration read below.
            strHW = ""
            pld_cpu = &HFF
            strPLD = ""
            Melbevik_FeatureLevel = 0
            If showerrors Then
                MsgBox(strNoHWVersion)
            End If
        End If
        tbHW.Text = strHW
        tbPLD.Text = strPLD

        ' Vellano receives this program's VellanoVersion and returns the version the controller
        ' needs. 0 means the controller reports none, and a larger number means this program is
        ' older than required. Both cases only produce a message when showerrors is True.
        needed = ComPort.Vellano(VellanoVersion)
        If showerrors Then
            If needed = 0 Then
                MsgBox(strNoVersionMelbevik)
            ElseIf needed > VellanoVersion Then
                MsgBox(strVersionVellano & VellanoVersion & vbLf & strVersionMelbevik & needed)
            End If
        End If

        ' The hardware configuration is requested only from controllers with a feature level above
        ' 0. If the request fails, HWAutomat and HWConfig keep their earlier values.
        If Melbevik_FeatureLevel > 0 Then
            If ComPort.RobGetHWCfg(buf, "") Then
                HWAutomat = buf(0)
                HWConfig = buf(1)
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The order matters here. SetLanguage must fill strSelectComPort and strDisconnect before the
    ''' tooltip and Scan_Ports use them. ComPort must exist before Scan_Ports queries ports.
    ''' HardwareTest.txt must be read before InitExpert lists ExpertList. SetConfiguratorStates
    ''' comes last, once all flags and lists exist.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim language_setting As String

        ' Language
        language_setting = getsetting("Language")
        ' getsetting returns Nothing when no language is stored, and then German, number 1, is
        ' used. Val of a text that is not a number gives 0, and SetLanguage matches neither case
        ' for it.
        If language_setting IsNot Nothing Then
            Language = CByte(Val(language_setting))
        Else
            ' default
            Language = 1
        End If

        SetLanguage()
        TTInfo.SetToolTip(cbxPort, strSelectComPort)

        ComPort = New Rs232()

        ' Scan_Ports ends by selecting Disconnect, so the form always starts without a controller
        ' connection.
        Scan_Ports()

        CfgSetOnlyExisting = False

        readfile_hardwaretest()

        readfile_errorwarn()

        InitAutomaten()
        InitList()
        
        ' At this point no port is open, so InitConfig copies whatever HWAutomat and HWConfig hold
        ' before any receivesetup.
        InitConfig()

        InitExpert()

        DeselectAllCbs(-1)

        SetConfiguratorStates()

    End Sub

    ''' <summary>
    ''' Fills the table of automat types. Each entry has a display name, an automat code, a list of
    ''' compartment type bytes and the highest compartment number MaxHg. The Combimat types allow up
    ''' to 101, and the others use MAXWAHL.
    ''' </summary>
    Private Sub InitAutomaten()
        ' Automat 0 MELBEVIK
        Automaten(0).Name = "Melbevik75"
        Automaten(0).HgAutomat = ROB75
        Automaten(0).FachTypes = New Byte() {0, 1, 2}
        Automaten(0).MaxHg = MAXWAHL
        ' Automat 1 MELBEVIK 99
        Automaten(1).Name = "Melbevik99"
        Automaten(1).HgAutomat = ROB99
        Automaten(1).FachTypes = New Byte() {0, 1, 3, 2}
        Automaten(1).MaxHg = MAXWAHL
        ' Automat 2 COMBIMAT
        Automaten(2).Name = "Combimat75"
        Automaten(2).HgAutomat = COM75
        Automaten(2).FachTypes = New Byte() {0, 1, 2, 4}
        Automaten(2).MaxHg = 101
        ' Automat 3 COMBIMAT 99
        Automaten(3).Name = "Combimat99"
        Automaten(3).HgAutomat = COM99
        Automaten(3).FachTypes = New Byte() {0, 1, 3, 2, 4, 6}
        Automaten(3).MaxHg = 101
        ' Automat 4 ROBTEST
        Automaten(4).Name = "RobTest"
        Automaten(4).HgAutomat = ROBTEST
        Automaten(4).FachTypes = New Byte() {0, 3}
        Automaten(4).MaxHg = MAXWAHL
        ' Automat 5 Rob75TEST
        Automaten(5).Name = "Rob75Test"
        Automaten(5).HgAutomat = ROB75TEST
        Automaten(5).FachTypes = New Byte() {0, 1, 2}
        Automaten(5).MaxHg = MAXWAHL
        ' Automat 6 Rob99TEST
        Automaten(6).Name = "Rob99Test"
        Automaten(6).HgAutomat = ROB99TEST
        Automaten(6).FachTypes = New Byte() {0, 1, 3, 2}
        Automaten(6).MaxHg = MAXWAHL

        ' Maxautomaten
        If Not debugflag Then
            MaxAutomaten = 4
        Else
            MaxAutomaten = 7
        End If
    End Sub

    ''' <summary>
    ''' Joins each compartment to its check box (cbW10 to cbW89) and clears the positions.
    ''' </summary>
    Private Sub InitList()
        Dim found() As Control
        ' Builds names cbW10 and up from the index, so RobList(i).cb ends up being the box named
        ' with the same number.
        For i As Integer = MINWAHL To MAXWAHL
            ' Searching with True also finds check boxes nested inside containers such as group
            ' boxes. An index with no such box keeps its previous cb.
            found = Controls.Find("cbW" & i, True)
            If found.Length > 0 Then
                RobList(i).cb = found(0)
            End If
            ' Both the current and the old positions become (0,0), which test_selectionvalid
            ' treats as no position.
            RobList(i).xpos = 0
            RobList(i).ypos = 0
            RobList(i).old_xpos = 0
            RobList(i).old_ypos = 0
        Next
    End Sub

    ''' <summary>
    ''' The configuration of a list that has none: the connected machine's automat and arm.
    ''' </summary>
    Private Sub InitConfig()
        ' Takes the automat type from the last hardware configuration that was read.
        HgAutomat = HWAutomat
        HgConfig = 0
        ' Bit 0 of HWConfig becomes bit 7 (&H80) of HgConfig, and all other bits stay clear. For
        ' example, HWConfig = 3 gives 3 And 1 = 1, so HgConfig is &H80.
        If (HWConfig And 1) = 1 Then
            HgConfig = &H80
        End If
        ' All eight compartment position and type entries are cleared, along with the offsets and
        ' scales that follow.
        For i As Integer = 0 To 7
            HgPosition(i) = 0
            HgFachType(i) = 0
        Next
        HgXOffset = 0
        HgYOffset = 0
        HgXOffsetAusgabe = 0
        HgYOffsetAusgabe = 0
        HgXScale = 0
        HgYScale = 0
    End Sub

    ''' <summary>
    ''' Reads the texts of the error numbers from ErrorWarn.txt beside the program: a flag line,
    ''' then "number;text" with the number in hex.
    ''' </summary>
    Private Sub readfile_errorwarn()
        Dim lines() As String = readdatafile("ErrorWarn.txt", "ERRORWARN", strErrorFormatFlagEWFile)
        Dim f() As String
        Dim num As Integer
        If lines Is Nothing Then
            Exit Sub
        End If
        For i As Integer = 1 To lines.Length - 1
            If lines(i).Trim <> "" Then
                ' Splitting into at most two parts lets the text itself contain semicolons. For
                ' example "1A;Door;open" gives number &H1A, which is 26, and text "Door;open".
                f = lines(i).Split(New Char() {";"c}, 2)
                If f.Length <> 2 Then
                    MsgBox(strErrorFormatEWFile & " : " & lines(i))
                    ' The first bad line stops reading. Numbers from earlier lines stay in
                    ' ErrorWarnList, while later lines are ignored.
                    Exit Sub
                End If
                ' hexbyte accepts at most two digits. A number that appears twice keeps the text
                ' of its last line.
                num = hexbyte(f(0))
                If num < 0 Then
                    MsgBox(strErrorNotHexNumber & " : " & lines(i))
                    Exit Sub
                End If
                ErrorWarnList(num) = f(1).Trim
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads HardwareTest.txt beside the program: a flag line, then tests
    ''' "HWT;text;mode;cmd;16 argument bytes" and expert commands "EXP;text;frame;inp;oup", bytes in
    ''' hex separated by blanks, inp and oup decimal (-1 for none).
    ''' </summary>
    Private Sub readfile_hardwaretest()
        Dim lines() As String = readdatafile("HardwareTest.txt", "HARDWARETEST", strErrorFormatFlagHWTFile)
        Dim f() As String
        Dim args() As Byte
        Dim nhwt As Integer = 0
        Dim nexp As Integer = 0
        Dim inp, oup As Integer
        If lines Is Nothing Then
            Exit Sub
        End If
        For i As Integer = 1 To lines.Length - 1
            If lines(i).Trim <> "" Then
                ' Every line must split into exactly five fields, so the text field cannot contain
                ' a semicolon without the line being rejected.
                f = lines(i).Split(";"c)
                If f.Length <> 5 OrElse (f(0) <> "HWT" And f(0) <> "EXP") Then
                    MsgBox(strErrorFormatHWTFile & " : " & lines(i))
                    Exit Sub
                End If
                If f(0) = "HWT" Then
                    ' mode and command follow the 16 argument bytes
                    args = hexbytes(f(4) & " " & f(2) & " " & f(3))
                    If args Is Nothing Then
                        MsgBox(strErrorNotHexNumber & " : " & lines(i))
                        Exit Sub
                    End If
                    ' Exactly 18 bytes are required, so 16 arguments plus one mode byte and one
                    ' command byte. A mode field with two bytes gives 19 and is rejected. The mode
                    ' must also lie between HWTMODE_Direct and HWTMODE_Autonom.
                    If args.Length <> 18 OrElse args(16) < HWTMODE_Direct OrElse args(16) > HWTMODE_Autonom Then
                        MsgBox(strErrorFormatHWTFile & " : " & lines(i))
                        Exit Sub
                    End If
                    HWTList(nhwt).text = f(1)
                    HWTList(nhwt).mode = args(16)
                    HWTList(nhwt).cmd = args(17)
                    ' Cuts the array back to its first 16 bytes, dropping the mode and command
                    ' that were stored separately above.
                    ReDim Preserve args(15)
                    HWTList(nhwt).args = args
                    nhwt += 1
                Else
                    ' An EXP frame may have any number of bytes. An empty frame field gives a
                    ' zero-length array rather than Nothing, so InitExpert still lists that entry.
                    args = hexbytes(f(2))
                    If args Is Nothing Then
                        MsgBox(strErrorNotHexNumber & " : " & lines(i))
                        Exit Sub
                    End If
                    ' inp and oup are parsed as decimal numbers, unlike the hex bytes.
                    If Not Integer.TryParse(f(3), inp) OrElse Not Integer.TryParse(f(4), oup) Then
                        MsgBox(strErrorFormatHWTFile & " : " & lines(i))
                        Exit Sub
                    End If
                    ExpertList(nexp).text = f(1)
                    ExpertList(nexp).args = args
                    ExpertList(nexp).inp = inp
                    ExpertList(nexp).oup = oup
                    nexp += 1
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The lines of a data file beside the program, or Nothing (with its message) when it cannot be
    ''' read or its first line is not the flag word.
    ''' </summary>
    Private Function readdatafile(ByVal name As String, ByVal flag As String, ByVal strErrorFlag As String) As String()
        ' Reads every line of a file found in the folder of the program's assembly, not the
        ' current directory. Any exception during reading shows strErrorReadFile with the file
        ' name and returns Nothing.
        Dim lines() As String
        Try
            lines = File.ReadAllLines(Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), name))
        Catch ex As Exception
            MsgBox(strErrorReadFile & " : " & name)
            Return Nothing
        End Try
        ' An empty file, or a first line that differs from flag after trimming, gives the caller's
        ' flag message and Nothing. The comparison is case-sensitive.
        If lines.Length = 0 OrElse lines(0).Trim <> flag Then
            MsgBox(strErrorFlag)
            Return Nothing
        End If
        Return lines
    End Function

    ''' <summary>
    ''' A byte in hex (one or two digits), or -1.
    ''' </summary>
    Private Function hexbyte(ByVal txt As String) As Integer
        ' Blanks around the text are ignored. One or two characters are passed to Config.hexval,
        ' and callers treat a negative result as not hex. For example "A" and "0F" are passed on,
        ' while "" and "100" give -1 here.
        txt = txt.Trim
        If txt.Length = 0 Or txt.Length > 2 Then
            Return -1
        End If
        Return Config.hexval(txt)
    End Function

    ''' <summary>
    ''' Bytes in hex separated by blanks, or Nothing when one is not a hex byte.
    ''' </summary>
    Private Function hexbytes(ByVal txt As String) As Byte()
        ' Only the space character separates words, and repeated spaces are ignored. For example
        ' "01  A0 FF" yields three words. An empty text yields a zero-length array.
        Dim words() As String = txt.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim result(words.Length - 1) As Byte
        For i As Integer = 0 To words.Length - 1
            ' The first word that is not a hex byte makes the whole result Nothing, so callers
            ' never receive a partial array.
            If hexbyte(words(i)) < 0 Then
                Return Nothing
            End If
            result(i) = hexbyte(words(i))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Lists in cbxExpert every ExpertList entry that has a frame. ExpertIndex maps each ExpertList
    ''' index to its combo position, with -1 for entries left out. For example, if only entries 0
    ''' and 2 have frames, ExpertIndex starts 0, -1, 1.
    ''' </summary>
    Private Sub InitExpert()
        Dim i, index As Integer
        Dim indexmax As Integer

        cbxExpert.Items.Clear()

        For i = 0 To ExpertIndex.Length - 1
            ExpertIndex(i) = -1
        Next i

        index = 0
        indexmax = ExpertList.Length - 1
        For i = 0 To indexmax
            ' Entries that readfile_hardwaretest did not fill have args Nothing and are skipped.
            If Not ExpertList(i).args Is Nothing Then
                cbxExpert.Items.Add(ExpertList(i).text)
                ExpertIndex(i) = index
                index = index + 1
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Language 1 sets German texts and 2 sets English ones. Any other value changes nothing, so
    ''' the earlier texts stay.
    ''' </summary>
    Private Sub SetLanguage()
        Select Case Language
            Case 1
                ' Texte
                strVellanoAlreadyRunning = "Vellano läuft schon." & VB.vbLf & _
                    "Programm wird beendet."
                strReceiveList = "Liste von Melbevik empfangen"
                strSendList = "Liste an Melbevik senden"
                strVerifyList = "Liste mit Melbevik vergleichen"
                strErrorList = "Fehlerliste von Melbevik empfangen"
                strSelectComPort = "COM Port einstellen"
                strDisconnect = "Trennen"
                strSelectionExists = "Wahl vorhanden"
                strSelectionNotExists = "Wahl nicht vorhanden"
                strListNotSynchron = "Liste senden nötig"
                strListSynchron = "Liste synchron"
                strNoList = "Keine Liste"
                strErrorReceiveList = "Fehler : Liste empfangen"
                strErrorReceiveConfig = "Fehler : Konfiguration empfangen"
                strErrorXOffset = "XOffset ungültig : auf 0 gesetzt"
                strErrorYOffset = "YOffset ungültig : auf 0 gesetzt"
                strErrorXOffsetAusgabe = "XOffsetAusgabee ungültig : auf 0 gesetzt"
                strErrorYOffsetAusgabe = "YOffsetAusgabe ungültig : auf 0 gesetzt"
                strErrorXScale = "XScale ungültig : auf 0 gesetzt"
                strErrorYScale = "YScale ungültig : auf 0 gesetzt"
                strErrorConfigInvalid = "Fehler : Konfiguration ungültig"
                strErrorTransmitList = "Fehler : Liste senden"
                strErrorTransmitConfig = "Fehler : Konfiguration senden"
                strErrorText = "Fehler"
                strPositionNotEqual = "Unterschiede in Positionen"
                strConfigNotEqual = "Unterschiede in Konfiguration"
                strErrorFileFormat = "Fehler : Dateiformat"
                strErrorReadFile = "Fehler : Datei lesen"
                strErrorWriteFile = "Fehler : Datei scheiben"
                strErrorOpenPort = "COM Port {0} nicht zu öffnen"
                strErrorNoPort = "COM Port {0} nicht vorhanden"
                strErrorROBSetup = "Fehler : ROB Setup"
                strErrorNotHexNumber = "Keine hexadezimale Zahl"
                strErrorFormatFlagEWFile = "Fehlerflag : Datei ErrorWarn"
                strErrorFormatEWFile = "Fehler : Format Datei ErrorWarn"
                strErrorFormatFlagHWTFile = "Fehlerflag : Datei HardwareTest"
                strErrorFormatHWTFile = "Fehler : Format Datei HardwareTest"
                strQueryReceiveList = "Liste von Melbevik empfangen ?"
                strQueryTransmitList = "Liste an Melbevik senden ?"
                strSWUpdate = "Der Melbevik ist nun bereit zum Software-Update. " & VB.vbLf & _
                    "Dafür verwenden Sie bitte das Programm Flip"
                strErrorSWUpdate = "Die Melbevik Software unterstützt diesen Befehl nicht! " & VB.vbLf & _
                    "Der BOOT-Jumper der Melbevik Platine muß per Hand gesetzt werden !"
                strErrorLearn = "Fehler : ROB Learn"
                strErrorWritePosCRC = "Fehler : PositionCRC schreiben"
                strErrorReadPosCRC = "Fehler : PositionCRC lesen"
                strErrorWriteCfgCRC = "Fehler : PConfigCRC schreiben"
                strErrorReadCfgCRC = "Fehler : ConfigCRC lesen"
                strErrorWriteHWCfgCRC = "Fehler : HWconfigCRC schreiben"
                strErrorReadHWCfgCRC = "Fehler : HWConfiggCRC lesen"
                strErrorPositionCRCWrong = "Fehler : Positionen-CRC ungültig"
                strErrorNoPositionCRC = "Fehler : Keine Positionen-CRC"
                strErrorConfigCRCWrong = "Fehler : Konfigurations-CRC ungültig"
                strErrorNoConfigCRC = "Fehler : Keine Konfigurations-CRC"
                strCalculatedCRC = "Berechnete CRC : "
                strMelbevikCalculatedCRC = "Melbevik berechnete CRC : "
                strMelbevikSavedCRC = "Melbevik gespeicherte CRC : "
                strNoHWVersion = "Melbevik hat keine HW-Version"
                strVersionVellano = "Vellano Version : "
                strVersionMelbevik = "Version von Melbevik benötigt : "
                strNoVersionMelbevik = "Melbevik hat keine Vellano Version"
                strPLDVersionInvalid = "PLD Version ungültig"
                strPoll = "Poll"
                strOverCurrent = "Überstrom"
                strErrorTransmitHWCfg = "Fehler : HWConfig senden"
                strErrorHWCfgCRCWrong = "Fehler : HWConfig ungültig"
                strErrorNoHWCfgCRC = "Fehler : Keine HWConfigCRC"
                strHWCfgNotWritten = "HWConfig nicht geschrieben"
                strErrorWriteHWCfg = "Fehler : HWConfig schreiben"
                strErrorHWCfgTest = "Fehler : HWConfig Test"
                strCfgAutomatIsWrong = "Fehler : Falscher AutomatTyp in Konfiguration " & VB.vbLf & " Automat ist "
                strCfgInvalid = "Fehler : Konfiguration ungültig"
                strHgConfigWrong_IsNewArm = "Warnung : Konfiguration falsch" & VB.vbLf & "Automat hat neuen Liftarm"
                strHgConfigWrong_IsOldArm = "Warnung : Konfiguration falsch" & VB.vbLf & "Automat hat alten Liftarm"
                strHgConfigArmSet = "Richtigen Liftarm gesetzt" & VB.vbLf & " Liste erneut konfigurieren und senden"
                strHWCfgTestOk = "HWConfig Test ok"
                strHWCfgWrittenResetNeeded = "HWConfig geschrieben. Bitte Automat neu starten"
                strQuerySoftwareUpdate = "Melbevik Software aufspielen?"
                strGotoFach = "Fahre zu Wahl"
                strGotoFachProduct = "Fahre zu Wahl und hole Produkt"
                strAdjustXYOffsets = "Fahre zu Wahl um XY-Offset einzustellen"
                strAdjustXYScale = "Fahre zu Wahl um XY-Scalierung einzustellen"
                strGotoVorausgabe = "Fahre zu Vorausgabe"
                strAdjustXYOffsets_Ausgabe = "Fahre zu Vorausgabe um XY-Offsets-Ausgabe einzustellen"
                strErrorDoorOpen = "Tür offen"

                ' Menues
                miList.Text = "Liste"
                miNew.Text = "Neu"
                miLoad.Text = "Laden"
                miSave.Text = "Speichern"
                miAction.Text = "Aktion"
                miReceive.Text = "Empfangen"
                miTransmit.Text = "Senden"
                miVerify.Text = "Vergleichen"
                miErrorList.Text = "Fehlerliste"
                miConfigure.Text = "Konfigurieren"
                miSoftwareUpdate.Text = "Software-Update"
                miMode.Text = "Modus"
                miView.Text = "Ansicht"
                miGerman.Text = "Deutsch"
                miEnglish.Text = "Englisch"
                miHelp.Text = "Hilfe"
                miInputs.Text = "Eingänge"
                miError.Text = "Fehler"
                miLoadErrorList.Text = "Fehlerliste laden"
                miInfo.Text = "Info"

                ' Toolbar
                tbbNew.ToolTipText = "Neue Liste"
                tbbLoad.ToolTipText = "Liste laden"
                tbbSave.ToolTipText = "Liste speichern"
                tbbReceive.ToolTipText = strReceiveList
                tbbTransmit.ToolTipText = strSendList
                tbbVerify.ToolTipText = strVerifyList
                tbbErrorList.ToolTipText = strErrorList
                tbbConfigure.ToolTipText = "Melbevik konfigurieren"
                tbbSoftwareUpdate.ToolTipText = "SoftwareUpdate"
                tbbInfo.ToolTipText = " Info"

                ' Statusbar
                lbsoftware.Text = "Software:"
                lbStatus.Text = "Status:"

                ' Buttons
                btPoll.Text = strPoll
                btHWT.Text = "Tests"
                ' Groupboxen
                gbAutomat.Text = "Automat"
                gbEbene1.Text = "Ebene1"
                gbEbene2.Text = "Ebene2"
                gbEbene3.Text = "Ebene3"
                gbEbene4.Text = "Ebene4"
                gbEbene5.Text = "Ebene5"
                gbEbene6.Text = "Ebene6"
                gbEbene7.Text = "Ebene7"
                gbEbene8.Text = "Ebene8"
                gbWahl.Text = "Wahl"
                gbPosition.Text = "Position"
                btCopyPosition.Text = "Kopiere Wahl"
                btSetAllXPos.Text = "Setze XPos Spalte"
                btSetPosition.Text = "Setze Wahl"
                btSetAllYPos.Text = "Setze YPos Reihe"
                CbOnline.Text = "Online"
                cbSetExisting.Text = "Setze nur vorhandene Wahlen"
                gbControl.Text = "Test"
                btInputs.Text = "Eingänge"
                btPendelLeft.Text = "Pendel links"
                btReibrolle.Text = "Reibrolle"
                btPendelRight.Text = "Pendel rechts"
                btKippenBack.Text = "Korb kippen zurück"
                btKippenReverse.Text = "Korb kippen zurück (rev.)"
                btKippenFront.Text = "Korb kippen vor"
                btShutterClose.Text = "Shutter zu"
                btShutterOpen.Text = "Shutter auf"
                btRondelClose.Text = "Rondel zu"
                btRondelOpen.Text = "Rondel auf"
                btMXleft.Text = "Fahre nach links"
                btMXright.Text = "Fahre nach rechts"
                btMYdown.Text = "Fahre nach unten"
                btMYup.Text = "Fahre nach oben"
                btLightOn.Text = "Licht an"
                btLightOff.Text = "Licht aus"
                btResetXY.Text = "Fahre zu Ruheposition"
                btGotoAusgabe.Text = "Fahre zu Ausgabe"
                btGotoVorausgabeDX.Text = strGotoVorausgabe
                btGotoSelection.Text = strGotoFach
                btProduktHolen.Text = "Produkt holen"
                btOC.Text = strOverCurrent

            Case 2
                ' Texte
                strVellanoAlreadyRunning = "Vellano already running." & VB.vbLf & _
                     "Programm is terminated."
                strReceiveList = "Receive list from Melbevik"
                strSendList = "Transmit list to Melbevik"
                strVerifyList = "Verify list with Melbevik"
                strErrorList = "Receive errorlist from Melbevik"
                strSelectComPort = "Select COM Port"
                strDisconnect = "Disconnect"
                strSelectionExists = "Selection exists"
                strSelectionNotExists = "Selection not exists"
                strListNotSynchron = "Transmit list needed"
                strListSynchron = "List synchron"
                strNoList = "No List"
                strErrorReceiveList = "Error : receive list"
                strErrorReceiveConfig = "Error : receive configuration"
                strErrorXOffset = "XOffset invalid : set to 0"
                strErrorYOffset = "YOffset invalid : set to 0"
                strErrorXOffsetAusgabe = "XOffsetOutput invalid : set to 0"
                strErrorYOffsetAusgabe = "YOffsetOutput invalid : set to 0"
                strErrorXScale = "XScale invalid : set to 0"
                strErrorYScale = "YScale invalid : set to 0"
                strErrorConfigInvalid = "Error : Configuration invalid"
                strErrorTransmitList = "Error : Transmit list"
                strErrorTransmitConfig = "Error : Transmit configuration"
                strErrorText = "Error"
                strPositionNotEqual = "differences in positions"
                strConfigNotEqual = "differences in configuration"
                strErrorFileFormat = "Error : file format"
                strErrorReadFile = "Error : Read file"
                strErrorWriteFile = "Error : Write file"
                strErrorOpenPort = "COM Port {0} already open"
                strErrorNoPort = "COM Port {0} does not exist"
                strErrorROBSetup = "Error : ROB Setup"
                strErrorNotHexNumber = "No hexadecimal number"
                strErrorFormatFlagEWFile = "Error flag : File ErrorWarn"
                strErrorFormatEWFile = "Error : File format ErrorWarn"
                strErrorFormatFlagHWTFile = "Error flag : File HardwareTest"
                strErrorFormatHWTFile = "Error : File Format HardwareTest"
                strQueryReceiveList = "Receive list from Melbevik ?"
                strQueryTransmitList = "Transmit list to Melbevik ?"
                strSWUpdate = "The Melbevik is now ready to update the software. " & VB.vbLf & _
                    "Therefor please use the programm Flip"
                strErrorSWUpdate = "The Melbevik software doesn't support this command! " & VB.vbLf & _
                    "The BOOT-Jumper of the Melbevik board must be set by hand!"
                strErrorLearn = "Errorr : ROB Learn"
                strErrorWritePosCRC = "Fehler : PositionCRC write"
                strErrorReadPosCRC = "Fehler : PositionCRC read"
                strErrorWriteCfgCRC = "Fehler : ConfigCRC write"
                strErrorReadCfgCRC = "Fehler : ConfigCRC read"
                strErrorWriteHWCfgCRC = "Fehler : HWConfigCRC write"
                strErrorReadHWCfgCRC = "Fehler : HWConfigCRC read"
                strErrorPositionCRCWrong = "Error : Position-CRC invalid"
                strErrorNoPositionCRC = "Error : No Position-CRC"
                strErrorConfigCRCWrong = "Error : Configuration-CRC invalid"
                strErrorNoConfigCRC = "Error : No Configuration-CRC"
                strCalculatedCRC = "Calculated CRC : "
                strMelbevikCalculatedCRC = "Melbevik calculated CRC : "
                strMelbevikSavedCRC = "Melbevik saved CRC : "
                strNoHWVersion = "Melbevik has no HW version"
                strVersionVellano = "Vellano version : "
                strVersionMelbevik = "Version needed by Melbevik : "
                strNoVersionMelbevik = "Melbevik has no Vellano version"
                strPLDVersionInvalid = "PLD version invalid"
                strPoll = "Poll"
                strOverCurrent = "Overcurrent"
                strErrorTransmitHWCfg = "Error : Send HWConfig"
                strErrorHWCfgCRCWrong = "Error : HWConfig invalid"
                strErrorNoHWCfgCRC = "Error : No HWConfigCRC"
                strHWCfgNotWritten = "HWConfig not written"
                strErrorWriteHWCfg = "Error : Write HWConfig schreiben"
                strErrorHWCfgTest = "Error : HWConfig Test"
                strCfgAutomatIsWrong = "Error : Wrong Automat typ in configuration" & VB.vbLf & "Automat is "
                strCfgInvalid = "Error : Configuration invalid"
                strHgConfigWrong_IsNewArm = "Error : Configuration wrong" & VB.vbLf & "Automat has new lift arm"
                strHgConfigWrong_IsOldArm = "Error : Configuration wrong" & VB.vbLf & "Automat has old lift arm"
                strHgConfigArmSet = "Correct lift arm set" & VB.vbLf & " Configure list again and send list"
                strHWCfgTestOk = "HWConfig test ok"
                strHWCfgWrittenResetNeeded = "HWConfig written. Please restart automat"
                strQuerySoftwareUpdate = "Update Melbevik software?"
                strGotoFach = "Go to selection"
                strGotoFachProduct = "Go to selection and get product"
                strAdjustXYOffsets = "Go to selection to adjust XY-Offsets"
                strAdjustXYScale = "Go to selection to adjust XY-Scale"
                strGotoVorausgabe = "Go to pre-delivery unit"
                strAdjustXYOffsets_Ausgabe = "Go to pre-delivery unit to adjust XY-Offsets output"
                strErrorDoorOpen = "Door open"

                ' Menues
                miList.Text = "List"
                miNew.Text = "New"
                miLoad.Text = "Load"
                miSave.Text = "Save"
                miAction.Text = "Action"
                miReceive.Text = "Receive"
                miTransmit.Text = "Transmit"
                miVerify.Text = "Verify"
                miErrorList.Text = "Errorlist"
                miConfigure.Text = "Configure"
                miSoftwareUpdate.Text = "Software-Update"
                miMode.Text = "Mode"
                miView.Text = "View"
                miGerman.Text = "German"
                miEnglish.Text = "English"
                miHelp.Text = "Help"
                miInputs.Text = "Inputs"
                miError.Text = "Errors"
                miLoadErrorList.Text = "Load errorlist"
                miInfo.Text = "Info"

                ' Toolbar
                tbbNew.ToolTipText = "New list"
                tbbLoad.ToolTipText = "Load list"
                tbbSave.ToolTipText = "Save list"
                tbbReceive.ToolTipText = strReceiveList
                tbbTransmit.ToolTipText = strSendList
                tbbVerify.ToolTipText = strVerifyList
                tbbErrorList.ToolTipText = strErrorList
                tbbConfigure.ToolTipText = "Configure Melbevik"
                tbbSoftwareUpdate.ToolTipText = "Software Update"
                tbbInfo.ToolTipText = " Info"

                ' Statusbar
                lbsoftware.Text = "Software:"
                lbStatus.Text = "State:"

                ' Buttons
                btPoll.Text = strPoll
                btHWT.Text = "Tests"
                ' Groupboxen
                gbAutomat.Text = "Automat"
                gbEbene1.Text = "Shelf1"
                gbEbene2.Text = "Shelf2"
                gbEbene3.Text = "Shelf3"
                gbEbene4.Text = "Shelf4"
                gbEbene5.Text = "Shelf5"
                gbEbene6.Text = "Shelf6"
                gbEbene7.Text = "Shelf7"
                gbEbene8.Text = "Shelf8"
                gbWahl.Text = "Selection"
                gbPosition.Text = "Position"
                btCopyPosition.Text = "Copy selection"
                btSetAllXPos.Text = "Set XPos column"
                btSetPosition.Text = "Set selection"
                btSetAllYPos.Text = "Set YPos row"
                CbOnline.Text = "Online"
                cbSetExisting.Text = "Set only existing selections"
                gbControl.Text = "Test"
                btInputs.Text = "Inputs"
                btPendelLeft.Text = "Pendulum left"
                btReibrolle.Text = "Conveyor"
                btPendelRight.Text = "Pendulum right"
                btKippenBack.Text = "Basket tilt backwards"
                btKippenReverse.Text = "Basket tilt backwards (rev.)"
                btKippenFront.Text = "Basket tilt forwards"
                btShutterClose.Text = "Shutter closed"
                btShutterOpen.Text = "Shutter open"
                btRondelClose.Text = "Carousel closed"
                btRondelOpen.Text = "Carousel open"
                btMXleft.Text = "Move leftwards"
                btMXright.Text = "Move rightwards"
                btMYdown.Text = "Move downwards"
                btMYup.Text = "Move upwards"
                btLightOn.Text = "Light on"
                btLightOff.Text = "Light off"
                btResetXY.Text = "Go to home position"
                btGotoAusgabe.Text = "Go to delivery unit"
                btGotoVorausgabeDX.Text = strGotoVorausgabe
                btGotoSelection.Text = strGotoFach
                btProduktHolen.Text = "Get product"
                btOC.Text = strOverCurrent
        End Select
        ' The Disconnect entry added by Scan_Ports keeps its old text unless it is replaced here.
        ' The count check covers the first call at load, which runs before the combo has any
        ' items.
        If cbxPort.Items.Count > 0 Then
            cbxPort.Items(0) = strDisconnect
        End If
        SetStatus()
    End Sub

    ''' <summary>
    ''' Derives the enabled and visible state of every control from the shared flags. Flag_Idle
    ''' gates almost all actions, Flag_Port gates those that talk to the controller, Flag_List gates
    ''' those that need a list, and Flag_Mode controls what is shown. It must run again after any of
    ''' these flags changes.
    ''' </summary>
    Private Sub SetConfiguratorStates()
        ' Enables setzen
        cbxPort.Enabled = Flag_Idle
        miNew.Enabled = Flag_Idle
        tbbNew.Enabled = Flag_Idle
        miLoad.Enabled = Flag_Idle
        tbbLoad.Enabled = Flag_Idle
        miSave.Enabled = Flag_List And Flag_Idle
        tbbSave.Enabled = Flag_List And Flag_Idle
        miReceive.Enabled = Flag_Port And Flag_Idle
        tbbReceive.Enabled = Flag_Port And Flag_Idle
        miTransmit.Enabled = Flag_Port And Flag_List And Flag_Idle
        tbbTransmit.Enabled = Flag_Port And Flag_List And Flag_Idle
        miVerify.Enabled = Flag_Port And Flag_List And Flag_Idle
        tbbVerify.Enabled = Flag_Port And Flag_List And Flag_Idle
        miErrorList.Enabled = Flag_Port And Flag_Idle
        tbbErrorList.Enabled = Flag_Port And Flag_Idle
        miConfigure.Enabled = Flag_Idle
        tbbConfigure.Enabled = Flag_Idle
        miSoftwareUpdate.Enabled = Flag_Port And Flag_Idle
        tbbSoftwareUpdate.Enabled = Flag_Port And Flag_Idle
        miInfo.Enabled = True
        tbbInfo.Enabled = True
        gbAutomat.Enabled = Flag_List And Flag_Idle
        gbControl.Enabled = Flag_Port And Flag_Idle
        gbPosition.Visible = Flag_Mode
        gbPosition.Enabled = Flag_Mode And Flag_Idle
        CbOnline.Enabled = Flag_Port And Flag_Idle
        gbWahl.Enabled = Flag_Selection And Flag_Idle
        ' The move buttons do not check Flag_Idle. They need a connected port and a list that has
        ' not been modified since it was last in sync.
        btGotoSelection.Enabled = Flag_Port And Flag_Selection And Flag_List And Not Flag_ListModified
        btGotoVorausgabeDX.Enabled = Flag_Port And Flag_List And Not Flag_ListModified
        btGotoAusgabe.Enabled = Flag_Port And Flag_List And Not Flag_ListModified
        btCopyPosition.Enabled = Flag_Selection And Flag_List And Flag_Idle
        btSetPosition.Enabled = Flag_Selection And Flag_List And Flag_Idle
        btSetAllXPos.Enabled = Flag_Selection And Flag_List And Flag_Idle
        btSetAllYPos.Enabled = Flag_Selection And Flag_List And Flag_Idle
        btPoll.Visible = Flag_Mode
        btHWT.Visible = Flag_Mode
        ' In Flag_Mode the overcurrent button shows when no port is open, or when the connected
        ' controller reports a feature level above 0. For example, with Flag_Mode and Flag_Port
        ' set and a feature level of 0, it is hidden.
        btOC.Visible = (Flag_Mode And Flag_Port And (Melbevik_FeatureLevel > 0)) Or (Not Flag_Port And Flag_Mode)
        btHWT.Enabled = Flag_Mode And Flag_Port And Flag_Idle
        btDoExpert.Visible = Flag_Mode
        cbxExpert.Visible = Flag_Mode
        cbxExpert.Enabled = Flag_Port And Flag_Idle

        ' The hardware configuration button shows only when both Flag_Mode and hwcfgflag are set.
        btHWCfg.Visible = Flag_Mode And hwcfgflag
        btHWCfg.Enabled = Flag_Port And Flag_Idle

        ' This final assignment decides CbOnline.Enabled and replaces the earlier one. As a
        ' result, the box depends only on a connected port and an unmodified list, not on
        ' Flag_Idle.
        If Flag_Port And Not Flag_ListModified Then
            CbOnline.Enabled = True
        Else
            CbOnline.Enabled = False
        End If
        SetStatus()
    End Sub

End Class
