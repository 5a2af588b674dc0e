' Shows a list of error and warning numbers in rtbFehler, read from the device over cp, taken from
' EWList alone, or loaded from a file. The caller sets mode, Language, cp, EWList and the version
' fields before the form opens, because Load reads mode and Language to pick the captions and the
' buttons to enable. Reading walks the list backwards from a pointer the device returns, and
' ColorErrorWarn gives each entry its label and colour. Saving writes the visible text, or RTF
' with its colours, followed by marker and version lines.
Partial Public Class Fehler

    ''' <summary>
    ''' The serial link; reading and erasing do nothing while this is Nothing.
    ''' </summary>
    Public cp As Rs232
    ''' <summary>
    ''' 0 reads from the device, 1 shows the table of all numbers, and 2 loads from a file; any
    ''' other value enables no buttons except OK.
    ''' </summary>
    Public mode As Byte
    Public version As Integer
    Public subversion As String
    ''' <summary>
    ''' Indexed directly by error number from 1 to 255, so it needs at least 256 entries when those
    ''' numbers occur.
    ''' </summary>
    Public EWList() As String
    ''' <summary>
    ''' 1 selects German texts and 2 English; any other value leaves the texts and captions unset.
    ''' </summary>
    Public Language As Byte
    Dim strErrorlist As String
    Dim strErrorReceive As String
    Dim strErrorPointerReceive As String
    Dim strErrorPointerInvalid As String
    Dim strErrorErase As String
    Dim strErrorSave As String
    Dim strTitle As String


    ''' <summary>
    ''' Maps a number to its label and colour: 1–191 are red, 192–254 black, and 255 green only when
    ''' ewsel is 0. For example, ewnum 255 with ewsel 3 yields "----" in gray.
    ''' </summary>
    Private Sub ColorErrorWarn(ByVal ewnum As Byte, ByVal ewsel As Byte, ByRef ewname As String, ByRef col As System.Drawing.Color)
        Select Case ewnum
            Case 0
                ewname = "Dummy"
                col = Color.Black
            Case 1 To 191
                ewname = EWList(ewnum)
                col = Color.Red
            Case 192 To 253
                ewname = EWList(ewnum)
                col = Color.Black
            Case 254
                ewname = EWList(ewnum)
                col = Color.Black
            Case 255
                If ewsel = 0 Then
                    ewname = EWList(ewnum)
                    col = Color.Green
                Else
                    ewname = ""
                End If
            Case Else
                ewname = ""
        End Select
        ' Any empty label, including an empty EWList entry, becomes the gray placeholder.
        If ewname = "" Then
            ewname = "----"
            col = Color.Gray
        End If

    End Sub

    Private Sub btReadErrorWarn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btReadErrorWarn.Click
        Dim recbuf(32) As Byte
        Dim i As Integer
        Dim adr As Integer
        Dim label As String
        Dim color As System.Drawing.Color
        Dim pstate As ProgressState
        Dim ewnum, ewsel, ewword As Integer
        Dim rowformat As String

        pstate = New ProgressState

        Try
            label = ""
            If Not cp Is Nothing Then
                ' Reading starts only when Form1.receivesetup(False) returns True.
                If Form1.receivesetup(False) Then
                    ' The controls stay disabled during the loop because DoEvents would otherwise
                    ' let a second read, erase or save start.
                    btReadErrorWarn.Enabled = False
                    btEraseErrorWarn.Enabled = False
                    btSaveErrorWarn.Enabled = False
                    btOK.Enabled = False
                    rtbFehler.Enabled = False
                    rtbFehler.Clear()
                    pstate = New ProgressState
                    pstate.Language = Language
                    ' The progress range of 512 matches the 512 words read, one step per entry.
                    pstate.SetUp(strErrorlist, 512)
                    If cp.RobReadEWPo(recbuf, strErrorPointerReceive) Then
                        ' The pointer is big-endian in the first two bytes, so 0x05, 0x10 gives
                        ' 0x0510.
                        adr = recbuf(0) * 256 + recbuf(1)
                        ' Only 0x400 to 0x7FF is accepted; any other pointer is reported and
                        ' reading starts at 0x400 instead.
                        If adr < &H400 Or adr >= &H800 Then
                            ' zeige Meldung
                            MsgBox(strErrorPointerInvalid + " 0x" + String.Format("{0:X4}", adr))
                            adr = &H400
                        End If
                        rtbFehler.SelectionColor = Color.BlueViolet
                        ' With debugflag the address is shown as the first column; otherwise the
                        ' format skips argument 0.
                        If debugflag Then
                            rtbFehler.AppendText(String.Format(" ADR : ERR PAR : TEXT{0}", vbLf))
                            rowformat = "{0:x4} :  {1:X2}  {2:X2} : {3}{4}"
                        Else
                            rtbFehler.AppendText(String.Format("ERR PAR : TEXT{0}", vbLf))
                            rowformat = " {1:X2}  {2:X2} : {3}{4}"
                        End If
                        ' 512 words of two bytes each cover the 1024 bytes from 0x400 to 0x7FF
                        ' exactly once.
                        For i = 0 To 511
                            ' Pending UI events run here, so AbortFlag is checked after each of
                            ' them.
                            Application.DoEvents()
                            ' An abort restores the controls and leaves at once, keeping the rows
                            ' already shown.
                            If pstate.AbortFlag Then
                                pstate.Dispose()
                                btReadErrorWarn.Enabled = True
                                btEraseErrorWarn.Enabled = True
                                btSaveErrorWarn.Enabled = True
                                btOK.Enabled = True
                                rtbFehler.Enabled = True
                                Exit Sub
                            End If
                            If cp.RobReadEepromWord(adr, recbuf, strErrorReceive) Then
                                ' Byte 2 is the error number and byte 3 the parameter. For
                                ' example, 0xFF, 0x00 prints "FF  00" in green with EWList(255).
                                ewword = recbuf(2) * 256 + recbuf(3)
                                ewnum = recbuf(2)
                                ewsel = recbuf(3)
                                ColorErrorWarn(ewnum, ewsel, label, color)
                                rtbFehler.SelectionColor = color
                                rtbFehler.AppendText(String.Format(rowformat, adr, ewword \ 256, ewword And &HFF, label, vbLf))
                            Else
                                ' The first failed word read ends the listing early; the rows read
                                ' so far stay visible.
                                Exit For
                            End If
                            pstate.ProgressBar1.Increment(1)
                            ' Walking backwards wraps, so after 0x400 the next address is 0x7FE.
                            adr = adr - 2
                            If adr < &H400 Then adr = &H7FE
                        Next
                    End If
                    pstate.Dispose()
                    rtbFehler.Enabled = True
                    btReadErrorWarn.Enabled = True
                    btEraseErrorWarn.Enabled = True
                    btSaveErrorWarn.Enabled = True
                    ' After a device read, loading from a file stays disabled.
                    btLoadErrorWarn.Enabled = False
                    btOK.Enabled = True
                End If
            End If
        Catch err As Exception
            ' A failed read ends as a finished one does, and is reported.
            pstate.Dispose()
            rtbFehler.Enabled = True
            btReadErrorWarn.Enabled = True
            btEraseErrorWarn.Enabled = True
            btSaveErrorWarn.Enabled = True
            btOK.Enabled = True
            MsgBox(strErrorReceive)
        End Try
    End Sub

    ''' <summary>
    ''' Lists all 256 numbers with ewsel 0, so 255 shows its EWList text; Load calls this in mode 1.
    ''' </summary>
    Private Sub ShowErrorWarn()
        Dim ewnum, ewsel As Integer
        Dim label As String
        Dim color As System.Drawing.Color
        Dim i As Integer

        label = ""
        rtbFehler.Clear()
        rtbFehler.SelectionColor = Color.BlueViolet
        rtbFehler.AppendText(String.Format("ERR : TEXT{0}", vbLf))
        For i = 0 To 255
            ewnum = i
            ewsel = 0
            ColorErrorWarn(ewnum, ewsel, label, color)
            rtbFehler.SelectionColor = color
            rtbFehler.AppendText(String.Format(" {0:X2} : {1}{2}", ewnum, label, vbLf))
        Next
    End Sub

    Private Sub Fehler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SetLanguage must run first because strTitle is only filled there.
        SetLanguage()
        rtbFehler.Clear()
        btOK.Enabled = True
        Text = strTitle
        If mode = 0 Then
            btReadErrorWarn.Enabled = True
            btEraseErrorWarn.Enabled = True
            btLoadErrorWarn.Enabled = False
            btSaveErrorWarn.Enabled = True
        ElseIf mode = 1 Then
            btReadErrorWarn.Enabled = False
            btEraseErrorWarn.Enabled = False
            btLoadErrorWarn.Enabled = False
            btSaveErrorWarn.Enabled = True
            ShowErrorWarn()
        ElseIf mode = 2 Then
            btReadErrorWarn.Enabled = False
            btEraseErrorWarn.Enabled = False
            btLoadErrorWarn.Enabled = True
            btSaveErrorWarn.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the message strings and button captions for Language. The title also depends on mode,
    ''' and the caption set here is replaced by strTitle in Load.
    ''' </summary>
    Private Sub SetLanguage()
        Select Case Language
            Case 1
                If mode = 0 Then strTitle = "Fehlerliste empfangen" _
                    Else If mode = 1 Then strTitle = "Fehler" _
                    Else If mode = 2 Then strTitle = "Fehlerliste laden"
                strErrorlist = "Fehlerliste von Melbevik empfangen"
                strErrorPointerReceive = "Fehler : ErrorWarnPointer empfangen"
                strErrorPointerInvalid = "Fehler : ErrorWarnPointer ungültig"
                strErrorReceive = "Fehler : Fehlerliste empfangen"
                strErrorErase = "Fehler : Fehlerliste löschen"
                strErrorSave = "Fehler : Fehlerliste speichern"
                Me.Text = "Fehlerliste"
                btReadErrorWarn.Text = "Empfangen"
                btEraseErrorWarn.Text = "Löschen"
                btSaveErrorWarn.Text = "Speichern"
                btLoadErrorWarn.Text = "Laden"
                btOK.Text = "Ok"
            Case 2
                If mode = 0 Then strTitle = "Recevie errorlist" _
                    Else If mode = 1 Then strTitle = "Fehler" _
                    Else If mode = 2 Then strTitle = "Load errorlist"
                strErrorlist = "Receive errorlist from Melbevik"
                strErrorReceive = "Error : Receive errorlist"
                strErrorPointerReceive = "Error : Recevie errorwarnpointer"
                strErrorPointerInvalid = "Error : Errorwarnpointer invalid"
                strErrorErase = "Error : Erase errorlist"
                strErrorSave = "Fehler : Save errorlist"
                Me.Text = "Errorlist"
                btReadErrorWarn.Text = "Receive"
                btEraseErrorWarn.Text = "Erase"
                btSaveErrorWarn.Text = "Save"
                btLoadErrorWarn.Text = "Load"
                btOK.Text = "Ok"
        End Select
    End Sub

    Private Sub btEraseErrorWarn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btEraseErrorWarn.Click
        Dim dummy As Short
        Dim recbuf(32) As Byte

        ' With cp set, the view is cleared before the erase request, whatever that request
        ' returns.
        If Not cp Is Nothing Then
            rtbFehler.Clear()
            If cp.RobEraseEWList(dummy, recbuf, strErrorErase) Then
            End If
        End If
    End Sub

    Private Sub btSaveErrorWarn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSaveErrorWarn.Click
        Dim finfo As System.IO.FileInfo
        Dim fstr As System.IO.FileStream
        Dim sw As System.IO.StreamWriter
        Try
            ' FilterIndex is 1-based, so 2 preselects the RTF filter.
            SaveFileDialog1.Filter = "(*.txt)|*.txt|(*.rtf)|*.rtf|(*.*)|*.*"
            SaveFileDialog1.InitialDirectory = getsetting("Directory")
            SaveFileDialog1.FilterIndex = 2
            SaveFileDialog1.FileName = ""
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                finfo = New System.IO.FileInfo(SaveFileDialog1.FileName)
                ' The chosen folder is stored and used as the start folder the next time a file is
                ' saved or loaded.
                savesetting("Directory", finfo.DirectoryName)
                fstr = New System.IO.FileStream(SaveFileDialog1.FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                sw = New System.IO.StreamWriter(fstr)
                ' An .rtf name keeps the colours as RTF markup; any other name stores plain text.
                If SaveFileDialog1.FileName.ToLower.EndsWith(".rtf") Then
                    sw.WriteLine(Me.rtbFehler.Rtf)
                Else
                    sw.WriteLine(Me.rtbFehler.Text)
                End If
                ' The marker and version lines are appended after the content in both formats.
                sw.WriteLine("ROBERRORWARN")
                sw.WriteLine("#SW:{0}#HW:{1}#PLD:{2}", strSW, strHW, strPLD)
                ' For example version 123 with subversion "b" gives "#VELLANO:1.23b", and 105 gives "1.05".
                sw.WriteLine("#VELLANO:{0}.{1:00}{2}", version \ 100, version Mod 100, subversion)
                sw.Close()
                fstr.Close()
                ' Resetting the dialog returns its filter and folder to defaults before the next
                ' use.
                SaveFileDialog1.Reset()
            End If
        Catch ex As Exception
            MsgBox(strErrorSave)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the view with the chosen file, parsing .rtf names as RTF and all others as plain
    ''' text, and adds the file name to the caption.
    ''' </summary>
    Private Sub btLoadErrorWarn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btLoadErrorWarn.Click
        Dim finfo As System.IO.FileInfo
        ' Starts as Nothing so the handler can tell whether the stream was opened before a
        ' failure.
        Dim fstr As System.IO.FileStream = Nothing
        Dim sr As System.IO.StreamReader
        Try
            OpenFileDialog1.Filter = "(*.txt)|*.txt|(*.rtf)|*.rtf|(*.*)|*.*"
            OpenFileDialog1.InitialDirectory = getsetting("Directory")
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                finfo = New System.IO.FileInfo(OpenFileDialog1.FileName)
                savesetting("Directory", finfo.DirectoryName)
                fstr = New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                sr = New System.IO.StreamReader(fstr)
                Me.Text = strTitle & " : " & OpenFileDialog1.FileName
                Me.rtbFehler.Clear()
                Me.rtbFehler.SelectionColor = Color.Black
                If OpenFileDialog1.FileName.ToLower.EndsWith(".rtf") Then
                    Me.rtbFehler.Rtf = sr.ReadToEnd
                Else
                    Me.rtbFehler.Text = sr.ReadToEnd
                End If
                sr.Close()
                fstr.Close()
                OpenFileDialog1.Reset()
            End If
        Catch ex As Exception
            ' A stream already opened is closed before the message is shown.
            If Not fstr Is Nothing Then fstr.Close()
            MsgBox(strErrorSave)
        End Try
    End Sub
End Class
