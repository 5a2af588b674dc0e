Imports Microsoft.Win32

''' <summary>
''' State and helpers shared by Form1, its dialogs and Rs232: the connected controller's versions,
''' the user level, the serial timing, the program's settings, CRC-16 and the height raster.
''' </summary>
Public Module [Global]

    ' feature level of the connected controller, 0 while none is connected
    Public Melbevik_FeatureLevel As Integer = 0

    ' user level, set only by TestPassWort
    Public debugflag As Boolean = False
    Public hwcfgflag As Boolean = False
    Public Flag_Mode As Boolean = False

    ' passwords of the three levels above user mode
    Const PASSWORD_EXPERT As String = "melbevik"
    Const PASSWORD_HWCONFIG As String = "hwconfig"
    Const PASSWORD_DEBUG As String = "vellanodebug"

    ' versions read when connecting
    Public pld_cpu As Integer = &HFF
    Public strSW As String = ""
    Public strHW As String = ""
    Public strPLD As String = ""

    ' serial timing: comparitywait in milliseconds, the others in ticks of Form1.Timer1 (1 ms)
    Public comparitywait As Integer = 2
    Public comretrywait As Integer = 50
    Public comtimeoutstart As Integer = 500
    Public comtimeout As Integer = 100

    ' settings key of the program under the current user
    Const SETTINGS_KEY As String = "Software\Vellano"

    ''' <summary>
    ''' Sets the user level for a password; any other text returns to user mode.
    ''' </summary>
    Public Sub TestPassWort(ByVal text As String)
        Flag_Mode = (text = PASSWORD_EXPERT Or text = PASSWORD_HWCONFIG Or text = PASSWORD_DEBUG)
        hwcfgflag = (text = PASSWORD_HWCONFIG Or text = PASSWORD_DEBUG)
        debugflag = (text = PASSWORD_DEBUG)
    End Sub

    ''' <summary>
    ''' Writes a failed reply to the trace: name, byte count and the bytes in hex.
    ''' </summary>
    Public Sub DebugData(ByVal count As Integer, ByVal buf As Byte(), ByVal name As String)
        Dim s As String = name & " " & count.ToString & " :"
        For i As Integer = 0 To Math.Min(count, buf.Length) - 1
            s = s & String.Format(" {0:X2}", buf(i))
        Next
        Trace.WriteLine(s)
    End Sub

    ''' <summary>
    ''' Returns the saved value, or Nothing for a key never saved.
    ''' </summary>
    Public Function getsetting(ByVal key As String) As String
        Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey(SETTINGS_KEY)
        If rk Is Nothing Then
            Return Nothing
        End If
        getsetting = rk.GetValue(key)
        rk.Close()
    End Function

    Public Sub savesetting(ByVal key As String, ByVal value As String)
        Dim rk As RegistryKey = Registry.CurrentUser.CreateSubKey(SETTINGS_KEY)
        rk.SetValue(key, value)
        rk.Close()
    End Sub

    ''' <summary>
    ''' One CRC-16 step over a byte, polynomial &amp;HA001 (reflected).
    ''' </summary>
    Public Function calccrc16(ByVal value As Byte, ByVal crc As Integer) As Integer
        crc = crc Xor value
        For i As Integer = 0 To 7
            If (crc And 1) = 1 Then
                crc = (crc >> 1) Xor &HA001
            Else
                crc = crc >> 1
            End If
        Next
        Return crc
    End Function

    ''' <summary>
    ''' Millimetres to the nearest height of the 12 mm raster; height 1 lies at 0 mm.
    ''' </summary>
    Public Function MM2HG(ByVal mm As Integer) As Integer
        Return CInt(Math.Round(mm / 12.0)) + 1
    End Function

    Public Function HG2MM(ByVal height As Integer) As Integer
        Return (height - 1) * 12
    End Function

    ''' <summary>
    ''' Parses decimal digits; any other character returns -1, and empty text returns 0.
    ''' </summary>
    Public Function decval(ByVal text As String) As Integer
        Dim result As Integer = 0
        For Each c As Char In text
            If c < "0"c Or c > "9"c Then
                Return -1
            End If
            result = result * 10 + (AscW(c) - 48)
        Next
        Return result
    End Function

End Module
