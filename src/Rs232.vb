' Talks to a device over a Windows serial port through kernel32 calls, sending frames made of the
' two MDBADR bytes, a command byte and optional data, followed by an 8-bit sum of the frame. Open
' sets 9600 baud, 8 data bits, space parity and a 1 ms read timeout. WriteMaster sends the first
' frame byte with mark parity and the rest with space parity. ReadMaster gathers the reply byte by
' byte until the wanted count arrives or TimerVal, which it resets on every byte, falls to zero.
' The Rob methods build a frame, call WriteMaster and then usually ReadMaster, and judge the reply
' by its length and TestChkSum; many retry up to three times with WaitForRetry between attempts.
' Open has to succeed before any transfer, and several methods read replies into the shared
' cmdbuf, which each such call overwrites.
Imports System.Runtime.InteropServices

Public Class Rs232
    ''' <summary>
    ''' Flag bits for PurgeComm, which can be combined with Or. PurgeBuffer passes them through, and
    ''' WriteMaster uses PURGE_RXCLEAR to drop unread input before a command goes out, so stale
    ''' bytes are not taken as the reply.
    ''' </summary>
    Private Const PURGE_RXABORT = &H2
    Public Const PURGE_RXCLEAR = &H8
    Private Const PURGE_TXABORT = &H1
    Public Const PURGE_TXCLEAR = &H4

    Public Declare Function GetTickCount Lib "kernel32.dll" () As Integer

    ''' <summary>
    ''' Access rights that Open combines with Or in its CreateFile call, so the one handle serves
    ''' both ReadFile and WriteFile.
    ''' </summary>
    Private Const GENERIC_READ = &H80000000
    Private Const GENERIC_WRITE = &H40000000
    Private Const OPEN_EXISTING = 3
    Public Const INVALID_HANDLE_VALUE = -1
    Private Const IO_BUFFER_SIZE = &H400
    ''' <summary>
    ''' Values stored in DCB.Parity. Open starts the port on SPACEPARITY, and WriteMaster switches
    ''' to MARKPARITY for the first byte of a frame and back again, so the parity bit acts as a
    ''' marker on that byte.
    ''' </summary>
    Private Const NOPARITY As Byte = 0
    Private Const ODDPARITY As Byte = 1
    Private Const EVENPARITY As Byte = 2
    Public Const MARKPARITY As Byte = 3
    Public Const SPACEPARITY As Byte = 4
    Private Const ONESTOPBIT As Byte = 0
    Private Const ONE5STOPBITS As Byte = 1
    Private Const TWOSTOPBITS As Byte = 2
    ''' <summary>
    ''' The retry loops count retry from 0 and stop once it exceeds MAXRETRY, so the value 2 gives
    ''' three attempts, with a WaitForRetry before the second and third.
    ''' </summary>
    Private Const MAXRETRY = 2
    ''' <summary>
    ''' Every frame built in this class starts with these two bytes. Because WriteMaster switches
    ''' parity after the first array element, &amp;HFF goes out with mark parity and &amp;HC4 with
    ''' space parity.
    ''' </summary>
    Public Const MDBADR_ROBL As Byte = &HFF
    Public Const MDBADR_ROBH As Byte = &HC4
    ''' <summary>
    ''' Command bytes go third in a frame. RobLearn and RobGet require the reply's first byte to
    ''' echo their command byte before they accept it.
    ''' </summary>
    Public Const MDBCMD_RESET As Byte = &H1
    Public Const MDBCMD_SETUP As Byte = &H2
    Public Const MDBCMD_POLL As Byte = &H3
    Public Const MDBCMD_MOVE As Byte = &H4
    Public Const MDBCMD_LEARN As Byte = &H5
    Public Const MDBCMD_GET As Byte = &H7
    Public Const MDBCMD_PUTCFG As Byte = &HA
    Public Const MDBCMD_GETCFG As Byte = &HB
    Public Const MDBCMD_PUTEXtCFG As Byte = &H1A
    Public Const MDBCMD_GETEXTCFG As Byte = &H1B
    Public Const MDBCMD_OVERCURRENT As Byte = &HB0
    Public Const MDBCMD_MCU_BOOT As Byte = &HC0
    Public Const MDBCMD_MCU_RESET As Byte = &HC1
    Public Const MDBCMD_READEEPROMBYTE As Byte = &HD0
    Public Const MDBCMD_READEEPROMWORD As Byte = &HD1
    Public Const MDBCMD_READEEPROMLONG As Byte = &HD2
    Public Const MDBCMD_READEWPO As Byte = &HD8
    Public Const MDBCMD_WRITEEEPROMBYTE As Byte = &HE0
    Public Const MDBCMD_WRITEEEPROMWORD As Byte = &HE1
    Public Const MDBCMD_WRITEEEPROMLONG As Byte = &HE2
    Public Const MDBCMD_ERASEEWLIST As Byte = &HE8
    Public Const MDBCMD_VELLANO As Byte = &HF0
    Public Const MDBCMD_PUTHWCFG As Byte = &HF1
    Public Const MDBCMD_GETHWCFG As Byte = &HF2
    Public Const MDBCMD_INITHWCFG As Byte = &HF3
    Public Const MDBCMD_HWVERSION As Byte = &HF4
    Public Const MDBCMD_CRC As Byte = &HF8
    ''' <summary>
    ''' The single zero byte that WriteAck sends, and the status byte that RobInitHWCfg accepts
    ''' without showing a message.
    ''' </summary>
    Public Const MDB_ACK As Byte = 0

    ''' <summary>
    ''' Values passed as the command argument of RobDebug. RobReset uses ROB_CMD_Shutter,
    ''' ROB_CMD_Rondel and ROB_CMD_ResetXY in that order.
    ''' </summary>
    Public Const ROB_CMD_Inputs As Byte = 0
    Public Const ROB_CMD_Pendel As Byte = 1
    Public Const ROB_CMD_Kippen As Byte = 2
    Public Const ROB_CMD_Holen As Byte = 3
    Public Const ROB_CMD_NullRefXY As Byte = 4
    Public Const ROB_CMD_MoveXY As Byte = 5
    Public Const ROB_CMD_Rondel As Byte = 6
    Public Const ROB_CMD_Shutter As Byte = 7
    Public Const ROB_CMD_ResetXY As Byte = 128
    Public Const ROB_CMD_GotoSelection As Byte = 130
    Public Const ROB_CMD_GotoVorausgabeDX As Byte = 131
    Public Const ROB_CMD_DauerXY As Byte = 132
    Public Const ROB_CMD_Light As Byte = 133
    Public Const ROB_CMD_ZeroRefXY As Byte = 134
    Public Const ROB_CMD_GotoAusgabe As Byte = 135
    Public Const ROB_CMD_DauerY As Byte = 136
    Public Const ROB_CMD_DauerX As Byte = 137
    Public Const ROB_CMD_TestReibrolle As Byte = 143
    Public Const ROB_CMD_MoveMX As Byte = 144
    Public Const ROB_CMD_MoveMY As Byte = 145
    Public Const ROB_CMD_AdJustXY As Byte = 156
    Public Const ROB_CMD_AdJustXYOutput As Byte = 157
    Public Const ROB_CMD_GotoSelectionProduct As Byte = 158
    Public Const ROB_CMD_InitEWPoHWCfg As Byte = 242

    ''' <summary>
    ''' Argument values that go with the ROB_CMD commands in RobDebug. For example, RobReset passes
    ''' Shutter_Close together with ROB_CMD_Shutter.
    ''' </summary>
    Public Const Kippen_Back_Reverse As Byte = 2
    Public Const Kippen_Front As Byte = 1
    Public Const Kippen_Back As Byte = 0
    Public Const Pendel_Left As Byte = 0
    Public Const Pendel_Right As Byte = 1
    Public Const Shutter_Close As Byte = 0
    Public Const Shutter_Open As Byte = 1
    Public Const Rondel_Close As Byte = 0
    Public Const Rondel_Open As Byte = 1

    ''' <summary>
    ''' Sizes in bytes: &amp;H20 is 32, &amp;H3C is 60, &amp;H1E is 30 and &amp;H10 is 16. Replies
    ''' carry one checksum byte after the data, so reading HWCFG_Size bytes of hardware
    ''' configuration expects 17 bytes, and the extended configuration methods expect 31.
    ''' </summary>
    Public Const CFG_Size As Integer = &H20
    Public Const CFG_Size_FeatureLevel3 As Integer = &H3C
    Public Const CFG_Data_FeatureLevel3 As Integer = &H1E
    Public Const HWCFG_Size As Integer = &H10

    ''' <summary>
    ''' Win32 handle of the open port. It is INVALID_HANDLE_VALUE (-1) while no port is open, which
    ''' is the value IsOpen and Close test.
    ''' </summary>
    Private hCOMM As Integer = INVALID_HANDLE_VALUE
    ''' <summary>
    ''' Filled from the driver in Open and kept afterwards, so Parity can change just the parity
    ''' field and write the whole structure back without disturbing baud rate or framing.
    ''' </summary>
    Private uDCB As DCB
    Private uCtm As COMMTIMEOUTS
    ''' <summary>
    ''' Set by the wait loops and ReadMaster, which end only when something else brings it to
    ''' zero.
    ''' </summary>
    Public TimerVal As Integer
    ''' <summary>
    ''' Reply buffer of 256 bytes shared by RobSetup, Vellano, RobLearn, RobGet, the configuration
    ''' writers and others. Its contents are valid only until the next such call. Any length these
    ''' methods pass to ReadMaster must stay at or below 256, or buf(bc) goes out of range.
    ''' </summary>
    Private cmdbuf() As Byte = New Byte(255) {}

    Private Declare Function SetCommState Lib "kernel32.dll" ( _
    ByVal hCommDev As Integer, _
    ByRef lpDCB As DCB) As Integer

    Private Declare Function GetCommState Lib "kernel32.dll" ( _
    ByVal hCommDev As Integer, _
    ByRef lpDCB As DCB) As Integer

    Private Declare Auto Function BuildCommDCB Lib "kernel32.dll" ( _
    ByVal lpDef As String, _
    ByRef lpDCB As DCB) As Integer

    Private Declare Function SetupComm Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByVal dwInQueue As Integer, _
    ByVal dwOutQueue As Integer) As Integer

    Private Declare Function SetCommTimeouts Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByRef lpCommTimeouts As COMMTIMEOUTS) As Integer

    Private Declare Function GetCommTimeouts Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByRef lpCommTimeouts As COMMTIMEOUTS) As Integer

    Private Declare Function ClearCommError Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByVal lpErrors As Integer, _
    ByVal l As Integer) As Integer

    Private Declare Function PurgeComm Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByVal dwFlags As Integer) As Integer

    Private Declare Function EscapeCommFunction Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByVal ifunc As Long) As Boolean

    ''' <summary>
    ''' Byte arrays marshal as a pointer to their data. Passing 0 for lpOverlapped matches the
    ''' non-overlapped handle from Open, so the call returns only when done or timed out.
    ''' </summary>
    Private Declare Function WriteFile Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByVal Buffer() As Byte, _
    ByVal nNumberOfBytesToWrite As Integer, _
    ByRef lpNumberOfBytesWritten As Integer, _
    ByVal lpOverlapped As Integer) As Integer

    Private Declare Function ReadFile Lib "kernel32.dll" ( _
    ByVal hFile As Integer, _
    ByVal Buffer() As Byte, _
    ByVal nNumberOfBytesToRead As Integer, _
    ByRef lpNumberOfBytesRead As Integer, _
    ByVal lpOverlapped As Integer) As Integer

    Private Declare Function CreateFile Lib "kernel32.dll" ( _
    ByVal lpFileName As String, _
    ByVal dwDesiredAccess As Integer, _
    ByVal dwShareMode As Integer, _
    ByVal lpSecurityAttributes As Integer, _
    ByVal dwCreationDisposition As Integer, _
    ByVal dwFlagsAndAttributes As Integer, _
    ByVal hTemplateFile As Integer) As Integer

    Private Declare Function CloseHandle Lib "kernel32.dll" ( _
    ByVal hObject As Integer) As Integer

    Private Declare Function FormatMessage Lib "kernel32.dll" ( _
    ByVal dwFlags As Integer, _
    ByVal lpSource As Integer, _
    ByVal dwMessageId As Integer, _
    ByVal dwLanguageId As Integer, _
    ByVal lpBuffer As String, _
    ByVal nSize As Integer, _
    ByVal Arguments As Integer) As Integer

    ''' <summary>
    ''' Used only by IsPortAvailable, which fills dwSize with the marshaled size of this structure
    ''' before asking for the default configuration.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8)> _
    Private Structure COMMCONFIG
        Public dwSize As Integer
        Public wVersion As Short
        Public wReserved As Short
        Public dcbx As DCB
        Public dwProviderSubType As Integer
        Public dwProviderOffset As Integer
        Public dwProviderSize As Integer
        Public wcProviderData As Short
    End Structure

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure COMMTIMEOUTS
        Public ReadIntervalTimeout As Integer
        Public ReadTotalTimeoutMultiplier As Integer
        Public ReadTotalTimeoutConstant As Integer
        Public WriteTotalTimeoutMultiplier As Integer
        Public WriteTotalTimeoutConstant As Integer
    End Structure

    ''' <summary>
    ''' Mirrors the Win32 DCB. Bits1 holds the packed flag bits and keeps the values GetCommState
    ''' returned, because Open changes only BaudRate, ByteSize, Parity and StopBits.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure DCB
        Public DCBlength As Integer
        Public BaudRate As Integer
        Public Bits1 As Integer
        Public wReserved As Short
        Public XonLim As Short
        Public XoffLim As Short
        Public ByteSize As Byte
        Public Parity As Byte
        Public StopBits As Byte
        Public XonChar As Byte
        Public XoffChar As Byte
        Public ErrorChar As Byte
        Public EofChar As Byte
        Public EvtChar As Byte
        Public wReserved2 As Short
    End Structure

    Private Declare Auto Function GetDefaultCommConfig Lib "kernel32.dll" ( _
    ByVal lpszName As String, _
    ByRef lpCC As COMMCONFIG, _
    ByRef lpdwSize As Integer) As Boolean

    ''' <summary>
    ''' Returns the new handle, or INVALID_HANDLE_VALUE when CreateFile fails, for example when
    ''' another program holds the port. If an exception occurs, it returns hCOMM as it stands at
    ''' that moment.
    ''' </summary>
    Public Function Open(ByVal port As Integer) As Integer
        Try
            ' The "\\.\COM" form also opens ports above COM9. Share mode 0 requests exclusive
            ' access. Flags 0 give non-overlapped I/O, so ReadFile and WriteFile block until done
            ' or timed out. A port still open is closed first, so its handle does not block this one.
            Close()
            hCOMM = CreateFile("\\.\COM" + port.ToString, GENERIC_READ Or GENERIC_WRITE, 0, 0, OPEN_EXISTING, 0, 0)
            If hCOMM <> INVALID_HANDLE_VALUE Then
                ' Reading the current state first means that fields not set below keep the
                ' driver's values when SetCommState writes the structure back.
                GetCommState(hCOMM, uDCB)
                uDCB.BaudRate = 9600
                uDCB.ByteSize = 8
                ' Space parity is the resting state, so ordinary bytes, including WriteAck, go out
                ' with a parity bit of 0. Only WriteMaster's first byte is sent with mark parity.
                uDCB.Parity = SPACEPARITY
                uDCB.StopBits = ONESTOPBIT
                SetCommState(hCOMM, uDCB)

                uCtm.ReadIntervalTimeout = 0
                uCtm.ReadTotalTimeoutMultiplier = 0
                ' With only a 1 ms total read constant, each ReadFile returns after about 1 ms
                ' with whatever has arrived, often nothing. ReadMaster depends on this to poll
                ' byte by byte. Zero write timeouts leave writes without a time limit.
                uCtm.ReadTotalTimeoutConstant = 1
                uCtm.WriteTotalTimeoutMultiplier = 0
                uCtm.WriteTotalTimeoutConstant = 0
                SetCommTimeouts(hCOMM, uCtm)

            Else
            End If
        Catch ex As Exception

        End Try
        ' Callers compare this value with INVALID_HANDLE_VALUE to tell whether the port opened.
        Open = hCOMM
    End Function

    ''' <summary>
    ''' Makes one ReadFile call. Under Open's timeouts it returns after about 1 ms with between 0
    ''' and Bytes2Read bytes, so a result of 0 is normal while nothing has arrived. buf must hold at
    ''' least Bytes2Read elements.
    ''' </summary>
    Public Function Read(ByRef buf As Byte(), ByVal Bytes2Read As Integer) As Integer
        Dim BytesRead As Integer
        ReadFile(hCOMM, buf, Bytes2Read, BytesRead, 0)
        Read = BytesRead

    End Function

    ''' <summary>
    ''' Write timeouts are zero, so this blocks until the driver has taken all Bytes2Write bytes and
    ''' then returns the count written.
    ''' </summary>
    Public Function Write(ByRef buf As Byte(), ByVal Bytes2Write As Integer) As Integer
        Dim BytesWritten As Integer
        WriteFile(hCOMM, buf, Bytes2Write, BytesWritten, 0)
        Write = BytesWritten

    End Function

    Public Sub PurgeBuffer(ByVal flags As Integer)
        PurgeComm(hCOMM, flags)

    End Sub

    ''' <summary>
    ''' Takes effect at once on the open port through SetCommState. WriteMaster relies on this to
    ''' change parity between the first byte and the rest of a frame.
    ''' </summary>
    Public Sub Parity(ByVal flags As Byte)
        uDCB.Parity = flags
        SetCommState(hCOMM, uDCB)
    End Sub

    Public Sub Close()
        If hCOMM <> INVALID_HANDLE_VALUE Then
            CloseHandle(hCOMM)
            hCOMM = INVALID_HANDLE_VALUE
        End If
    End Sub

    ''' <summary>
    ''' Reports only whether a handle is held. It says nothing about whether a device is attached to
    ''' the port.
    ''' </summary>
    Public Function IsOpen() As Boolean
        If hCOMM <> INVALID_HANDLE_VALUE Then
            IsOpen = True
        Else
            IsOpen = False
        End If
    End Function

    ''' <summary>
    ''' Asks Windows for the default configuration of "COMn" without opening the port, so the port
    ''' can count as available even while another program has it open. Zero and negative numbers
    ''' return False without any call. size goes in as the buffer size and may come back changed.
    ''' </summary>
    Public Function IsPortAvailable(ByVal portNumber As Integer) As Boolean
        Dim config As COMMCONFIG
        Dim size As Integer
        Dim returnValue As Boolean

        If portNumber <= 0 Then
            IsPortAvailable = False
            Exit Function
        End If

        size = Marshal.SizeOf(config)
        config.dwSize = size

        returnValue = GetDefaultCommConfig("COM" & portNumber.ToString, config, size)
        IsPortAvailable = returnValue
    End Function

    ''' <summary>
    ''' Sends a whole frame and appends the low byte of the sum of all its bytes. For {&amp;HFF,
    ''' &amp;HC4, &amp;H03} the sum is 454, 454 And 255 is 198, so the line carries FF with mark
    ''' parity, then C4, 03 and C6 with space parity. With clr set, unread input is dropped first so
    ''' the following ReadMaster sees only the new reply.
    ''' </summary>
    Public Function WriteMaster(ByRef buf As Byte(), ByVal clr As Boolean) As Integer
        Dim cb As Integer = 0
        Dim bl As Integer = buf.Length
        Dim tb(1) As Byte

        ' An empty array sends nothing, purges nothing and still returns 1.
        If bl > 0 Then
            If clr Then
                PurgeBuffer(PURGE_RXCLEAR)

            End If
            ' The sum includes the first byte, so the checksum covers the whole frame, as
            ' TestChkSum expects for replies.
            For i As Integer = 0 To bl - 1
                cb = cb + buf(i)
            Next
            Parity(MARKPARITY)
            Write(buf, 1)
            ' Busy-waits until comparitywait milliseconds of GetTickCount have passed after the
            ' first byte. This keeps the parity switch below from reaching that byte before it has
            ' been sent.
            Dim t As Integer = GetTickCount()
            Do While t + comparitywait > GetTickCount
            Loop

            Parity(SPACEPARITY)
            ' The remaining bytes go out one at a time through tb under space parity. Only tb(0)
            ' is ever written.
            For i As Integer = 1 To bl - 1
                tb(0) = buf(i)
                Write(tb, 1)
            Next
            tb(0) = cb And 255
            Write(tb, 1)

        End If
        ' The result is 1 whatever Write reports, so callers learn about failures only from the
        ' reply.
        WriteMaster = 1
    End Function

    Public Sub WriteAck()
        Dim buf(0) As Byte

        buf(0) = MDB_ACK
        Write(buf, 1)
    End Sub

    ''' <summary>
    ''' Sends the zero ACK byte, then waits for comretrywait to run down on TimerVal, letting window
    ''' messages run meanwhile. The retry loops call this before their second and third attempts.
    ''' </summary>
    Public Sub WaitForRetry()
        WriteAck()
        TimerVal = comretrywait
        Do
            Application.DoEvents()
        Loop While TimerVal > 0


    End Sub

    ''' <summary>
    ''' Same wait as WaitForRetry but with a caller-chosen start value and no ACK byte.
    ''' </summary>
    Public Sub WaitTime(ByVal time As Integer)
        TimerVal = time
        Do
            Application.DoEvents()
        Loop While TimerVal > 0


    End Sub
    ''' <summary>
    ''' Reads single bytes until mlen have arrived or TimerVal reaches zero, and returns the count,
    ''' which may be anything from 0 to mlen. buf must hold at least mlen elements. Each Read
    ''' returns after about 1 ms, so the loop polls steadily. Callers treat a count below mlen as a
    ''' failed or short reply.
    ''' </summary>
    Public Function ReadMaster(ByRef buf As Byte(), ByVal mlen As Integer) As Integer
        Dim tb(0) As Byte
        Dim bc As Integer
        Dim c As Integer

        bc = 0
        ' comtimeoutstart bounds the wait for the first byte. After that, comtimeout bounds the
        ' gap between bytes, because it is reloaded on every byte received.
        TimerVal = comtimeoutstart
        Do
            c = Read(tb, 1)
            If c = 1 Then
                TimerVal = comtimeout
                buf(bc) = tb(0)
                bc = bc + 1
            End If
            ' Lets pending window messages run on this thread between polls while the countdown
            ' goes on.
            Application.DoEvents()
        Loop Until (bc = mlen) Or (TimerVal <= 0)

        Return bc
    End Function

    ''' <summary>
    ''' True when the last of len bytes equals the low 8 bits of the sum of the others. For
    ''' {&amp;HFF, &amp;HC4, &amp;H02, &amp;HC5}, 255 + 196 + 2 is 453, and 453 And 255 is 197, or
    ''' &amp;HC5, so the check passes. A len of 0 or 1 returns True without looking at the data.
    ''' </summary>
    Public Function TestChkSum(ByVal buf As Byte(), ByVal len As Integer) As Boolean
        Dim chk As Integer = 0

        If len > 1 Then
            For i As Integer = 0 To len - 2
                chk = chk + buf(i)
            Next

            If (chk And 255) = buf(len - 1) Then
                TestChkSum = True
            Else
                TestChkSum = False
            End If
        Else
            TestChkSum = True
        End If
    End Function

    ''' <summary>
    ''' Requests 18 reply bytes and copies all but the last received byte into sw as characters, so
    ''' sw holds partial text even when the reply is short. It returns True only when all 18 bytes
    ''' arrive with a valid checksum. Exceptions leave the result False.
    ''' </summary>
    Public Function RobSetup(ByRef sw As String) As Boolean
        Dim bl As Integer
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_SETUP}

        RobSetup = False
        Try
            sw = ""
            WriteMaster(b, True)
            bl = ReadMaster(cmdbuf, 18)
            ' When bl is 0 or 1, the range is empty and sw stays "".
            For i As Integer = 0 To bl - 2
                sw = sw + ChrW(cmdbuf(i))
            Next
            If bl = 18 Then
                If TestChkSum(cmdbuf, 18) Then
                    RobSetup = True

                End If
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Sends version as the data byte and reads 3 bytes. The value is high byte first: a reply of
    ''' {1, 44, chk} gives 1 * 256 + 44 = 300. A short reply, a bad checksum or an exception returns
    ''' 0, which is also what a valid reply of two zero bytes gives.
    ''' </summary>
    Public Function Vellano(ByVal version As Byte) As Integer
        Dim bl As Integer
        Dim res As Integer
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_VELLANO, version}

        res = 0
        Try
            WriteMaster(b, True)
            bl = ReadMaster(cmdbuf, 3)
            If bl = 3 Then
                If TestChkSum(cmdbuf, 3) Then
                    res = cmdbuf(0) * 256 + cmdbuf(1)

                End If
            End If

        Catch ex As Exception
        End Try

        Vellano = res

    End Function

    ''' <summary>
    ''' Reads the 9-byte reply straight into the caller's buf, which needs at least 9 elements.
    ''' Exceptions are swallowed and leave False.
    ''' </summary>
    Public Function RobHWVersion(ByRef buf As Byte()) As Boolean
        Dim bl As Integer
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_HWVERSION}

        RobHWVersion = False
        Try
            WriteMaster(b, True)
            bl = ReadMaster(buf, 9)
            If bl = 9 Then
                If TestChkSum(buf, 9) Then
                    RobHWVersion = True

                End If
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Frames are always 19 bytes: three header bytes, then args from index 3. Up to 16 args fit,
    ''' unused places stay zero, and a longer array throws IndexOutOfRangeException. Success is a
    ''' single reply byte of 0, with no checksum.
    ''' </summary>
    Public Function RobDebugArgs(ByRef args() As Byte) As Boolean
        Dim bl As Integer
        Dim b(18) As Byte

        RobDebugArgs = False
        b(0) = MDBADR_ROBL
        b(1) = MDBADR_ROBH
        b(2) = 253
        For i = 0 To args.Length - 1
            b(3 + i) = args(i)
        Next
        WriteMaster(b, True)
        bl = ReadMaster(cmdbuf, 1)
        If bl = 1 Then
            If cmdbuf(0) = 0 Then
                RobDebugArgs = True

            End If
        End If
    End Function

    ''' <summary>
    ''' Only command 0 reads a reply. Every other command is sent without reading anything and
    ''' returns -1.
    ''' </summary>
    Public Function RobDebug(ByVal comand As Byte, ByVal arg As Byte) As Integer
        Dim bl As Integer
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, 254, comand, arg}
        Dim res As Integer = -1

        WriteMaster(b, True)
        If comand = 0 Then
            bl = ReadMaster(cmdbuf, 4)
            If bl = 4 Then
                If cmdbuf(2) = 10 Then
                    If TestChkSum(cmdbuf, 4) Then
                        ' Here the low byte comes first, unlike Vellano and RobGet, and the
                        ' third byte must be 10. For example, {&H2C, &H01, 10, chk} gives 300.
                        res = cmdbuf(0) + cmdbuf(1) * 256
                    End If
                End If
            End If
        End If
        RobDebug = res
    End Function

    ''' <summary>
    ''' Sends command 255 with argument 0 through the debug frame and reads a 17-byte checksummed
    ''' reply into buf, which needs 17 elements.
    ''' </summary>
    Public Function RobDebugResult(ByRef buf As Byte()) As Boolean
        Dim bl As Integer
        Dim rc As Boolean = False
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, 254, 255, 0}

        WriteMaster(b, True)
        bl = ReadMaster(buf, 17)
        If bl = 17 Then
            If TestChkSum(buf, 17) Then
                rc = True

            End If
        End If

        RobDebugResult = rc

    End Function

    ''' <summary>
    ''' Passing False leaves bytes already received in the input queue, so a later RobHWTPoll can
    ''' still read them. No reply is read here.
    ''' </summary>
    Public Sub RobHWTStop()
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, 255, Asc("H"), Asc("W"), Asc("T"), Asc("S"), Asc("T"), Asc("O"), Asc("P")}

        WriteMaster(b, False)
    End Sub

    ''' <summary>
    ''' Sends the step value after byte 255 and reads no reply.
    ''' </summary>
    Public Sub RobAdjustXY_Step(ByVal dostep As Byte)
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, 255, dostep}

        WriteMaster(b, True)
    End Sub

    ''' <summary>
    ''' One raw Read with no checksum or framing. It returns whatever has arrived within about 1 ms,
    ''' up to len bytes, often 0.
    ''' </summary>
    Public Function RobHWTPoll(ByRef buf As Byte(), ByVal len As Integer) As Integer
        Dim bl As Integer = 0

        bl = Read(buf, len)
        Return bl

    End Function

    ''' <summary>
    ''' The ACK byte follows the poll frame before any reply is read. The 11-byte reply lands in buf
    ''' and counts only with a valid checksum.
    ''' </summary>
    Public Function RobPoll(ByRef buf As Byte()) As Boolean
        Dim bl As Integer
        Dim rc As Boolean = False
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_POLL}

        WriteMaster(b, True)
        WriteAck()

        bl = ReadMaster(buf, 11)
        If bl = 11 Then
            If TestChkSum(buf, 11) Then
                rc = True

            End If
        End If

        RobPoll = rc
    End Function

    ''' <summary>
    ''' Sends selection as the data byte and needs a 7-byte reply with a valid checksum in buf.
    ''' </summary>
    Public Function RobMove(ByRef buf As Byte(), ByVal selection As Byte) As Boolean
        Dim bl As Integer
        Dim rc As Boolean = False
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_MOVE, selection}

        WriteMaster(b, True)
        bl = ReadMaster(buf, 7)
        If bl = 7 Then
            If TestChkSum(buf, 7) Then
                rc = True

            End If
        End If
        RobMove = rc
    End Function

    ''' <summary>
    ''' Same exchange shape as RobMove, without a data byte.
    ''' </summary>
    Public Function RobOC(ByRef buf As Byte()) As Boolean
        Dim bl As Integer
        Dim rc As Boolean = False
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_OVERCURRENT}

        WriteMaster(b, True)

        bl = ReadMaster(buf, 7)
        If bl = 7 Then
            If TestChkSum(buf, 7) Then
                rc = True

            End If
        End If

        RobOC = rc
    End Function

    ''' <summary>
    ''' The three text bytes after the command byte belong to the frame and are covered by its
    ''' checksum. Success is a single reply byte of 0.
    ''' </summary>
    Public Function RobBoot() As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_MCU_BOOT, Asc("B"), Asc("O"), Asc("T")}
        Dim bl As Integer
        Dim rc As Boolean = False

        WriteMaster(b, True)
        bl = ReadMaster(cmdbuf, 1)
        If bl = 1 Then
            If cmdbuf(0) = 0 Then
                rc = True

            End If
        End If
        RobBoot = rc

    End Function

    ''' <summary>
    ''' Same pattern as RobBoot with a different command and text.
    ''' </summary>
    Public Function RobReset_Hard() As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_MCU_RESET, Asc("R"), Asc("S"), Asc("T")}
        Dim bl As Integer
        Dim rc As Boolean = False

        WriteMaster(b, True)
        bl = ReadMaster(cmdbuf, 1)
        If bl = 1 Then
            If cmdbuf(0) = 0 Then
                rc = True

            End If
        End If
        RobReset_Hard = rc

    End Function

    ''' <summary>
    ''' Repeats the frame that RobDebug sends for command 0 until a single byte arrives within
    ''' Read's 1 ms window. Each repeat purges the input first, so a byte arriving after the window
    ''' is discarded. There is no timeout and no DoEvents, so the thread stays here until the device
    ''' answers.
    ''' </summary>
    Private Sub RobWaitForIdle()
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, &HFE, 0, 0}
        Dim bl As Integer
        Dim cp(3) As Byte

        Do
            WriteMaster(b, True)
            bl = Read(cp, 1)
        Loop While bl <= 0
    End Sub

    ''' <summary>
    ''' Each RobWaitForIdle keeps the next command from being sent until the device has answered a
    ''' status frame. The commands themselves read no replies, because RobDebug reads only for
    ''' command 0.
    ''' </summary>
    Public Sub RobReset()
        RobDebug(ROB_CMD_Shutter, Shutter_Close)
        RobWaitForIdle()
        RobDebug(ROB_CMD_Rondel, Rondel_Close)
        RobWaitForIdle()
        RobDebug(ROB_CMD_ResetXY, 0)
    End Sub

    ''' <summary>
    ''' Sends sel and both coordinates, then requires a reply that echoes the command, sel, yp and
    ''' xp in the same byte order. It makes up to three attempts, and if all fail it shows strError
    ''' unless that is empty.
    ''' </summary>
    Public Function RobLearn(ByVal sel As Integer, ByVal xp As Integer, ByVal yp As Integer, ByVal strError As String) As Boolean
        Dim bl As Integer
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_LEARN, 0, 0, 0, 0, 0}
        Dim rc As Boolean = False
        Dim retry As Integer

        b(3) = sel And 255

        ' High byte first. For yp = 300, b(4) = 1 and b(5) = 44. Values outside 0 to 65535
        ' overflow the Byte assignment and throw.
        b(4) = yp \ 256
        b(5) = yp And 255
        b(6) = xp \ 256
        b(7) = xp And 255
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If

            WriteMaster(b, True)
            bl = ReadMaster(cmdbuf, 7)
            If bl = 7 Then
                ' Reply layout: command, sel, yp high, yp low, xp high, xp low, checksum. All
                ' parts must match for the attempt to count.
                If (TestChkSum(cmdbuf, 7) And cmdbuf(0) = MDBCMD_LEARN) And cmdbuf(1) = sel Then
                    If xp = cmdbuf(5) + cmdbuf(4) * 256 Then
                        If yp = cmdbuf(3) + cmdbuf(2) * 256 Then
                            rc = True
                            Exit Do
                        End If
                    End If
                End If
            End If

            If debugflag Then
                DebugData(bl, cmdbuf, "RobLearn")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Copies the first 16 bytes of buf after the header, so buf needs at least that many. The
    ''' 17-byte reply only needs a valid checksum; unlike RobPutCfg, its bytes are not compared with
    ''' what was sent.
    ''' </summary>
    Public Function RobPutHWCfg(ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim bl As Integer
        Dim rc As Boolean = False
        Dim b(HWCFG_Size + 2) As Byte
        Dim retry As Integer

        b(0) = MDBADR_ROBL
        b(1) = MDBADR_ROBH
        b(2) = MDBCMD_PUTHWCFG
        For i = 0 To HWCFG_Size - 1
            b(3 + i) = buf(i)
        Next
        retry = 0
        Do

            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(cmdbuf, HWCFG_Size + 1)
            If bl = HWCFG_Size + 1 Then
                If TestChkSum(cmdbuf, HWCFG_Size + 1) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, cmdbuf, "RobPutHWCfg")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads the 16 configuration bytes plus checksum straight into buf, which needs at least 17
    ''' elements. Failed attempts leave partial data there.
    ''' </summary>
    Public Function RobGetHWCfg(ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_GETHWCFG}
        Dim bl As Integer
        Dim rc As Boolean = False

        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(buf, HWCFG_Size + 1)
            If bl = HWCFG_Size + 1 Then
                If TestChkSum(buf, HWCFG_Size + 1) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobGetHWCfg")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The 2-byte reply is status plus checksum. A valid checksum sets the result to 0 and ends the
    ''' retries even when the status is not MDB_ACK; that status is then shown in hex, so a status
    ''' of 5 shows strError followed by " = 0x05". Three failed attempts give -1.
    ''' </summary>
    Public Function RobInitHWCfg(ByVal strError As String) As Integer
        Dim bl As Integer
        Dim result As Integer = -1
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_INITHWCFG}
        Dim retry As Integer


        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(cmdbuf, 2)
            If bl = 2 Then
                If TestChkSum(cmdbuf, 2) Then
                    result = 0
                    If cmdbuf(0) <> MDB_ACK Then
                        MsgBox(strError + " = 0x" + String.Format("{0:X2}", cmdbuf(0)))
                    End If
                    Exit Do
                End If
                ' Debug output appears here only when two bytes arrived with a bad checksum, not
                ' on short replies.
                If debugflag Then
                    DebugData(bl, cmdbuf, "RobInitHWCfg")
                End If
            End If


            retry = retry + 1
        Loop Until retry > MAXRETRY

        Return result

    End Function


    ''' <summary>
    ''' Frames size bytes of bb after the header. The device may echo them, which needs size + 1
    ''' bytes matching byte for byte and gives 0, or it may answer with 2 bytes, status plus
    ''' checksum, and then the status byte is returned. A 2-byte reply ends ReadMaster by timeout,
    ''' because it asked for size + 1 bytes. Otherwise the result is -1.
    ''' </summary>
    Public Function RobPutCfg(ByRef bb() As Byte, ByVal size As Integer) As Integer
        Dim bl As Integer
        Dim b(size + 2) As Byte
        Dim retry As Integer
        Dim result As Integer = -1

        b(0) = MDBADR_ROBL
        b(1) = MDBADR_ROBH
        b(2) = MDBCMD_PUTCFG
        For i = 0 To size - 1
            b(3 + i) = bb(i)
        Next
        retry = 0
        Do

            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(cmdbuf, size + 1)
            If bl = size + 1 Then
                If TestChkSum(cmdbuf, size + 1) Then
                    result = 0
                    ' Any differing byte sets the result back to -1 and triggers another attempt.
                    ' For size 32, cmdbuf(0) through cmdbuf(31) must equal b(3) through b(34).
                    For i = 0 To size - 1
                        If (b(3 + i) <> cmdbuf(i)) Then
                            result = -1
                        End If
                    Next
                    If result = 0 Then
                        Exit Do
                    End If
                End If

            ElseIf bl = 2 Then
                ' A checksummed 2-byte reply ends the retries with its first byte as the result,
                ' whatever that byte holds.
                If TestChkSum(cmdbuf, 2) Then
                    result = cmdbuf(0)
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, cmdbuf, "RobPutCfg")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        Return result

    End Function

    ''' <summary>
    ''' Frames are 35 bytes: header, index, options, then 30 bytes of bb, which must hold at least
    ''' that many. index and options must fit in 0 to 255. The status byte of a valid 2-byte reply
    ''' is returned, or -1 after three failed attempts.
    ''' </summary>
    Public Function RobPutExtCfg(ByRef bb() As Byte, ByVal index As Integer, ByVal options As Integer) As Integer
        Dim bl As Integer
        Dim b(CFG_Data_FeatureLevel3 + 4) As Byte
        Dim retry As Integer
        Dim result As Integer = -1

        b(0) = MDBADR_ROBL
        b(1) = MDBADR_ROBH
        b(2) = MDBCMD_PUTEXtCFG
        b(3) = index
        b(4) = options
        For i = 0 To CFG_Data_FeatureLevel3 - 1
            b(5 + i) = bb(i)
        Next
        retry = 0
        Do

            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)
            bl = ReadMaster(cmdbuf, 2)
            If bl = 2 Then
                If TestChkSum(cmdbuf, 2) Then
                    result = cmdbuf(0)
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, cmdbuf, "RobPutExtCfg")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        Return result

    End Function

    ''' <summary>
    ''' Reads size data bytes plus checksum into buf, which needs size + 1 elements. size comes from
    ''' the caller, for example CFG_Size.
    ''' </summary>
    Public Function RobGetCfg(ByRef buf As Byte(), ByVal size As Integer, ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_GETCFG}
        Dim bl As Integer
        Dim rc As Boolean = False

        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(buf, size + 1)
            If bl = size + 1 Then
                If TestChkSum(buf, size + 1) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobGetCfg")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends index and a zero byte, then reads 30 data bytes plus checksum into buf, which needs 31
    ''' elements.
    ''' </summary>
    Public Function RobGetExtCfg(ByRef buf As Byte(), ByVal index As Integer, ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_GETEXTCFG, index, 0}
        Dim bl As Integer
        Dim rc As Boolean = False

        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(buf, CFG_Data_FeatureLevel3 + 1)
            If bl = CFG_Data_FeatureLevel3 + 1 Then
                If TestChkSum(buf, CFG_Data_FeatureLevel3 + 1) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobGetExtCfg")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The address goes high byte first: &amp;H0123 gives b(3) = 1 and b(4) = &amp;H23. Negative
    ''' addresses overflow the Byte assignment and throw. The 4-byte reply lands in buf.
    ''' </summary>
    Public Function RobReadEepromByte(ByVal adr As Short, ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_READEEPROMBYTE, 0, 0}
        Dim bl As Integer
        Dim rc As Boolean = False

        b(3) = adr \ 256
        b(4) = adr And 255
        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)
            bl = ReadMaster(buf, 4)
            If bl = 4 Then
                If TestChkSum(buf, 4) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobReadEepromByte")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends the caller's frame unchanged apart from the appended checksum, with its first byte
    ''' under mark parity. A readco above 0 reads readco data bytes plus checksum into obuf;
    ''' otherwise it returns True without reading.
    ''' </summary>
    Public Function RobExpert(ByRef buf As Byte(), ByVal readco As Integer, ByRef obuf As Byte()) As Boolean
        Dim bl As Integer
        Dim rc As Boolean = False

        WriteMaster(buf, True)
        If readco > 0 Then

            bl = ReadMaster(obuf, readco + 1)
            If bl = readco + 1 Then
                If TestChkSum(obuf, readco + 1) Then
                    rc = True
                End If
            End If

        Else
            rc = True
        End If
        Return rc

    End Function

    ''' <summary>
    ''' Same exchange as RobReadEepromByte with a 5-byte reply.
    ''' </summary>
    Public Function RobReadEepromWord(ByVal adr As Short, ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_READEEPROMWORD, 0, 0}
        Dim bl As Integer
        Dim rc As Boolean = False

        b(3) = adr \ 256
        b(4) = adr And 255
        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)
            bl = ReadMaster(buf, 5)
            If bl = 5 Then
                If TestChkSum(buf, 5) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobReadEepromWord")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' buf both supplies the byte to write and receives the 4-byte reply, so the caller's data byte
    ''' is replaced by reply data.
    ''' </summary>
    Public Function RobWriteEepromByte(ByVal adr As Short, ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_WRITEEEPROMBYTE, 0, 0, 0}
        Dim bl As Integer
        Dim rc As Boolean = False

        b(3) = adr \ 256
        b(4) = adr And 255
        ' Copied before the loop, so retries resend the original value even after a failed attempt
        ' has overwritten buf.
        b(5) = buf(0)
        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)
            bl = ReadMaster(buf, 4)
            If bl = 4 Then
                If TestChkSum(buf, 4) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobWriteEepromByte")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Like RobWriteEepromByte but with two data bytes, buf(0) then buf(1). The 5-byte reply
    ''' overwrites them.
    ''' </summary>
    Public Function RobWriteEepromWord(ByVal adr As Short, ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_WRITEEEPROMWORD, 0, 0, 0, 0}
        Dim bl As Integer
        Dim rc As Boolean = False

        b(3) = adr \ 256
        b(4) = adr And 255
        b(5) = buf(0)
        b(6) = buf(1)
        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(buf, 5)
            If bl = 5 Then
                If TestChkSum(buf, 5) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobWriteEepromWord")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends no address bytes and reads a single reply byte into buf.
    ''' </summary>
    Public Function RobEraseEWList(ByVal adr As Short, ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_ERASEEWLIST}
        Dim bl As Integer
        Dim rc As Boolean = False

        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(buf, 1)
            If bl = 1 Then
                ' With a length of 1, TestChkSum returns True, so any single byte received counts
                ' as success.
                If TestChkSum(buf, 1) Then
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobEraseEWList")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Reads a 3-byte checksummed reply into buf.
    ''' </summary>
    Public Function RobReadEWPo(ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_READEWPO}
        Dim bl As Integer
        Dim rc As Boolean = False

        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(buf, 3)
            If bl = 3 Then
                If TestChkSum(buf, 3) Then
                    rc = True

                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, buf, "RobReadEWPo")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' area goes as the data byte, and the 6-byte checksummed reply lands in buf.
    ''' </summary>
    Public Function RobReadCRC(ByVal area As Byte, ByRef buf As Byte(), ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_CRC, area}
        Dim bl As Integer
        Dim rc As Boolean = False

        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)

            bl = ReadMaster(buf, 6)
            If bl = 6 Then
                If TestChkSum(buf, 6) Then
                    rc = True

                    Exit Do
                End If
            End If

            If debugflag Then
                ' The label includes the area, for example "RobReadCRC_2".
                DebugData(bl, buf, "RobReadCRC_" & area)
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Needs a 7-byte reply that echoes MDBCMD_GET and sel, and fills two Integers of buf, which
    ''' needs at least two elements. The values follow RobLearn's layout: bytes 4 and 5 hold the xp
    ''' position and bytes 2 and 3 the yp position.
    ''' </summary>
    Public Function RobGet(ByVal sel As Integer, ByRef buf() As Integer, ByVal strError As String) As Boolean
        Dim b() As Byte = {MDBADR_ROBL, MDBADR_ROBH, MDBCMD_GET, 0}
        Dim bl As Integer
        Dim rc As Boolean = False

        b(3) = sel And 255
        Dim retry As Integer
        retry = 0
        Do
            If retry > 0 Then
                WaitForRetry()
            End If
            WriteMaster(b, True)
            bl = ReadMaster(cmdbuf, 7)
            If bl = 7 Then
                If TestChkSum(cmdbuf, 7) And cmdbuf(0) = MDBCMD_GET And cmdbuf(1) = sel Then
                    ' For a reply of {7, sel, 0, 100, 1, 44, chk}, buf(0) = 1 * 256 + 44 = 300 and
                    ' buf(1) = 0 * 256 + 100 = 100.
                    buf(0) = cmdbuf(5) + cmdbuf(4) * 256
                    buf(1) = cmdbuf(3) + cmdbuf(2) * 256
                    rc = True
                    Exit Do
                End If
            End If

            If debugflag Then
                DebugData(bl, cmdbuf, "RobGet")
            End If

            retry = retry + 1
        Loop Until retry > MAXRETRY

        If rc = False Then
            If strError <> "" Then
                MsgBox(strError)

            End If
            Return False
        Else
            Return True
        End If
    End Function


End Class
