''' <summary>
''' Runs hardware tests on a device reached through the Rs232 object cp, lists the HWTList entries
''' whose mode is not none, and shows 16-byte replies as hex text coloured by their second byte.
''' Start sends a debug command, or in autonom mode writes eight two-byte words from args to EEPROM
''' from address 992, which the autonom result button reads back. Trace and the direct or execute
''' tests run ShowHWTDebug, which reads serial bytes into 17-byte frames until TraceFlag is cleared
''' by a final frame, Abort or OK, pumping UI events all the while. The PC vend test drives dovend
''' over selections through vpoll and vmove, and its Stop button clears HWTPCFlag to end it.
''' setstates enables or disables the buttons from TraceFlag and HWTPCFlag, and the loops call it on
''' entry and exit.
''' </summary>
Public Class HardwareTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Test definitions supplied by the caller; must be assigned before the form loads, since Load
    ''' reads its Length. Autonom mode reads args(0) to args(15), and direct and execute modes read
    ''' args(4).
    ''' </summary>
    Public HWTList() As Form1.StructHWTList

    ''' <summary>
    ''' Must be assigned before use; Stop, Trace and Reset check it for Nothing, while Start, the
    ''' result buttons and the vend code call it directly.
    ''' </summary>
    Public cp As Rs232
    ''' <summary>
    ''' 1 selects German texts and 2 English; any other value keeps the designer texts and leaves
    ''' the three message strings Nothing.
    ''' </summary>
    Public Language As Byte
    Dim strErrorReadEeprom As String
    Dim strErrorWriteEeprom As String
    Dim strHWTAutonomWritten As String
    ''' <summary>
    ''' Keeps the trace read loop running; Display clears it on a final frame, and Abort and OK
    ''' clear it from a click handled during DoEvents.
    ''' </summary>
    Dim TraceFlag As Boolean = False
    Private hwtexit As Boolean
    ''' <summary>
    ''' Output of ColorHWT, shared by all display paths.
    ''' </summary>
    Private col As Color
    ''' <summary>
    ''' Receive buffer of 17 bytes (0 to 16), one full trace frame.
    ''' </summary>
    Private debugbuf(16) As Byte
    ''' <summary>
    ''' Frame assembly buffer; lineco counts the bytes it currently holds.
    ''' </summary>
    Private lb(255) As Byte
    Private lineco As Integer = 0
    ''' <summary>
    ''' Maps a combo box position to an HWTList index, -1 meaning no test; 101 slots, so at most 101
    ''' tests can be listed.
    ''' </summary>
    Private HWTIndex(100) As Short
    'Variables for Vend
    Private sflags As Byte = 0
    ''' <summary>
    ''' sflags, vflags and eflags hold bytes 0, 5 and 6 of the last successful poll and are read by
    ''' dovend.
    ''' </summary>
    Private vflags As Byte = 0
    Private eflags As Byte = 0
    ''' <summary>
    ''' True while the PC vend run is active; cleared by its Stop button or when the run finishes.
    ''' </summary>
    Private HWTPCFlag As Boolean = False

    Private Sub HardwareTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer

        ' Trace, stop and abort controls are shown only with a feature level above 0 or the debug
        ' flag.
        If [Global].Melbevik_FeatureLevel > 0 Or [Global].debugflag = True Then
            btTrace.Visible = True
            btStop.Visible = True
            btAbort.Visible = True
        End If
        If [Global].debugflag = True Then
            gbPCVend.Visible = True
        Else
            gbPCVend.Visible = False
        End If

        SetLanguage()

        cbxHWT.Items.Clear()
        ' Every slot starts at -1 so a combo position without a test is rejected in btStart_Click.
        For i = 0 To HWTIndex.Length - 1
            HWTIndex(i) = -1
        Next
        j = 0
        ' Example: modes none, Direct, none, Execute for entries 0 to 3 list entries 1 and 3,
        ' giving HWTIndex 1, 3, -1, ...
        For i = 0 To HWTList.Length - 1
            If Me.HWTList(i).mode <> Form1.HWTMODE_None Then
                cbxHWT.Items.Add(HWTList(i).text)
                HWTIndex(j) = CShort(i)
                j = j + 1
            End If
        Next
    End Sub

    Private Sub SetLanguage()
        Select Case Language
            Case 1
                strErrorReadEeprom = "Fehler : Eeprom Byte lesen"
                strErrorWriteEeprom = "Fehler : Eeprom Byte schreiben"
                strHWTAutonomWritten = "HWTAutonom gespeichert." & vbLf & "Melbevik neu starten."
                Me.Text = "Hardware Test"
                btStart.Text = "Start Test"
                btStop.Text = "Stop Test"
                btTrace.Text = "Start Trace"
                btAbort.Text = "Stop Trace"
                btReset.Text = "Reset Melbevik"
                btResult.Text = "Ergebnis"
                btResultAutonom.Text = "Ergebnis autonom"
                btOK.Text = "Ok"
            Case 2
                strErrorReadEeprom = "Error : Read eeprom byte"
                strErrorWriteEeprom = "Error : Write eeprom byte"
                strHWTAutonomWritten = "HWTAutonom saved." & vbLf & "Restart Melbevik."
                Me.Text = "Hardware test"
                btStart.Text = "Start test"
                btStop.Text = "Stop test"
                btTrace.Text = "Start trace"
                btAbort.Text = "Stop trace"
                btReset.Text = "Reset Melbevik"
                btResult.Text = "Result"
                btResultAutonom.Text = "Result autonom"
                btOK.Text = "Ok"
        End Select
    End Sub

    Private Sub btStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStart.Click
        Dim buf(32) As Byte
        Dim iAddress As Short
        Dim i4ComboIndex As Integer
        Dim i4HWTIndex As Integer
        Dim i As Integer

        ' EEPROM start of the eight autonom words, the same address btResultAutonom_Click reads
        ' from; the words span 992 to 1006.
        iAddress = 992
        i4ComboIndex = cbxHWT.SelectedIndex
        If i4ComboIndex > -1 Then
            i4HWTIndex = HWTIndex(i4ComboIndex)
            If i4HWTIndex > -1 Then
                rtbResult.Text = ""
                Select Case HWTList(i4HWTIndex).mode
                    Case Form1.HWTMODE_None
                    Case Form1.HWTMODE_Direct
                        ' The args are sent first, then the command with args(4) as its second
                        ' parameter; when tracing is allowed, ShowHWTDebug keeps this handler
                        ' running until the trace ends.
                        cp.RobDebugArgs(HWTList(i4HWTIndex).args)
                        cp.RobDebug(HWTList(i4HWTIndex).cmd, HWTList(i4HWTIndex).args(4))
                        If [Global].Melbevik_FeatureLevel > 0 Or [Global].debugflag = True Then
                            TraceFlag = True
                            ShowHWTDebug()
                        End If
                    Case Form1.HWTMODE_Execute
                        cp.RobDebugArgs(HWTList(i4HWTIndex).args)
                        cp.RobDebug(HWTList(i4HWTIndex).cmd, HWTList(i4HWTIndex).args(4))
                        If [Global].Melbevik_FeatureLevel > 0 Or [Global].debugflag = True Then
                            TraceFlag = True
                            ShowHWTDebug()
                        End If
                    Case Form1.HWTMODE_Autonom
                        ' Start stays disabled while the eight writes run.
                        btStart.Enabled = False
                        ' Word i holds args(2i) and args(2i+1) at address 992+2i, so i = 3 writes
                        ' args(6) and args(7) to 998. A failed write leaves i below 8, so the
                        ' saved message appears only when the loop reaches i = 8.
                        For i = 0 To 7
                            buf(0) = HWTList(i4HWTIndex).args(i * 2)
                            buf(1) = HWTList(i4HWTIndex).args(i * 2 + 1)
                            If Not cp.RobWriteEepromWord(CShort(iAddress + i * 2), buf, strErrorWriteEeprom) Then Exit For
                        Next
                        If i = 8 Then MsgBox(Me.strHWTAutonomWritten)
                        btStart.Enabled = True
                End Select
            End If
        End If
    End Sub

    Private Sub btResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResult.Click
        Dim buf(32) As Byte
        Dim i As Integer
        Dim s As String = ""

        btResult.Enabled = False
        rtbResult.Text = ""
        ' Byte 0 and byte 1 are separated by two spaces, bytes 2 to 11 each follow a space, and
        ' bytes 12 to 15 form one 8-digit hex group; buf(1) = &H41 gives blue text.
        If cp.RobDebugResult(buf) = True Then
            s = String.Format("{0:X2}  {1:X2} ", buf(0), buf(1))
            For i = 2 To 11
                s = s & String.Format(" {0:X2}", buf(i))
            Next
            s = s & String.Format("  {0:X2}{1:X2}{2:X2}{3:X2}", buf(12), buf(13), buf(14), buf(15))
            ColorHWT(buf(1), col)
            rtbResult.SelectionColor = col
            rtbResult.Text = s
        End If
        btResult.Enabled = True
    End Sub

    Private Sub btResultAutonom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResultAutonom.Click
        Dim buf(32) As Byte
        Dim i As Integer
        Dim s As String = ""
        Dim suc As Boolean = True
        Dim buf1(32) As Byte
        Const iAddress As Short = 992

        rtbResult.Text = ""
        btResultAutonom.Enabled = False
        For i = 0 To 7
            ' The word's two data bytes are taken from positions 2 and 3 of the reply; the first
            ' failed read sets suc to False and nothing is shown.
            If cp.RobReadEepromWord(CShort(iAddress + i * 2), buf, strErrorReadEeprom) Then
                buf1(i * 2) = buf(2)
                buf1(i * 2 + 1) = buf(3)
            Else
                suc = False
                Exit For
            End If
        Next
        If suc Then
            s = String.Format("{0:X2}  {1:X2} ", buf1(0), buf1(1))
            For i = 2 To 11
                s = s & String.Format(" {0:X2}", buf1(i))
            Next
            s = s & String.Format("  {0:X2}{1:X2}{2:X2}{3:X2}", buf1(12), buf1(13), buf1(14), buf1(15))
            ColorHWT(buf1(1), col)
            rtbResult.SelectionColor = col
            rtbResult.Text = s
        End If
        btResultAutonom.Enabled = True
    End Sub

    ''' <summary>
    ''' Formats a frame like the result buttons but appends it as a new line; only bytes 0 to 15 of
    ''' the 17-byte frame are shown. A byte 1 of 1 or above 127 ends the trace loop.
    ''' </summary>
    Private Sub Display(ByRef buf() As Byte)
        Dim i As Integer
        Dim s As String

        s = String.Format("{0:X2}  {1:X2} ", buf(0), buf(1))
        For i = 2 To 11
            s = s & String.Format(" {0:X2}", buf(i))
        Next
        s = s & String.Format("  {0:X2}{1:X2}{2:X2}{3:X2}", buf(12), buf(13), buf(14), buf(15))
        ColorHWT(buf(1), col)
        If buf(1) = 1 Or buf(1) > 127 Then
            TraceFlag = False
        End If
        rtbResult.SelectionColor = col
        rtbResult.AppendText(s & vbLf)
    End Sub

    Private Sub btAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAbort.Click
        TraceFlag = False
        setstates()
    End Sub

    Private Sub btStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStop.Click
        If cp IsNot Nothing Then
            cp.RobHWTStop()
        End If
    End Sub

    ''' <summary>
    ''' Byte 1 of a reply selects the colour: 0 gray, 1 green, 2 to 63 black, 64 to 127 blue, 128 to
    ''' 255 red; the cases cover every Byte value, so col is always assigned.
    ''' </summary>
    Private Sub ColorHWT(ByVal msg As Byte, ByRef col As System.Drawing.Color)
        Select Case msg
            Case 0
                col = Color.Gray
            Case 1
                col = Color.Green
            Case 2 To 63
                col = Color.Black
            Case 64 To 127
                col = Color.Blue
            Case 128 To 255
                col = Color.Red
        End Select
    End Sub

    Private Sub cbxHWT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxHWT.SelectedIndexChanged
        ' Start is re-enabled only for a real selection while neither a trace nor a vend run is
        ' active.
        If cbxHWT.SelectedIndex > -1 And Not TraceFlag And Not HWTPCFlag Then
            btStart.Enabled = True
        End If
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        TraceFlag = False
    End Sub

    Private Sub btTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTrace.Click
        If cp IsNot Nothing Then
            ' Pending received bytes are discarded so the first frame starts at lb(0).
            cp.PurgeBuffer(Rs232.PURGE_RXCLEAR)
            rtbResult.Text = ""
            TraceFlag = True
            ShowHWTDebug()
        End If
    End Sub

    ''' <summary>
    ''' Reads up to 17 bytes per pass and appends them at lineco; once 17 or more are held, the
    ''' first 17 are shown and the rest shifted down. Example: lineco 12 plus 10 read gives 22,
    ''' bytes 17 to 21 move to 0 to 4, lineco becomes 5. lineco never exceeds 33, well inside lb.
    ''' </summary>
    Public Sub ShowHWTDebug_ori()
        Dim anz As Integer
        Dim b1 As Integer

        setstates()
        lineco = 0
        Do
            Application.DoEvents()
            anz = cp.Read(debugbuf, 17)
            If anz > 0 Then
                For b1 = 0 To anz - 1
                    lb(b1 + lineco) = debugbuf(b1)
                Next b1
                lineco = lineco + anz
            End If
            If lineco >= 17 Then
                Display(lb)
                If lineco > 17 Then
                    For b1 = 17 To lineco - 1
                        lb(b1 - 17) = lb(b1)
                    Next b1
                End If
                lineco = lineco - 17
            End If
        Loop While TraceFlag
        setstates()
    End Sub

    ''' <summary>
    ''' Reads one byte per pass and shows a frame on each 17th byte, then restarts at lb(0).
    ''' DoEvents lets Abort, OK and Stop clicks run, and TraceFlag is tested after each pass.
    ''' </summary>
    Public Sub ShowHWTDebug()
        Dim anz As Integer

        setstates()
        lineco = 0
        Do
            anz = cp.Read(debugbuf, 1)
            If anz = 1 Then
                lb(lineco) = debugbuf(0)
                lineco = lineco + 1
                If lineco >= 17 Then
                    Display(lb)
                    lineco = 0
                End If
            End If
            Application.DoEvents()
        Loop While TraceFlag
        setstates()
    End Sub

    ''' <summary>
    ''' Disables the action buttons while a trace or vend run is active and enables them all
    ''' otherwise.
    ''' </summary>
    Public Sub setstates()
        If TraceFlag = True Or HWTPCFlag = True Then
            btStart.Enabled = False
            btTrace.Enabled = False
            btResult.Enabled = False
            btResultAutonom.Enabled = False
            btReset.Enabled = False
            btStartPCVend.Enabled = False
            btOK.Enabled = False
        Else
            btStart.Enabled = True
            btTrace.Enabled = True
            btResult.Enabled = True
            btResultAutonom.Enabled = True
            btReset.Enabled = True
            btStartPCVend.Enabled = True
            btOK.Enabled = True
        End If
    End Sub

    Private Sub btStartPCVend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStartPCVend.Click
        Dim i As Integer
        Dim j As Integer
        Dim sel As Integer
        Dim err As Integer

        rtbResult.Text = ""
        rtbResult.Focus()
        HWTPCFlag = True
        setstates()
        ' Runs a vend for every selection from 10 to 99, twice over. Selections reported out of
        ' order or temporarily out of order are retried until they return 0, -3 or -4. Stop also
        ' ends the current vend in dovend.
        For i = 1 To 2
            For j = 10 To 99
                Do
                    Application.DoEvents()
                    sel = Me.dovend(CByte(j), err)

                    ' The flag is checked before sel, because a stopped dovend returns 0, which
                    ' would otherwise count as success.
                    If HWTPCFlag = False Then
                        rtbResult.AppendText("HwtStop" & vbLf)
                        setstates()
                        Return
                    End If
                    ' err is the eflags byte, shown in hex.
                    If sel = -1 Then
                        rtbResult.AppendText("Out of order : " & String.Format("{0:X}", err) & vbLf)
                    ElseIf sel = -2 Then
                        rtbResult.AppendText("Temporary out of order : " & String.Format("{0:X}", err) & vbLf)
                    ElseIf sel = 0 Then
                        Exit Do
                    ElseIf sel = -3 Then
                        Exit Do
                    ElseIf sel = -4 Then
                        Exit Do
                    End If
                Loop
            Next j
        Next i
        HWTPCFlag = False
        setstates()
    End Sub

    ''' <summary>
    ''' State machine for one vend: poll, move to the selection, poll until sflags is 4, move 254,
    ''' poll until sflags is 4, move 0, then poll until sflags is 1. Returns 0 on success, -3 for an
    ''' invalid selection, -4 for an empty one, and -1 or -2 when vflags bit 7 or bit 5 is seen,
    ''' with eflags in err. Stop (HWTPCFlag cleared) ends it at once.
    ''' </summary>
    Function dovend(ByVal selection As Byte, ByRef err As Byte) As Integer
        Dim newstate, ret As Integer
        Dim curstate As Byte = 0
        Dim result As Integer = -1

        ' Flags are cleared so vflags left from the previous vend do not end this one on the first
        ' pass.
        sflags = 0
        vflags = 0
        eflags = 0
        Do
            Application.DoEvents()
            ' Exit conditions are tested in this order before each step: vflags bit 7, vflags bit
            ' 5, a set result, then Stop.
            If (vflags And 128) <> 0 Then
                err = eflags
                ret = -1
                Exit Do
            ElseIf (vflags And 32) <> 0 Then
                err = eflags
                ret = -2
                Exit Do
            ElseIf result <> -1 Then
                ret = result
                Exit Do
            ElseIf HWTPCFlag = False Then
                Exit Do
            End If
            Select Case curstate
                Case 0
                    newstate = vpoll()
                    ' A nonzero return means the poll succeeded; on failure the state is kept and
                    ' the same step repeats until it succeeds or Stop is pressed.
                    If newstate Then
                        curstate = 1
                    End If
                Case 1
                    rtbResult.AppendText("Selection : " & CStr(selection) & vbLf)
                    newstate = vmove(selection)
                    If newstate Then
                        curstate = 2
                    End If
                Case 2
                    newstate = vpoll()
                    If newstate Then
                        ' Bit 0 (invalid) and bit 1 (empty) are tested before sflags, so they take
                        ' precedence over advancing.
                        If (vflags And 1) <> 0 Then
                            rtbResult.AppendText("Selection : " & CStr(selection) & " invalid" & vbLf)
                            result = -3
                        ElseIf (vflags And 2) <> 0 Then
                            rtbResult.AppendText("Selection : " & CStr(selection) & " empty" & vbLf)
                            result = -4
                        ElseIf sflags = 4 Then
                            curstate = 3
                        End If
                    End If
                Case 3
                    ' After the selection reports sflags 4, moves 254 and then 0 are sent, each
                    ' confirmed by a later poll.
                    newstate = vmove(254)
                    If newstate Then
                        curstate = 4
                    End If
                Case 4
                    newstate = vpoll()
                    If newstate Then
                        If sflags = 4 Then
                            curstate = 5
                        End If
                    End If
                Case 5
                    newstate = vmove(0)
                    If newstate Then
                        curstate = 6
                    End If
                Case 6
                    newstate = vpoll()
                    If newstate Then
                        If sflags = 1 Then
                            result = 0
                        End If
                    End If
            End Select
        Loop
        ' ret is never assigned when Stop ends the loop, so it returns 0 then.
        Return ret
    End Function

    Function vpoll() As Integer
        Dim buf(15) As Byte
        Dim result As Integer
        Dim i As Integer
        Dim s As String

        ' CInt(True) is -1 in Visual Basic, so result is -1 on success and 0 on failure; callers
        ' test it as nonzero.
        result = CInt(cp.RobPoll(buf) = True)
        If [Global].debugflag = True Then
            ' In debug mode bytes 0 to 10 of the poll reply are listed in hex.
            s = String.Format("{0:X2}", buf(0))
            For i = 1 To 10
                s = s & String.Format(" {0:X2}", buf(i))
            Next i
            rtbResult.AppendText(s & vbLf)
        End If
        If result Then
            ' Flags change only on a successful poll; a failed poll keeps the previous values.
            sflags = buf(0)
            vflags = buf(5)
            eflags = buf(6)
        Else
            rtbResult.AppendText("Poll error" & vbLf)
        End If
        Return (result)
    End Function

    Function vmove(ByVal selection As Byte) As Integer
        Dim buf(6) As Byte
        Dim result As Integer
        Dim i As Integer
        Dim s As String

        ' As in vpoll, -1 means success and 0 failure.
        result = CInt(cp.RobMove(buf, selection) = True)
        If [Global].debugflag = True Then
            ' In debug mode all seven reply bytes are listed in hex.
            s = String.Format("{0:X2}", buf(0))
            For i = 1 To 6
                s = s & String.Format(" {0:X2}", buf(i))
            Next i
            rtbResult.AppendText(s & vbLf)
        End If
        If result = 0 Then rtbResult.AppendText("Move error" & vbLf)
        Return (result)
    End Function

    Private Sub btStopPCVend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStopPCVend.Click
        ' Only clears the flag; dovend and the selection loop see it after their next DoEvents and
        ' stop.
        HWTPCFlag = False
    End Sub

    Private Sub btReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReset.Click
        If cp IsNot Nothing Then
            ' Sends a reset to the device when a port is assigned.
            cp.RobReset()
        End If
    End Sub
End Class
