' Stand-in for the Melbevik controller board of the vending machine, which is not here. It listens
' on a loopback TCP port (the program reaches it through stubs/kernel32.c and VELLANO_COMn) and
' answers the frames of src/Rs232.vb as shared/melbevik.md lays them out. What it holds it keeps in
' a 2 KiB EEPROM image, loaded from and saved to a file, so that it survives a restart and can be
' prepared. Where the machine would move or sense, it answers plainly.
'
' Usage: mono Melbevik.exe PORT IMAGEFILE [sw=TEXT] [hw=MAJOR.MINOR] [pld=HEX] [level=N]
'        [vellano=N] [automat=N] [config=N]
'
' EEPROM image: positions of selection 10 to 99 at (sel - 10) * 4 (x hi, x lo, y hi, y lo); the
' configuration block at 400 (60 bytes); the HW config at 464 (16 bytes); the error log pointer at
' 960 (hi, lo); the program's own words at 980 to 1007; the error log at &H400 to &H7FF. A new
' image is erased (FF) but for the HW config (automat, config bits) and the log pointer (&H400).
'
' Poll answers [0] state, [1] and [2] the last FE command and its argument that moved something,
' [5] vend flags and [6] the error number of the newest log entry (0 when none).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Melbevik

    Const POSITIONS As Integer = 0
    Const CONFIG As Integer = 400
    Const HWCONFIG As Integer = 464
    Const LOGPOINTER As Integer = 960
    Const CRC_HWCONFIG As Integer = 980
    Const CRC_POSITIONS As Integer = 984
    Const CRC_CONFIG As Integer = 988
    Const LOG_START As Integer = &H400
    Const LOG_END As Integer = &H7FF

    ' identity, from the command line
    Dim software As String = "MELBEVIK STANDIN 1"
    Dim hwMajor As Byte = 2
    Dim hwMinor As Byte = 1
    Dim pld As Byte = 3
    Dim level As Byte = 3
    Dim vellanoNeeded As Integer = 63
    Dim freshAutomat As Byte = 1
    Dim freshConfig As Byte = 0

    Dim eeprom(2047) As Byte
    Dim imageFile As String

    ' state of one connection (the port being open)
    Dim stream As NetworkStream
    Dim registered As Boolean
    Dim booted As Boolean
    Dim testArmed As Boolean
    Dim testArgs(15) As Byte
    Dim testLine(16) As Byte
    Dim testDue As DateTime = DateTime.MaxValue

    ' machine state
    Dim robState As Byte = 1
    Dim vendFlags As Byte = 0
    Dim lastCmd As Byte = 0
    Dim lastArg As Byte = 0
    Dim shutterOpen, rondelOpen, basketFront As Boolean

    Sub Main(ByVal args() As String)
        Dim listener As TcpListener
        Dim client As TcpClient
        Dim kv() As String

        imageFile = args(1)
        For i As Integer = 2 To args.Length - 1
            kv = args(i).Split(New Char() {"="c}, 2)
            Select Case kv(0)
                Case "sw" : software = kv(1)
                Case "hw"
                    hwMajor = CByte(kv(1).Split("."c)(0))
                    hwMinor = CByte(kv(1).Split("."c)(1))
                Case "pld" : pld = Convert.ToByte(kv(1), 16)
                Case "level" : level = CByte(kv(1))
                Case "vellano" : vellanoNeeded = CInt(kv(1))
                Case "automat" : freshAutomat = CByte(kv(1))
                Case "config" : freshConfig = CByte(kv(1))
            End Select
        Next
        If File.Exists(imageFile) Then
            eeprom = File.ReadAllBytes(imageFile)
            ReDim Preserve eeprom(2047)
        Else
            For i As Integer = 0 To 2047
                eeprom(i) = &HFF
            Next
            FreshHWConfig()
            SetWord(LOGPOINTER, LOG_START)
            Save()
        End If

        listener = New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Melbevik stand-in listening on port " & args(0))
        Do
            client = listener.AcceptTcpClient()
            client.NoDelay = True
            Serve(client)
            client.Close()
        Loop
    End Sub

    ' Reads frames until the port is closed. Bytes before a frame's FF C4 (the ACK 00) are skipped.
    Sub Serve(ByVal client As TcpClient)
        Dim queue As New List(Of Byte)
        Dim buf(1023) As Byte
        Dim n, total As Integer

        stream = client.GetStream()
        registered = False
        booted = False
        testArmed = False
        testDue = DateTime.MaxValue
        Do
            If DateTime.Now >= testDue Then
                EndTest()
            End If
            If client.Client.Poll(10000, SelectMode.SelectRead) Then
                n = stream.Read(buf, 0, buf.Length)
                If n <= 0 Then
                    Exit Do
                End If
                For i As Integer = 0 To n - 1
                    queue.Add(buf(i))
                Next
            End If
            Do While queue.Count > 0
                If queue(0) <> &HFF Or (queue.Count > 1 AndAlso queue(1) <> &HC4) Then
                    queue.RemoveAt(0)
                    Continue Do
                End If
                If queue.Count < 4 Then
                    Exit Do
                End If
                total = ArgCount(queue) + 4
                If total < 4 Then
                    queue.RemoveAt(0)
                    Continue Do
                End If
                If queue.Count < total Then
                    Exit Do
                End If
                Dim frame() As Byte = queue.GetRange(0, total).ToArray()
                queue.RemoveRange(0, total)
                If Not booted And Sum(frame, total - 1) = frame(total - 1) Then
                    Handle(frame(2), frame.Skip(3).Take(total - 4).ToArray())
                End If
            Loop
        Loop
    End Sub

    ' number of argument bytes after FF C4 cmd; -1 for an unknown command
    Function ArgCount(ByVal q As List(Of Byte)) As Integer
        Select Case q(2)
            Case &H2, &H3, &HB, &HB0, &HD8, &HE8, &HF2, &HF3, &HF4 : Return 0
            Case &H4, &H7, &HF0, &HF8 : Return 1
            Case &H1B, &HD0, &HD1, &HFE : Return 2
            Case &HC0, &HE0 : Return 3
            Case &HE1 : Return 4
            Case &H5 : Return 5
            Case &HF1, &HFD : Return 16
            Case &HA, &H1A : Return 32
            Case &HFF : Return If(q(3) = Asc("H"), 7, 1)
        End Select
        Return -1
    End Function

    Sub Handle(ByVal cmd As Byte, ByVal a() As Byte)
        Dim armed As Boolean = testArmed
        Dim sel As Integer
        testArmed = False
        Select Case cmd
            Case &H2
                Reply(System.Text.Encoding.ASCII.GetBytes(software.PadRight(17).Substring(0, 17)))
            Case &H3
                Reply(New Byte() {robState, lastCmd, lastArg, 0, 0, vendFlags, NewestError(), 0, 0, 0})
            Case &H4
                sel = a(0)
                If sel = 0 Then
                    robState = 1
                ElseIf sel <> 254 Then
                    If sel >= 10 And sel <= 99 AndAlso HoldsPosition(sel) Then
                        robState = 4
                        vendFlags = 0
                    Else
                        vendFlags = 1
                    End If
                End If
                Reply(New Byte() {&H4, a(0), 0, 0, 0, 0})
            Case &H5
                If a(0) >= 10 And a(0) <= 99 Then
                    sel = POSITIONS + (a(0) - 10) * 4
                    eeprom(sel) = a(3)
                    eeprom(sel + 1) = a(4)
                    eeprom(sel + 2) = a(1)
                    eeprom(sel + 3) = a(2)
                    Save()
                End If
                Reply(New Byte() {&H5, a(0), a(1), a(2), a(3), a(4)})
            Case &H7
                sel = POSITIONS + (a(0) - 10) * 4
                If a(0) >= 10 And a(0) <= 99 Then
                    Reply(New Byte() {&H7, a(0), eeprom(sel + 2), eeprom(sel + 3), eeprom(sel), eeprom(sel + 1)})
                Else
                    Reply(New Byte() {&H7, a(0), 0, 0, 0, 0})
                End If
            Case &HA
                sel = ConfigStatus(a)
                If sel = 0 Then
                    Array.Copy(a, 0, eeprom, CONFIG, 32)
                    Save()
                    Reply(a)
                Else
                    Reply(New Byte() {CByte(sel)})
                End If
            Case &HB
                Reply(eeprom.Skip(CONFIG).Take(32).ToArray())
            Case &H1A
                sel = 0
                If a(0) = 0 Then
                    sel = ConfigStatus(a.Skip(2).ToArray())
                End If
                If sel = 0 And a(0) <= 1 Then
                    Array.Copy(a, 2, eeprom, CONFIG + a(0) * 30, 30)
                    Save()
                End If
                Reply(New Byte() {CByte(sel)})
            Case &H1B
                Reply(eeprom.Skip(CONFIG + (a(0) And 1) * 30).Take(30).ToArray())
            Case &HB0
                Reply(New Byte() {0, 0, 0, 0, 0, 0})
            Case &HC0
                Send(New Byte() {0})
                booted = True
            Case &HD0, &HE0
                sel = (a(0) * 256 + a(1)) And 2047
                If cmd = &HE0 Then
                    eeprom(sel) = a(2)
                    Save()
                End If
                Reply(New Byte() {a(0), a(1), eeprom(sel)})
            Case &HD1, &HE1
                sel = (a(0) * 256 + a(1)) And 2046
                If cmd = &HE1 Then
                    eeprom(sel) = a(2)
                    eeprom(sel + 1) = a(3)
                    Save()
                End If
                Reply(New Byte() {a(0), a(1), eeprom(sel), eeprom(sel + 1)})
            Case &HD8
                Reply(New Byte() {eeprom(LOGPOINTER), eeprom(LOGPOINTER + 1)})
            Case &HE8
                For i As Integer = LOG_START To LOG_END
                    eeprom(i) = &HFF
                Next
                SetWord(LOGPOINTER, LOG_START)
                Save()
                Send(New Byte() {0})
            Case &HF0
                registered = True
                Reply(New Byte() {CByte(vellanoNeeded >> 8), CByte(vellanoNeeded And 255)})
            Case &HF1
                Array.Copy(a, 0, eeprom, HWCONFIG, 16)
                Save()
                Reply(a)
            Case &HF2
                Reply(eeprom.Skip(HWCONFIG).Take(16).ToArray())
            Case &HF3
                FreshHWConfig()
                Save()
                Reply(New Byte() {0})
            Case &HF4
                Reply(New Byte() {hwMajor, hwMinor, pld, level, 0, 0, 0, 0})
            Case &HF8
                ReplyCRC(a(0))
            Case &HFD
                testArgs = a
                testArmed = True
                Send(New Byte() {0})
            Case &HFE
                Command(a(0), a(1), armed)
            Case &HFF
                If a(0) = Asc("H") And testDue <> DateTime.MaxValue Then
                    EndTest()
                End If
        End Select
    End Sub

    ' FE: inputs, adjusting, the last test's line, a test right after FD, or a movement
    Sub Command(ByVal cmd As Byte, ByVal arg As Byte, ByVal armed As Boolean)
        Dim line(16) As Byte
        If cmd = 0 Then
            If arg = 0 Then
                Reply(New Byte() {CByte(Inputs() And 255), CByte(Inputs() >> 8), 10})
            Else
                Reply(New Byte() {0, 0, 10})
            End If
        ElseIf cmd = &H9C Or cmd = &H9D Then
            line(0) = cmd
            line(1) = If(registered, CByte(1), CByte(&HFC))
            line(2) = arg
            line(16) = Sum(line, 16)
            Send(line)
        ElseIf cmd = &HFF Then
            testLine(16) = Sum(testLine, 16)
            Send(testLine)
        ElseIf armed Then
            testLine(0) = cmd
            testLine(1) = 2
            For i As Integer = 0 To 13
                testLine(2 + i) = testArgs(i)
            Next
            testLine(16) = Sum(testLine, 16)
            Send(testLine)
            testDue = DateTime.Now.AddMilliseconds(2000)
        Else
            lastCmd = cmd
            lastArg = arg
            Select Case cmd
                Case 7 : shutterOpen = (arg = 1)
                Case 6 : rondelOpen = (arg = 1)
                Case 2 : basketFront = (arg = 1)
            End Select
        End If
    End Sub

    ' the running test's final line, status 1
    Sub EndTest()
        testDue = DateTime.MaxValue
        testLine(1) = 1
        testLine(16) = Sum(testLine, 16)
        Send(testLine)
    End Sub

    ' bank 0: the S inputs (active 0) of basket, rondel and shutter follow the last commands
    Function Inputs() As Integer
        Dim word As Integer = &H5DEC
        word = word And Not (1 << If(basketFront, 3, 2))
        word = word And Not (1 << If(rondelOpen, 7, 5))
        word = word And Not (1 << If(shutterOpen, 12, 6))
        Return word
    End Function

    ' 0 stored, 144 without the 82 67 marker, 128 for another automat than the HW config's
    Function ConfigStatus(ByVal block() As Byte) As Integer
        If block(0) <> 82 Or block(1) <> 67 Then
            Return 144
        End If
        If block(2) <> eeprom(HWCONFIG) Then
            Return 128
        End If
        Return 0
    End Function

    Sub ReplyCRC(ByVal area As Byte)
        Dim start, count, marker As Integer
        Dim crc As Integer = 0
        Select Case area
            Case 0
                start = POSITIONS : count = 360 : marker = CRC_POSITIONS
            Case 1
                start = CONFIG : count = If(level < 3, 32, 60) : marker = CRC_CONFIG
            Case Else
                start = HWCONFIG : count = 16 : marker = CRC_HWCONFIG
        End Select
        For i As Integer = start To start + count - 1
            crc = crc Xor eeprom(i)
            For b As Integer = 0 To 7
                crc = If((crc And 1) = 1, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Reply(New Byte() {If(eeprom(marker) = 67 And eeprom(marker + 1) = 82, CByte(1), CByte(0)), _
            CByte(crc >> 8), CByte(crc And 255), eeprom(marker + 2), eeprom(marker + 3)})
    End Sub

    Function HoldsPosition(ByVal sel As Integer) As Boolean
        Dim x As Integer = eeprom(POSITIONS + (sel - 10) * 4) * 256 + eeprom(POSITIONS + (sel - 10) * 4 + 1)
        Dim y As Integer = eeprom(POSITIONS + (sel - 10) * 4 + 2) * 256 + eeprom(POSITIONS + (sel - 10) * 4 + 3)
        Return Not (x = 0 And y = 0) And x <= &H7FFF And y <= &H7FFF
    End Function

    Function NewestError() As Byte
        Dim p As Integer = eeprom(LOGPOINTER) * 256 + eeprom(LOGPOINTER + 1)
        If p < LOG_START Or p > LOG_END Or eeprom(p And 2047) = &HFF Then
            Return 0
        End If
        Return eeprom(p)
    End Function

    Sub FreshHWConfig()
        For i As Integer = 0 To 15
            eeprom(HWCONFIG + i) = 0
        Next
        eeprom(HWCONFIG) = freshAutomat
        eeprom(HWCONFIG + 1) = freshConfig
        eeprom(CRC_HWCONFIG) = &HFF
        eeprom(CRC_HWCONFIG + 1) = &HFF
    End Sub

    Sub SetWord(ByVal adr As Integer, ByVal value As Integer)
        eeprom(adr) = CByte(value >> 8)
        eeprom(adr + 1) = CByte(value And 255)
    End Sub

    Function Sum(ByVal b() As Byte, ByVal count As Integer) As Byte
        Dim s As Integer = 0
        For i As Integer = 0 To count - 1
            s += b(i)
        Next
        Return CByte(s And 255)
    End Function

    ' data and its checksum
    Sub Reply(ByVal data() As Byte)
        Dim r(data.Length) As Byte
        data.CopyTo(r, 0)
        r(data.Length) = Sum(data, data.Length)
        Send(r)
    End Sub

    Sub Send(ByVal data() As Byte)
        Try
            stream.Write(data, 0, data.Length)
        Catch ex As IOException
        End Try
    End Sub

    Sub Save()
        File.WriteAllBytes(imageFile, eeprom)
    End Sub

End Module
