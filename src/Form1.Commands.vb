' Menu, toolbar and button handlers that drive the machine's configuration, the position list and
' direct commands over ComPort, all sharing the form's RobList positions, the Hg* configuration
' fields and the Flag_* state flags. Most modal actions follow one bracket: clear selection, set
' Flag_Idle False and call SetConfiguratorStates, run the dialog or transfer, then set Flag_Idle
' True and call SetConfiguratorStates again. myform_Configure rebuilds every RobList position from
' the configuration, and the Adjust* dialogs feed their results back through it with a mode saying
' which values to replace. Position edits made online are sent with RobLearn and then followed by
' WritePositionCRC, which stores a CRC of the whole list on the machine and checks what the
' machine reports back.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One entry of RobList. xpos and ypos are the current position values that are saved, loaded,
    ''' sent and covered by the position CRC. myform_LoadList sets old_xpos and old_ypos to DUMMY_XP
    ''' and DUMMY_YP.
    ''' </summary>
    Public Structure StructRobList
        Dim xpos As Integer
        Dim ypos As Integer
        Dim old_xpos As Integer
        Dim old_ypos As Integer
        Dim cb As CheckBox
    End Structure

    ''' <summary>
    ''' One expert command for btDoExpert: args are the bytes passed to RobExpert, inp is the index
    ''' in args overwritten with a value the user enters (-1 for none), and oup is how many answer
    ''' bytes are shown (-1 for none).
    ''' </summary>
    Public Structure StructExpertList
        Dim text As String
        Dim args As Byte()
        Dim inp As Integer
        Dim oup As Integer
    End Structure

    ''' <summary>
    ''' Entry type of HWTList, which is handed whole to the HardwareTest dialog.
    ''' </summary>
    Public Structure StructHWTList
        Dim text As String
        Dim mode As Byte
        Dim cmd As Byte
        Dim args As Byte()
    End Structure

    Public Structure strucAutomat
        Dim Name As String
        Dim HgAutomat As Integer
        Dim FachTypes As Byte()
        Dim MaxHg As Byte

    End Structure

    ''' <summary>
    ''' Opens the configuration dialog and, on OK, takes its values and recomputes every RobList
    ''' position from them. mode chooses which stored values the dialog starts from: MODE_ADJXY uses
    ''' the ADJHg* X/Y offsets, MODE_ADJXYOUTPUT the ADJHg* output offsets, MODE_ADJXYSCALE the
    ''' ADJHg* scales, and MODE_NORMAL only the stored values. Because the adjust modes still go
    ''' through this dialog, cancelling it discards the adjusted values.
    ''' </summary>
    Private Sub myform_Configure(ByVal mode As Byte)
        Dim cf As Config
        Dim HasChanged As Boolean
        Dim temp64 As ULong
        Dim position(7) As Integer
        Dim i, x, ix, iy As Integer
        Dim xposoutofrange As Boolean = False
        Dim xoffset, yoffset As Short

        HasChanged = False
        ' Selection and checkboxes are cleared and the form is marked busy before the modal
        ' dialog. The end of this method reverses this whether or not OK was pressed.
        DeselectAllCbs(-1)
        SetSelection(-1, False)
        Flag_Idle = False
        SetConfiguratorStates()

        ' InitConfig runs only when no configuration is loaded yet, so the dialog starts from
        ' defaults instead of empty fields.
        If Not Flag_Config Then
            InitConfig()
        End If

        cf = New Config
        cf.MaxAutomaten = MaxAutomaten
        cf.Automaten = Automaten
        cf.Language = Language
        cf.HgAutomat = HgAutomat
        cf.HgConfig = HgConfig


        ' HgPosition and HgFachType always have 8 entries, one per row of the position grid built
        ' below.
        For i = 0 To 7
            cf.HgPosition(i) = HgPosition(i)
            cf.HgFachType(i) = HgFachType(i)
        Next

        ' Exactly one branch applies. A mode value other than these four leaves the offsets and
        ' scales on cf as the dialog creates them.
        If mode = MODE_ADJXY Then
            cf.HgXOffset = ADJHgXOffset
            cf.HgYOffset = ADJHgYOffset
            cf.HgXScale = HgXScale
            cf.HgYScale = HgYScale
            cf.HgXOffsetAusgabe = HgXOffsetAusgabe
            cf.HgYOffsetAusgabe = HgYOffsetAusgabe

        ElseIf mode = MODE_ADJXYOUTPUT Then
            cf.HgXOffset = HgXOffset
            cf.HgYOffset = HgYOffset
            cf.HgXScale = HgXScale
            cf.HgYScale = HgYScale
            cf.HgXOffsetAusgabe = ADJHgXOffsetAusgabe
            cf.HgYOffsetAusgabe = ADJHgYOffsetAusgabe

        ElseIf mode = MODE_ADJXYSCALE Then
            cf.HgXOffset = HgXOffset
            cf.HgYOffset = HgYOffset
            ' AdjustXYScale hands the scales to its dialog negated, so negating them here restores
            ' the sign. For example, HgXScale 3 is shown as -3; if the user sets -5, ADJHgXScale
            ' is -5 and cf.HgXScale becomes 5.
            cf.HgXScale = -ADJHgXScale
            cf.HgYScale = -ADJHgYScale
            cf.HgXOffsetAusgabe = HgXOffsetAusgabe
            cf.HgYOffsetAusgabe = HgYOffsetAusgabe

        ElseIf mode = MODE_NORMAL Then
            cf.HgXOffset = HgXOffset
            cf.HgYOffset = HgYOffset
            cf.HgXScale = HgXScale
            cf.HgYScale = HgYScale
            cf.HgXOffsetAusgabe = HgXOffsetAusgabe
            cf.HgYOffsetAusgabe = HgYOffsetAusgabe

        End If
        ' The dialog only gets the port when Flag_Port is set; otherwise it gets Nothing.
        If Flag_Port Then
            cf.cp = ComPort
        Else
            cf.cp = Nothing

        End If
        cf.DELTAX = DELTAX
        cf.DELTAY = DELTAY
        cf.CORRX = CORRX
        cf.CORRY = CORRY

        If cf.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            'Copy obtained parameters to formglobal variables
            'Mark HasChanged if any have changed

            If cf.HgAutomat <> HgAutomat Then
                HasChanged = True
            End If
            HgAutomat = cf.HgAutomat

            If cf.HgConfig <> HgConfig Then
                HasChanged = True
            End If
            HgConfig = cf.HgConfig

            For i = 0 To 7
                If cf.HgPosition(i) <> HgPosition(i) Then
                    HasChanged = True
                End If
                HgPosition(i) = cf.HgPosition(i)
                If cf.HgFachType(i) <> HgFachType(i) Then
                    HasChanged = True
                End If
                HgFachType(i) = cf.HgFachType(i)
            Next


            If cf.HgXOffset <> HgXOffset Then
                HasChanged = True
            End If
            HgXOffset = cf.HgXOffset

            If cf.HgYOffset <> HgYOffset Then
                HasChanged = True
            End If
            HgYOffset = cf.HgYOffset

            If cf.HgXOffsetAusgabe <> HgXOffsetAusgabe Then
                HasChanged = True
            End If
            HgXOffsetAusgabe = cf.HgXOffsetAusgabe

            If cf.HgYOffsetAusgabe <> HgYOffsetAusgabe Then
                HasChanged = True
            End If
            HgYOffsetAusgabe = cf.HgYOffsetAusgabe

            If cf.HgXScale <> HgXScale Then
                HasChanged = True
            End If
            HgXScale = cf.HgXScale

            ' ix is an X scale factor in units of 1/10000000, built by integer division. With
            ' HgXScale 0 the divisor is 61050, so ix is 10000000 (factor 1). With HgXScale 1 and
            ' DELTAX 1 it is 610500000000 \ 60950 = 10016406.
            If HgAutomat = ROB99 Or HgAutomat = COM99 Then
                temp64 = 610500000000 \ (61050 - (HgXScale * 100 * DELTAX))
            Else
                temp64 = 370500000000 \ (37050 - (HgXScale * 100 * DELTAX))
            End If
            ix = CInt(temp64)

            If cf.HgYScale <> HgYScale Then
                HasChanged = True
            End If
            HgYScale = cf.HgYScale
            ' iy is the Y scale factor in the same units. With HgYScale 0 the divisor is 125200,
            ' which gives 10000000 (factor 1).
            temp64 = 1252000000000 \ (125200 - (HgYScale * 100 * DELTAY))
            iy = CInt(temp64)

            'delete all eles not needed

            For i = MINWAHL To MAXWAHL
                ' All selections are zeroed first, so any entry the grid loop below does not write
                ' ends up as 0/0.
                RobList(i).xpos = 0
                RobList(i).ypos = 0
            Next

            For i = 0 To 7
                ' Bit 0 of HgConfig chooses how HgPosition is read. When it is clear, the value is
                ' used directly. When it is set, the value is a 1-based index into MM2HG, and 0
                ' means the row has no position.
                If (HgConfig And 1) = 0 Then
                    position(i) = HgPosition(i)
                Else
                    If HgPosition(i) > 0 Then
                        position(i) = MM2HG(HgPosition(i) - 1)
                    Else
                        position(i) = 0
                    End If
                End If
            Next

            For i = 0 To 7
                ' For standard, extended double and extended high-double slots, a row position
                ' above MAXWAHL drops the row to 0, so all its entries are written as 0/0.
                If position(i) > MAXWAHL And (HgFachType(i) = FT_STANDARD Or HgFachType(i) = FT_EXTENDED_DOUBLE Or HgFachType(i) = FT_EXTENDED_HIGHDOUBLE) Then
                    position(i) = 0
                End If
            Next
            yoffset = HgYOffset
            xoffset = HgXOffset

            ' Bit 7 (value 128) of HgConfig adds NEWARM_OFFSETY to every Y position computed
            ' below.
            If (HgConfig And 128) = 128 Then
                yoffset_newarm = NEWARM_OFFSETY
            Else
                yoffset_newarm = 0
            End If
            ' The grid has 8 rows of 10 columns, and row i, column x maps to selection number (i +
            ' 1) * MINWAHL + x. For example, row 2, column 3 is 3 * MINWAHL + 3. Each of these 80
            ' entries is written, even when it gets 0/0.
            For i = 0 To 7
                For x = 0 To 9
                    Dim num As Integer = ((i + 1) * MINWAHL) + x
                    Dim ypos As Double = 0
                    Dim xpos As Double = 0
                    ' temp stays -1 when the row has no position, when the machine type and slot
                    ' type have no table, or for ROBTEST. Such entries are stored as 0/0.
                    Dim temp As Integer = -1

                    If position(i) > 0 Then

                        If HgAutomat = ROB75 Then
                            If HgFachType(i) = FT_STANDARD Then
                                temp = ROB75_FT1_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_DOUBLE Then
                                temp = ROB75_FT2_xpostb(x)
                            End If
                        ElseIf HgAutomat = ROB99 Then
                            If HgFachType(i) = FT_STANDARD Then
                                temp = ROB99_FT1_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_DOUBLE Then
                                temp = ROB99_FT2_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_HIGHDOUBLE Then
                                temp = ROB99_FT3_xpostb(x)
                            End If


                        ElseIf HgAutomat = COM75 Then
                            If HgFachType(i) = FT_STANDARD Then
                                temp = COM75_FT1_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_DOUBLE Then
                                temp = COM75_FT2_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_DELUXE Then
                                temp = COM75_FT4_xpostb(x)
                            End If
                        ElseIf HgAutomat = COM99 Then
                            If HgFachType(i) = FT_STANDARD Then
                                temp = COM99_FT1_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_DOUBLE Then
                                temp = COM99_FT2_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_HIGHDOUBLE Then
                                temp = COM99_FT3_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_DELUXE Then
                                temp = COM99_FT4_xpostb(x)
                            ElseIf HgFachType(i) = FT_EXTENDED_DOUBLE_OBEN_LINKS Then
                                temp = COM99_FT6_xpostb(x)
                            End If
                        ElseIf HgAutomat = ROBTEST Then

                        End If
                    End If

                    If temp >= 0 Then
                        ' Y depends only on the row. (position - 1) raster steps are scaled down
                        ' by 10000 with rounding through the +5000. For example, 123456 + 5000 =
                        ' 128456, which gives 12 after \10000.
                        Dim steps As Integer = ((position(i) - 1) * MY_StepsPerRASTER_S32) + 5000

                        steps \= 10000
                        ' Multiplying by iy and dividing by 10000000 applies the Y scale; with iy
                        ' 10000000 the step count is unchanged.
                        temp64 = CULng(steps) * iy \ 10000000

                        ypos = temp64
                        ' A rounded fixed Y offset is added (OFFSETY plus the optional new-arm
                        ' offset, converted from mm to steps in the same x10000 fixed point), and
                        ' the user's HgYOffset is subtracted.
                        ypos += ((((OFFSETY + yoffset_newarm) * MY_StepsPerMM_S32) + 5000) \ 10000) - yoffset

                        ' X comes from the per-column table value for the machine and slot type,
                        ' scaled by ix in the same way as Y.
                        temp64 = CULng(temp) * ix \ 10000000

                        xpos = temp64

                        xpos += -xoffset
                        ' An X below 0 or above &H7FFF is replaced by a marker value, and
                        ' xposoutofrange is set. The entry is still stored below. Y gets no such
                        ' range check.
                        If xpos < 0 Then
                            xpos = &HDF06
                            xposoutofrange = True
                        End If
                        If xpos > &H7FFF Then
                            xpos = &HDF07
                            xposoutofrange = True
                        End If
                    End If

                    RobList(num).xpos = xpos
                    RobList(num).ypos = ypos
                Next
            Next

            ' When any X was out of range, RobList already holds the new values, including the
            ' markers, but the list and config flags are left as they were.
            If xposoutofrange Then
                MsgBox("XPos < 0")

            Else
                Flag_List = True
                Flag_ListModified = True
                Flag_Config = True

            End If

        End If
        ' These steps run after both OK and Cancel, restoring the idle state taken at the start.
        cf.Dispose()
        Flag_Idle = True
        SetConfiguratorStates()
        DeselectAllCbs(-1)
    End Sub
    Private Sub myform_SoftwareUpdate()
        ' The update needs confirmation first. When RobBoot succeeds, the port is reopened with
        ' myform_OpenCom(0) and the form is minimised; when it fails, only an error is shown.
        If MsgBox(strQuerySoftwareUpdate, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            If ComPort.RobBoot Then
                myform_OpenCom(0)
                MsgBox(strSWUpdate)
                Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
            Else
                MsgBox(strErrorSWUpdate)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Only Language is passed to the Modus dialog. On OK, InitAutomaten runs and the controls are
    ''' refreshed.
    ''' </summary>
    Private Sub myform_Mode()
        Dim md As Modus
        md = New Modus
        md.Language = Language

        If md.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            InitAutomaten()
            SetConfiguratorStates()
        End If
    End Sub

    Private Sub myform_info()
        Dim infoDlg As Info
        infoDlg = New Info
        infoDlg.version = VellanoVersion
        infoDlg.subversion = VellanoSubVersion
        infoDlg.day = BuildDay
        infoDlg.month = BuildMonth
        infoDlg.year = BuildYear

        infoDlg.ShowDialog()

    End Sub


    ''' <summary>
    ''' Starts an empty list. With Flag_Config False, myform_SaveList writes no configuration line
    ''' and myform_Configure calls InitConfig again. FileName is cleared so the title shows no file.
    ''' </summary>
    Private Sub myform_NewList()
        SetSelection(-1, False)
        InitConfig()
        For i As Integer = MINWAHL To MAXWAHL
            RobList(i).xpos = 0
            RobList(i).ypos = 0
        Next
        Flag_Config = False
        Flag_List = True
        Flag_ListModified = True
        FileName = ""
        Me.Text = "Vellano"
        DeselectAllCbs(-1)
        SetConfiguratorStates()
    End Sub

    ''' <summary>
    ''' Writes the list as text: ROBLIST, the configuration line when the list has one (decimal
    ''' values separated by ';'), then "sel;XXXX;YYYY" for every selection with hex positions.
    ''' </summary>
    Private Sub myform_SaveList()
        Dim sw As System.IO.StreamWriter
        SaveFileDialog1.Filter = "(*.txt)|*.txt|(*.*)|*.*"
        ' The dialog opens in the directory stored under the "Directory" setting, and a successful
        ' save stores the new directory there.
        SaveFileDialog1.InitialDirectory = getsetting("Directory")
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                savesetting("Directory", New System.IO.FileInfo(SaveFileDialog1.FileName).DirectoryName)
                sw = New System.IO.StreamWriter(SaveFileDialog1.FileName)
                sw.WriteLine("ROBLIST")
                If Flag_Config Then
                    ' 24 fields in this order: automat, config, 8 positions, 8 slot types,
                    ' YOffset, XOffset, XOffsetAusgabe, YOffsetAusgabe, XScale, YScale.
                    ' myform_LoadList reads them by these indices, so the two methods must change
                    ' together.
                    sw.WriteLine(String.Join(";", New Object() {HgAutomat, HgConfig, String.Join(";", HgPosition), String.Join(";", HgFachType), _
                        HgYOffset, HgXOffset, HgXOffsetAusgabe, HgYOffsetAusgabe, HgXScale, HgYScale}))
                End If
                For i As Integer = MINWAHL To MAXWAHL
                    ' X4 writes at least four uppercase hex digits. For example, xpos 300 is
                    ' written as "012C".
                    sw.WriteLine("{0};{1:X4};{2:X4}", i, RobList(i).xpos, RobList(i).ypos)
                Next
                sw.Close()
                FileName = SaveFileDialog1.FileName
                Me.Text = "Vellano    :    " & FileName
            Catch ex As Exception
                MsgBox(strErrorWriteFile)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads a list written by myform_SaveList. A file that does not parse leaves the list as it
    ''' was.
    ''' </summary>
    Private Sub myform_LoadList()
        Dim lines() As String
        Dim f() As String
        ' cfg holds the 24 configuration fields by the indices myform_SaveList writes.
        Dim cfg(23) As Integer
        Dim hascfg As Boolean = False
        ' pos starts as all zeros, so any selection missing from the file is loaded as 0/0.
        Dim pos(MAXWAHL, 1) As Integer
        Dim sel As Integer
        OpenFileDialog1.Filter = "(*.txt)|*.txt|(*.*)|*.*"
        OpenFileDialog1.InitialDirectory = getsetting("Directory")
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Try
            savesetting("Directory", New System.IO.FileInfo(OpenFileDialog1.FileName).DirectoryName)
            lines = System.IO.File.ReadAllLines(OpenFileDialog1.FileName)
        Catch ex As Exception
            MsgBox(strErrorReadFile)
            Exit Sub
        End Try
        ' An empty file, or one whose first line is not exactly "ROBLIST", is refused before any
        ' state changes.
        If lines.Length = 0 OrElse lines(0) <> "ROBLIST" Then
            MsgBox(strErrorFileFormat)
            Exit Sub
        End If
        For i As Integer = 1 To lines.Length - 1
            f = lines(i).Split(";"c)
            ' Only the first 24-field line is taken as the configuration. A second one reaches the
            ' last branch and is refused as a format error.
            If f.Length = 24 And Not hascfg Then
                For j As Integer = 0 To 23
                    If Not Integer.TryParse(f(j), cfg(j)) Then
                        MsgBox(strErrorFileFormat)
                        Exit Sub
                    End If
                Next
                hascfg = True
            ElseIf f.Length = 3 AndAlso Integer.TryParse(f(0), sel) AndAlso sel >= MINWAHL And sel <= MAXWAHL Then
                pos(sel, 0) = Config.hexval(f(1))
                pos(sel, 1) = Config.hexval(f(2))
                ' A negative result from Config.hexval, or an empty field, is reported as not hex,
                ' and the whole load stops.
                If pos(sel, 0) < 0 Or pos(sel, 1) < 0 Or f(1) = "" Or f(2) = "" Then
                    MsgBox(strErrorNotHexNumber)
                    Exit Sub
                End If
            ElseIf lines(i) <> "" Then
                MsgBox(strErrorFileFormat)
                Exit Sub
            End If
        Next
        ' Nothing above changes form state, so every early Exit Sub leaves the previous list and
        ' configuration untouched.
        SetSelection(-1, False)
        ' Positions are taken from the file as they are and are not recomputed from the
        ' configuration. Without a configuration line, InitConfig supplies the defaults and
        ' Flag_Config becomes False.
        If hascfg Then
            HgAutomat = cfg(0)
            HgConfig = cfg(1)
            For i As Integer = 0 To 7
                HgPosition(i) = cfg(2 + i)
                HgFachType(i) = cfg(10 + i)
            Next
            HgYOffset = cfg(18)
            HgXOffset = cfg(19)
            HgXOffsetAusgabe = cfg(20)
            HgYOffsetAusgabe = cfg(21)
            HgXScale = cfg(22)
            HgYScale = cfg(23)
        Else
            InitConfig()
        End If
        For i As Integer = MINWAHL To MAXWAHL
            RobList(i).xpos = pos(i, 0)
            RobList(i).ypos = pos(i, 1)
            ' The old_ fields of every selection are reset to the DUMMY values after a load.
            RobList(i).old_xpos = DUMMY_XP
            RobList(i).old_ypos = DUMMY_YP
        Next
        Flag_Config = hascfg
        Flag_List = True
        Flag_ListModified = True
        FileName = OpenFileDialog1.FileName
        Me.Text = "Vellano    :    " & FileName
        DeselectAllCbs(-1)
        SetConfiguratorStates()
    End Sub

    Private Sub myform_ReceiveList()
        If MsgBox(strQueryReceiveList, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' The transfer runs only after the user confirms. myform_VerifyList below runs without
            ' asking.
            myform_ListJob(AddressOf receivelist)
        End If
    End Sub

    Private Sub myform_SendList()
        If MsgBox(strQueryTransmitList, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            myform_ListJob(AddressOf sendlist)
        End If
    End Sub

    Private Sub myform_VerifyList()
        myform_ListJob(AddressOf verifylist)
    End Sub

    ''' <summary>
    ''' Runs a transfer of the list with the form busy, as myform_Configure does.
    ''' </summary>
    Private Sub myform_ListJob(ByVal job As Func(Of Boolean))
        ' Same busy bracket as myform_Configure: selection cleared, Flag_Idle False, controls
        ' refreshed, then restored after the job.
        DeselectAllCbs(-1)
        SetSelection(-1, False)
        Flag_Idle = False
        SetConfiguratorStates()
        ' The Boolean the job returns is not used here; the job reports its own outcome.
        job()
        Flag_Idle = True
        DeselectAllCbs(-1)
        SetConfiguratorStates()
    End Sub

    'buttons of RESET menue
    Private Sub btReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResetXY.Click
        ' Each of these debug buttons sends one RobDebug command with a fixed argument and does
        ' not look at the result.
        ComPort.RobDebug(Rs232.ROB_CMD_ResetXY, 0)
    End Sub
    'buttons of KIPPEN menue
    Private Sub btPendelLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPendelLeft.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Pendel, Rs232.Pendel_Left)
    End Sub

    Private Sub btPendelRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPendelRight.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Pendel, Rs232.Pendel_Right)
    End Sub

    Private Sub btShutterClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btShutterClose.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Shutter, Rs232.Shutter_Close)

    End Sub
    Private Sub btRondelClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRondelClose.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Rondel, Rs232.Rondel_Close)
    End Sub
    Private Sub btRondelOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRondelOpen.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Rondel, Rs232.Rondel_Open)
    End Sub
    Private Sub btKippenBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btKippenBack.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Kippen, Rs232.Kippen_Back)
    End Sub
    Private Sub btShutterOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btShutterOpen.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Shutter, Rs232.Shutter_Open)

    End Sub


    ''' <summary>
    ''' Opens Inputs in mode 1 with the port, unlike myform_showinputs, which uses mode 0 with no
    ''' port. The dialog result is not used.
    ''' </summary>
    Private Sub btInputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInputs.Click
        Dim inp As Inputs
        inp = New Inputs
        inp.cp = ComPort
        inp.Language = Language
        inp.mode = 1

        Flag_Idle = False
        SetConfiguratorStates()

        If inp.ShowDialog = Windows.Forms.DialogResult.OK Then

        Else

        End If
        inp.Dispose()
        Flag_Idle = True
        SetConfiguratorStates()

    End Sub


    Private Sub btGotoSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGotoSelection.Click
        ' CByte needs selection to be within 0 to 255.
        ComPort.RobDebug(Rs232.ROB_CMD_GotoSelection, CByte(selection))

    End Sub

    ''' <summary>
    ''' Lets the user adjust the X/Y offsets starting from the stored ones. On OK, the results go
    ''' through myform_Configure(MODE_ADJXY), which rebuilds all positions with them once its own
    ''' dialog is confirmed too.
    ''' </summary>
    Private Sub AdjustXYOffsets()
        Dim ao As AdjustOffsets
        ao = New AdjustOffsets

        ao.Language = Language
        ao.cp = ComPort
        ao.Mode = AdjustOffsets.ADJUSTXY_OFFSETS
        ao.Selection = CByte(selection)
        ao.XOffset = HgXOffset
        ao.YOffset = HgYOffset

        ao.DELTAX = DELTAX
        ao.DELTAY = DELTAY
        ao.CORRX = CORRX
        ao.CORRY = CORRY

        If ao.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ADJHgXOffset = ao.XOffset
            ADJHgYOffset = ao.YOffset
            myform_Configure(MODE_ADJXY)
        End If
        ao.Dispose()

    End Sub

    ''' <summary>
    ''' Same flow as AdjustXYOffsets, but for the X/Y scales, which the AdjustOffsets dialog carries
    ''' in its XOffset and YOffset fields.
    ''' </summary>
    Private Sub AdjustXYScale()
        Dim ao As AdjustOffsets
        ao = New AdjustOffsets

        ao.Language = Language
        ao.cp = ComPort
        ao.Mode = AdjustOffsets.ADJUSTXY_SCALE
        ao.Selection = CByte(selection)
        ' The scales are passed negated. myform_Configure(MODE_ADJXYSCALE) negates the result back.
        ao.XOffset = -HgXScale
        ao.YOffset = -HgYScale

        ao.DELTAX = DELTAX
        ao.DELTAY = DELTAY
        ao.CORRX = CORRX
        ao.CORRY = CORRY

        If ao.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ADJHgXScale = ao.XOffset
            ADJHgYScale = ao.YOffset
            myform_Configure(MODE_ADJXYSCALE)
        End If
        ao.Dispose()

    End Sub


    Private Sub miLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLoad.Click
        myform_LoadList()
    End Sub

    Private Sub miSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSave.Click
        myform_SaveList()
    End Sub

    Private Sub miReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miReceive.Click
        myform_ReceiveList()
    End Sub

    Private Sub miTransmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTransmit.Click
        myform_SendList()
    End Sub

    Private Sub miVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVerify.Click
        myform_VerifyList()
    End Sub

    Private Sub miError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miErrorList.Click
        myform_ErrorList()
    End Sub

    Private Sub miConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigure.Click
        ' Menu items and toolbar buttons call the same myform_* methods, so a change there covers
        ' both entry points.
        myform_Configure(MODE_NORMAL)
    End Sub

    Private Sub miSoftwareUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSoftwareUpdate.Click
        myform_SoftwareUpdate()
    End Sub

    Private Sub miMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMode.Click
        myform_Mode()
    End Sub

    Private Sub miInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miInfo.Click
        myform_info()
    End Sub

    Private Sub miNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNew.Click
        myform_NewList()

    End Sub

    Private Sub miInputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miInputs.Click
        myform_showinputs()
    End Sub

    Private Sub miErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miError.Click
        myform_showerrorwarn()
    End Sub

    'the TOOLBAR
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by reference; a button not listed here does nothing.
        If e.Button Is tbbNew Then
            myform_NewList()
        ElseIf e.Button Is tbbLoad Then
            myform_LoadList()
        ElseIf e.Button Is tbbSave Then
            myform_SaveList()
        ElseIf e.Button Is tbbReceive Then
            myform_ReceiveList()
        ElseIf e.Button Is tbbTransmit Then
            myform_SendList()
        ElseIf e.Button Is tbbVerify Then
            myform_VerifyList()
        ElseIf e.Button Is tbbErrorList Then
            myform_ErrorList()
        ElseIf e.Button Is tbbConfigure Then
            myform_Configure(MODE_NORMAL)
        ElseIf e.Button Is tbbSoftwareUpdate Then
            myform_SoftwareUpdate()
        ElseIf e.Button Is tbbInfo Then
            myform_info()
        End If

    End Sub

#Region " show inputs only "
    ''' <summary>
    ''' Shows the inputs dialog in mode 0 without a port; its result is not used.
    ''' </summary>
    Private Sub myform_showinputs()
        Dim inp As Inputs
        inp = New Inputs
        inp.cp = Nothing
        inp.Language = Language
        inp.mode = 0
        Flag_Idle = False
        SetConfiguratorStates()

        If inp.ShowDialog = Windows.Forms.DialogResult.OK Then

        Else

        End If
        inp.Dispose()
        Flag_Idle = True
        SetConfiguratorStates()
    End Sub
#End Region


#Region " error and warnings "
    ''' <summary>
    ''' Error/warning dialog in mode 1 without a port. It shares the ErrorWarnList object with the
    ''' other two Fehler calls below.
    ''' </summary>
    Private Sub myform_showerrorwarn()
        DeselectAllCbs(-1)
        SetSelection(-1, False)
        Flag_Idle = False
        SetConfiguratorStates()

        Dim flt As Fehler
        flt = New Fehler()
        flt.mode = 1
        flt.cp = Nothing
        flt.version = VellanoVersion
        flt.subversion = VellanoSubVersion
        flt.EWList = ErrorWarnList
        flt.Language = Language


        If flt.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
        flt.Dispose()
        Flag_Idle = True
        SetConfiguratorStates()
    End Sub

#End Region

    ''' <summary>
    ''' Same as myform_showerrorwarn but in mode 2, which the miLoadErrorList menu item opens.
    ''' </summary>
    Private Sub myform_loaderrorwarn()
        DeselectAllCbs(-1)
        SetSelection(-1, False)
        Flag_Idle = False
        SetConfiguratorStates()

        Dim flt As Fehler
        flt = New Fehler()
        flt.mode = 2
        flt.cp = Nothing
        flt.version = VellanoVersion
        flt.subversion = VellanoSubVersion
        flt.EWList = ErrorWarnList
        flt.Language = Language


        If flt.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
        flt.Dispose()
        Flag_Idle = True
        SetConfiguratorStates()
    End Sub

    ''' <summary>
    ''' Mode 0 is the only Fehler call here that gets ComPort.
    ''' </summary>
    Private Sub myform_ErrorList()
        DeselectAllCbs(-1)
        SetSelection(-1, False)
        Flag_Idle = False
        SetConfiguratorStates()

        Dim flt As Fehler
        flt = New Fehler()
        flt.mode = 0
        flt.cp = ComPort
        flt.version = VellanoVersion
        flt.subversion = VellanoSubVersion
        flt.EWList = ErrorWarnList
        flt.Language = Language

        flt.ShowDialog()
        flt.Dispose()
        Flag_Idle = True
        SetConfiguratorStates()
    End Sub

#Region " positionbutton "

    Private Sub btCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCopyPosition.Click
        ' With a selection, copies its stored position into the Actuell values and shows them as
        ' four-digit hex. Without a selection, nothing changes.
        If selection > -1 Then
            ActuellXpos = RobList(selection).xpos
            tbActuellXpos.Text = String.Format("{0:X4}", ActuellXpos)
            ActuellYpos = RobList(selection).ypos
            tbActuellYpos.Text = String.Format("{0:X4}", ActuellYpos)
        End If

    End Sub

    ''' <summary>
    ''' Computes a CRC over the whole position list and stores it on the machine, then reads back
    ''' what the machine reports and compares. The CRC starts at 0 and feeds, for each selection
    ''' from MINWAHL to MAXWAHL in order, the high byte and then the low byte of xpos, then of ypos.
    ''' Only the low 16 bits of each value are included.
    ''' </summary>
    Private Sub WritePositionCRC()
        Dim crc As Integer = 0
        Dim ok As Boolean
        For i As Integer = MINWAHL To MAXWAHL
            crc = calccrc16((RobList(i).xpos >> 8) And &HFF, crc)
            crc = calccrc16(RobList(i).xpos And &HFF, crc)
            crc = calccrc16((RobList(i).ypos >> 8) And &HFF, crc)
            crc = calccrc16(RobList(i).ypos And &HFF, crc)

        Next
        crc = crc And &HFFFF

        ' The "CR" word goes to EEPROM word 984 before the CRC goes to word 986. Each step runs
        ' only if the previous one succeeded.
        combuf(0) = Asc("C")
        combuf(1) = Asc("R")
        ok = ComPort.RobWriteEepromWord(984, combuf, strErrorWritePosCRC)
        If ok Then
            ' The CRC is stored high byte first. For example, &H1234 is sent as &H12 then &H34.
            combuf(0) = (crc >> 8) And &HFF
            combuf(1) = crc And &HFF
            ok = ComPort.RobWriteEepromWord(986, combuf, strErrorWritePosCRC)
            If ok Then
                ok = ComPort.RobReadCRC(0, combuf, strErrorReadPosCRC)
                If ok Then
                    ' A first byte of 1 means the machine reported CRCs. Bytes 1-2 and 3-4 are two
                    ' big-endian values that must both equal the local CRC.
                    If combuf(0) = 1 Then
                        Dim CrcIsOk As Boolean
                        CrcIsOk = False
                        If crc = combuf(1) * 256 + combuf(2) Then
                            If crc = combuf(3) * 256 + combuf(4) Then
                                CrcIsOk = True
                            End If
                        End If

                        If Not CrcIsOk Then

                            Dim strings(9) As String

                            strings(0) = strErrorPositionCRCWrong
                            strings(1) = vbLf
                            strings(2) = strCalculatedCRC
                            strings(3) = String.Format("{0:X4}", crc)
                            strings(4) = vbLf
                            strings(5) = strMelbevikCalculatedCRC
                            strings(6) = String.Format("{0:X4}", combuf(1) * 256 + combuf(2))
                            strings(7) = vbLf
                            strings(8) = strMelbevikSavedCRC
                            strings(9) = String.Format("{0:X4}", combuf(3) * 256 + combuf(4))
                            MsgBox(String.Concat(strings))
                        End If
                    Else
                        MsgBox(strErrorNoPositionCRC)
                    End If
                End If
            End If
        End If

    End Sub

    'copys the actuell to selected position
    Private Sub btSetPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSetPosition.Click
        Dim ok As Boolean = True
        If selection > -1 Then


            ' With cbSetExisting checked, only a selection whose stored position passes
            ' test_selectionvalid is overwritten.
            If (Not cbSetExisting.Checked) Or (test_selectionvalid(RobList(selection).xpos, RobList(selection).ypos)) Then
                'store actuell in selected
                ' first online

                Dim x As Integer
                Dim y As Integer
                x = ActuellXpos
                y = ActuellYpos



                ' When online, RobLearn must succeed before the local list changes. An online
                ' change is not marked as modified, but an offline one is.
                If CbOnline.Checked Then
                    'send it
                    ok = ComPort.RobLearn(selection, x, y, strErrorLearn)
                End If
                If ok Then
                    RobList(selection).xpos = x
                    RobList(selection).ypos = y
                    If Not CbOnline.Checked Then Flag_ListModified = True
                    'copy defaults into textfields
                    tbXpos.Text = String.Format("{0:X4}", x)
                    tbYpos.Text = String.Format("{0:X4}", y)
                    ' After an online change, the position CRC on the machine is rewritten and
                    ' checked.
                    If CbOnline.Checked Then WritePositionCRC()
                End If
            End If
            SetConfiguratorStates()
        End If
    End Sub

    Private Sub btSetAllXPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSetAllXPos.Click
        Dim ok As Boolean = True
        If selection > -1 Then
            Dim column As Integer
            Dim line As Integer
            Dim x As Integer
            Dim y As Integer
            ' column is the selection's column in the 8x10 grid. The loop sets that column in all
            ' 8 rows, so with selection 2 * MINWAHL + 4 it sets MINWAHL + 4 through 8 * MINWAHL +
            ' 4. Each slot keeps its own Y.
            column = selection Mod MINWAHL
            For line = 0 To 7
                x = column + ((line + 1) * MINWAHL)
                If (Not cbSetExisting.Checked) Or (test_selectionvalid(RobList(x).xpos, RobList(x).ypos)) Then

                    y = RobList(x).ypos
                    If CbOnline.Checked Then
                        'send it
                        ok = ComPort.RobLearn(x, ActuellXpos, y, strErrorLearn)
                    End If
                    If ok Then
                        RobList(x).xpos = ActuellXpos
                        If Not CbOnline.Checked Then Flag_ListModified = True
                        If selection = x Then
                            'copy defaults into textfields
                            tbXpos.Text = String.Format("{0:X4}", ActuellXpos)
                            tbYpos.Text = String.Format("{0:X4}", y)
                        End If
                    Else
                        ' The first failed RobLearn stops the loop. Slots already learned keep the
                        ' new X, and when online the CRC is still written afterwards.
                        Exit For

                    End If
                End If
            Next
            If CbOnline.Checked Then WritePositionCRC()
            DeselectAllCbs(selection)
            SetConfiguratorStates()
        End If

    End Sub

    Private Sub btSetAllYPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSetAllYPos.Click
        Dim ok As Boolean = True
        If selection > -1 Then
            Dim column As Integer
            Dim line As Integer
            Dim x As Integer
            Dim xpos As Integer
            ' column becomes the first selection of the selection's row. For example, 3 * MINWAHL
            ' + 7 gives 3 * MINWAHL. The loop then sets Y for the 10 selections of that row.
            column = selection \ MINWAHL
            column *= MINWAHL
            For line = 0 To 9
                x = column + line
                If (Not cbSetExisting.Checked) Or (test_selectionvalid(RobList(x).xpos, RobList(x).ypos)) Then
                    ' The slot's existing X is sent back unchanged.
                    xpos = RobList(x).xpos
                    If CbOnline.Checked Then
                        'send it
                        ok = ComPort.RobLearn(x, xpos, ActuellYpos, strErrorLearn)
                    End If
                    If ok Then
                        RobList(x).ypos = ActuellYpos
                        If Not CbOnline.Checked Then Flag_ListModified = True
                        If selection = x Then
                            'copy defaults into textfields
                            tbXpos.Text = String.Format("{0:X4}", xpos)
                            tbYpos.Text = String.Format("{0:X4}", ActuellYpos)
                        End If
                    Else
                        ' As in btSetAllXPos_Click, the first failed learn stops the loop. When
                        ' online, the CRC is written anyway.
                        Exit For

                    End If
                End If
            Next
            If CbOnline.Checked Then WritePositionCRC()
            DeselectAllCbs(selection)
            SetConfiguratorStates()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Each tick lowers ComPort.TimerVal by one, never below 0, and only while a port exists.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed

        If Not ComPort Is Nothing Then

            If ComPort.TimerVal > 0 Then
                ComPort.TimerVal -= 1
            End If
        End If
    End Sub

    Private Sub btKippenFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btKippenFront.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Kippen, Rs232.Kippen_Front)

    End Sub

    Private Sub btLightOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLightOff.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Light, 0)

    End Sub

    Private Sub btLightOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLightOn.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Light, 3)


    End Sub

    Private Sub btMXleft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMXleft.Click
        ComPort.RobDebug(Rs232.ROB_CMD_MoveMX, 0)

    End Sub

    Private Sub btMXright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMXright.Click
        ComPort.RobDebug(Rs232.ROB_CMD_MoveMX, 2)

    End Sub

    Private Sub btProduktHolen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProduktHolen.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Holen, 0)

    End Sub

    Private Sub btGotoVorausgabeDX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGotoVorausgabeDX.Click
        ComPort.RobDebug(Rs232.ROB_CMD_GotoVorausgabeDX, 0)

    End Sub

    ''' <summary>
    ''' Adjusts the output offsets. No Selection is passed, and the result goes through
    ''' myform_Configure(MODE_ADJXYOUTPUT).
    ''' </summary>
    Private Sub AdjustXYOffsets_Ausgabe()
        Dim ao As AdjustOffsets
        ao = New AdjustOffsets

        ao.Language = Language
        ao.cp = ComPort
        ao.Mode = AdjustOffsets.ADJUSTXY_OFFSETS_OUTPUT
        ao.XOffset = HgXOffsetAusgabe
        ao.YOffset = HgYOffsetAusgabe

        ao.DELTAX = DELTAX
        ao.DELTAY = DELTAY
        ao.CORRX = CORRX
        ao.CORRY = CORRY

        If ao.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ADJHgXOffsetAusgabe = ao.XOffset
            ADJHgYOffsetAusgabe = ao.YOffset
            myform_Configure(MODE_ADJXYOUTPUT)
        End If
        ao.Dispose()

    End Sub

    Private Sub btAusgabe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGotoAusgabe.Click
        ComPort.RobDebug(Rs232.ROB_CMD_GotoAusgabe, 0)

    End Sub

    Private Sub btMYdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMYdown.Click
        ComPort.RobDebug(Rs232.ROB_CMD_MoveMY, 0)

    End Sub

    Private Sub btMYup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMYup.Click
        ComPort.RobDebug(Rs232.ROB_CMD_MoveMY, 2)


    End Sub


    Private Sub btHWT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHWT.Click
        myform_HardWaretest()

    End Sub
    ''' <summary>
    ''' Runs the hardware test dialog inside the busy bracket, passing it HWTList and the port.
    ''' </summary>
    Private Sub myform_HardWaretest()
        Dim hwt As New HardwareTest
        hwt.HWTList = HWTList
        hwt.cp = ComPort
        hwt.Language = Language
        Flag_Idle = False
        SetConfiguratorStates()
        hwt.ShowDialog()
        hwt.Dispose()
        Flag_Idle = True
        SetConfiguratorStates()
    End Sub

    Private Sub myform_Poll()
        ' The answer buffer holds 16 bytes. Byte 6 is shown in tbError, and the first 10 bytes go
        ' to the answer window.
        Dim ans(15) As Byte
        If ComPort.RobPoll(ans) Then
            tbError.Text = String.Format("{0:X2}", ans(6))
            ShowAnswer(strPoll, ans, 10)
        End If
    End Sub

    Private Sub myform_OC()
        Dim ans(15) As Byte
        ' The first 6 bytes of the answer are shown.
        If ComPort.RobOC(ans) Then
            ShowAnswer(strOverCurrent, ans, 6)
        End If
    End Sub

    ''' <summary>
    ''' Shows the first count bytes of an answer in hex, as btDoExpert does.
    ''' </summary>
    Private Sub ShowAnswer(ByVal title As String, ByVal ans() As Byte, ByVal count As Integer)
        ' count must not exceed the length of ans, because the loop indexes ans(0) to ans(count -
        ' 1).
        Dim aus As New Ausgabe
        aus.title = title
        aus.txt = ""
        For i As Integer = 0 To count - 1
            aus.txt = aus.txt & String.Format("{0:X2} ", ans(i))
        Next
        aus.ShowDialog()
    End Sub

    ''' <summary>
    ''' Edits the HW config. OK writes the edited values with sendhwconfig. Ignore asks the machine
    ''' to initialise its HW config, and the values passed are not used on that path.
    ''' </summary>
    Private Sub myform_HWConfig()
        Dim hw As New HWConfig
        hw.Language = Language
        hw.HWAutomat = HWAutomat
        hw.HWCfg = HWConfig
        hw.MaxAutomaten = MaxAutomaten
        hw.Automaten = Automaten
        ' The dialog gets Mode 1 when debugflag is set and 0 otherwise.
        hw.Mode = IIf(debugflag, 1, 0)
        Flag_Idle = False
        SetConfiguratorStates()
        Select Case hw.ShowDialog
            Case System.Windows.Forms.DialogResult.OK
                If sendhwconfig(hw.HWCfg, hw.HWAutomat, False) Then
                    MsgBox(strHWCfgWrittenResetNeeded)
                Else
                    MsgBox(strHWCfgNotWritten)
                End If
            Case System.Windows.Forms.DialogResult.Ignore
                sendhwconfig(HWConfig, HWAutomat, True)
        End Select
        hw.Dispose()
        ' receivesetup(False) runs after every outcome, including Cancel, before the form returns
        ' to idle.
        receivesetup(False)
        Flag_Idle = True
        SetConfiguratorStates()
    End Sub

    ''' <summary>
    ''' Writes the 16-byte HW config (automat, config bits) with its "CR" marker and CRC and checks
    ''' the CRC that the machine reports; reset asks the machine to initialise its HW config.
    ''' </summary>
    Private Function sendhwconfig(ByVal config As Integer, ByVal automat As Integer, ByVal reset As Boolean) As Boolean
        ' buf has HWCFG_Size + 1 elements because the bound is inclusive. Only bytes 0 to
        ' HWCFG_Size - 1 enter the CRC, and every byte after the first two stays 0.
        Dim buf(Rs232.HWCFG_Size) As Byte
        Dim crc As Integer = 0

        If reset Then
            ' On the reset path, a return value of 0 from RobInitHWCfg counts as success, and
            ' nothing else is sent.
            Return ComPort.RobInitHWCfg(strErrorWriteHWCfg) = 0
        End If
        buf(0) = automat
        buf(1) = config
        For i As Integer = 0 To Rs232.HWCFG_Size - 1
            crc = calccrc16(buf(i), crc)
        Next
        crc = crc And &HFFFF
        ' Order matters here: config block, then the "CR" marker at word 980, then the CRC (high
        ' byte first) at word 982, then RobReadCRC(2). Any failure returns False at once.
        If Not ComPort.RobPutHWCfg(buf, strErrorTransmitHWCfg) Then
            Return False
        End If
        combuf(0) = Asc("C")
        combuf(1) = Asc("R")
        If Not ComPort.RobWriteEepromWord(980, combuf, strErrorWriteHWCfgCRC) Then
            Return False
        End If
        combuf(0) = (crc >> 8) And &HFF
        combuf(1) = crc And &HFF
        If Not ComPort.RobWriteEepromWord(982, combuf, strErrorWriteHWCfgCRC) Then
            Return False
        End If
        If Not ComPort.RobReadCRC(2, combuf, strErrorReadHWCfgCRC) Then
            Return False
        End If
        If combuf(0) <> 1 Then
            MsgBox(strErrorNoHWCfgCRC)
            Return False
        End If
        ' Both reported CRCs must match the local one. The message lists the local CRC and the two
        ' reported values.
        If crc <> combuf(1) * 256 + combuf(2) Or crc <> combuf(3) * 256 + combuf(4) Then
            Dim e As String() = New String() {strErrorHWCfgCRCWrong, vbLf, strCalculatedCRC, String.Format("{0:X4}", crc), vbLf, strMelbevikCalculatedCRC, String.Format("{0:X4}", combuf(1) * 256 + combuf(2)), vbLf, strMelbevikSavedCRC, String.Format("{0:X4}", combuf(3) * 256 + combuf(4))}
            MsgBox(String.Concat(e))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Alternates writing the current HW config with a reset request, then reads EEPROM words 1024
    ''' through 2046, which is 1023 reads into tst. Any failure shows a message and ends that loop.
    ''' Selection is not restored afterwards.
    ''' </summary>
    Private Sub hwconfig_stresstest()
        Dim tst As Byte()
        Dim i As Integer

        Dim okx As Boolean
        Dim ok As Boolean

        ReDim tst(31)

        DeselectAllCbs(-1)

        SetSelection(-1, False)
        Flag_Idle = False
        SetConfiguratorStates()

        ok = True

        If ok Then
            i = 0
            Do
                ' The loop runs 101 times, alternating a write and a reset.
                okx = sendhwconfig(HWConfig, HWAutomat, False)
                If Not okx Then
                    MsgBox("Error write ")
                    Exit Do
                End If
                okx = sendhwconfig(HWConfig, HWAutomat, True)
                If Not okx Then
                    MsgBox("Error reset ")
                    Exit Do
                End If

                i += 1
            Loop While i <= 100
            ' The read loop starts at 1024 and stops after 1024 + 1022.
            i = 1024
            Do
                okx = ComPort.RobReadEepromWord(i, tst, "rrr")
                If Not okx Then
                    MsgBox("Error reset ")
                    Exit Do
                End If
                i += 1
            Loop While i <= (1024 + 1022)

        End If
        Flag_Idle = True
        SetConfiguratorStates()
    End Sub

    Private Sub btOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOC.Click
        myform_OC()

    End Sub

    Private Sub btPoll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPoll.Click
        myform_Poll()

    End Sub

    Private Sub btReibrolle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReibrolle.Click
        ComPort.RobDebug(Rs232.ROB_CMD_TestReibrolle, 0)

    End Sub

    Private Sub btKippen_reverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btKippenReverse.Click
        ComPort.RobDebug(Rs232.ROB_CMD_Kippen, Rs232.Kippen_Back_Reverse)

    End Sub

    Private Sub miEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEnglish.Click
        ' Language 2 is English and 1 is German here. The choice is applied to the controls at
        ' once and stored in the "Language" setting.
        Language = 2
        SetLanguage()
        savesetting("Language", Language.ToString)

    End Sub

    Private Sub miGerman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miGerman.Click
        Language = 1
        SetLanguage()
        savesetting("Language", Language.ToString)


    End Sub

    Private Sub btDoExpert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDoExpert.Click

        Dim i As Integer
        Dim num As Integer
        Dim ans As Byte()
        Dim strAns As String
        ReDim ans(32)
        strAns = ""
        If cbxExpert.SelectedIndex > -1 Then

            ' ExpertIndex maps the combo box index to the ExpertList entry.
            num = ExpertIndex(cbxExpert.SelectedIndex)
            If ExpertList(num).inp <> -1 Then
                'get data
                Dim ein As Eingabe
                ein = New Eingabe
                ein.title = ExpertList(num).text
                ' Only the low byte of the entered value is kept. It replaces args(inp) in the
                ' entry's array, so it stays there for later runs. On Cancel, the byte already
                ' there is sent.
                If ein.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ExpertList(num).args(ExpertList(num).inp) = ein.value And &HFF
                End If

            End If
            'send expert

            If ComPort.RobExpert(ExpertList(num).args, ExpertList(num).oup, ans) Then

                If ExpertList(num).oup <> -1 Then
                    Dim aus As Ausgabe
                    aus = New Ausgabe

                    aus.title = ExpertList(num).text
                    ' oup bytes of the answer are shown in hex, so oup must stay within the 33
                    ' bytes of ans.
                    For i = 0 To ExpertList(num).oup - 1
                        strAns = strAns & String.Format("{0:X2} ", ans(i))

                    Next
                    aus.txt = strAns
                    aus.ShowDialog()

                End If
            End If

        End If
    End Sub

    Private Sub cbxExpert_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxExpert.SelectedIndexChanged
        ' Once an item is chosen the button is enabled; nothing here disables it again.
        If cbxExpert.SelectedIndex > -1 Then
            btDoExpert.Enabled = True
        End If

    End Sub

    Private Sub btHWCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHWCfg.Click

        myform_HWConfig()

    End Sub


    Private Sub miLoadErrorList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLoadErrorList.Click
        myform_loaderrorwarn()

    End Sub
End Class
