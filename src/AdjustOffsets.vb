''' <summary>
''' A dialog that steps a device's X and Y offsets, or its scale, one unit at a time over a serial
''' link held in cp. The caller sets cp, Mode, Selection, the offsets, the CORR limits and the DELTA
''' factors before showing the form, because Load uses them straight away. Load shows the values and
''' sends a start command chosen by Mode, then Timer1 polls for a 17-byte reply. Each arrow button
''' changes a stored offset within its limit and sends a step code. OK and Cancel both send the same
''' end code.
''' </summary>
Public Class AdjustOffsets
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These values are compared with Mode; any Mode other than 0 or 2 takes the output branch.
	''' </summary>
	Public ADJUSTXY_OFFSETS As Byte = 0
	Public ADJUSTXY_OFFSETS_OUTPUT As Byte = 1
	Public ADJUSTXY_SCALE As Byte = 2

	Public Mode As Byte
	Public Selection As Byte
	Public XOffset As Short
	Public YOffset As Short
	Public Language As Byte
	Public DELTAY As Double
	Public DELTAX As Double
	Public CORRY As Integer
	Public CORRX As Integer

	'rs232
	Public cp As Rs232
	''' <summary>
	''' adj_buf takes each chunk from cp.Read, and adj_answer collects the reply at position
	''' adj_rco; adj_rlen counts the bytes still expected, and both arrays hold 17 bytes.
	''' </summary>
	Dim adj_buf(16) As Byte
	Dim adj_answer(16) As Byte
	Dim adj_rlen As Integer
	Dim adj_rco As Byte
	Dim adj_cmd As Byte
	Dim adjstop As Boolean = True


	Public Sub New()
		MyBase.New()

		'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()

	End Sub

	#Region " Variables "
	Const HWT_ANSWER_Ok As Byte = &H1
	Const HWT_ANSWER_Vellano As Byte = &HFC
	Const HWT_ANSWER_Door As Byte = &HFD
	Const HWT_ANSWER_Timeout As Byte = &HFE
	Const HWT_ANSWER_TempMYMX As Byte = &HFF

	Dim strVellano As String
	Dim strDoor As String
	Dim strTimeout As String
	Dim strTempMYMX As String
	Dim strUnknown As String
	#End Region

	Private Sub AdjustOffsets_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		SetLanguage()
		' The boxes show the stored offset negated, the second also multiplied by DELTAX; for
		' example XOffset -3 with DELTAX 0.05 shows 3 and 0.15.
		tbX.Text = String.Format("{0}", -XOffset)
		tbXmm.Text = String.Format("{0}", (-XOffset) * DELTAX)
		tbY.Text = String.Format("{0}", -YOffset)
		tbYmm.Text = String.Format("{0}", (-YOffset) * DELTAY)

		' The reply state is reset before the command goes out, so the timer gathers the answer
		' from its first byte.
		adjstop = False
		adj_rco = 0
		adj_rlen = 17
		Timer1.Start()
		' Offset and scale modes send the same command with Selection; adj_cmd keeps it so the
		' reply's first byte can be matched.
		If Mode = ADJUSTXY_OFFSETS Then
			cp.RobDebug(Rs232.ROB_CMD_AdJustXY, Selection)
			adj_cmd = Rs232.ROB_CMD_AdJustXY
		ElseIf Mode = ADJUSTXY_SCALE Then
			cp.RobDebug(Rs232.ROB_CMD_AdJustXY, Selection)
			adj_cmd = Rs232.ROB_CMD_AdJustXY
		Else
			cp.RobDebug(Rs232.ROB_CMD_AdJustXYOutput, 0)
			adj_cmd = Rs232.ROB_CMD_AdJustXYOutput
		End If

	End Sub

	''' <summary>
	''' Only Language values 1 and 2 set texts; any other value leaves the captions and message
	''' strings unset.
	''' </summary>
	Private Sub SetLanguage()
		Select Case Language
			Case 1 'Deutsch
				If Mode = ADJUSTXY_OFFSETS Then
					Me.Text = "Einstellen XYOffsets"
					Me.gbXOffset.Text = "XOffset"
					Me.gbYOffset.Text = "YOffset"
				ElseIf Mode = ADJUSTXY_SCALE Then
					Me.Text = "Einstellen XYScale"
					Me.gbXOffset.Text = "XScale"
					Me.gbYOffset.Text = "YScale"
				Else
					Me.Text = "Einstellen XYOffsets Ausgabe"
					Me.gbXOffset.Text = "XOffset Ausgabe"
					Me.gbYOffset.Text = "YOffset Ausgabe"
				End If
				strVellano = "Vellano nicht registriert"
				strDoor = "Tür offen"
				strTimeout = "Timeout"
				strTempMYMX = "Temperatur zu hoch"
				strUnknown = "Antwort"
				btOK.Text = "Ok"
				btCancel.Text = "Abbrechen"

			Case 2 'English
				If Mode = ADJUSTXY_OFFSETS Then
					Me.Text = "Adjust XYOffsets"
					Me.gbXOffset.Text = "XOffset"
					Me.gbYOffset.Text = "YOffset"
				ElseIf Mode = ADJUSTXY_SCALE Then
					Me.Text = "Adjust XYScale"
					Me.gbXOffset.Text = "XScale"
					Me.gbYOffset.Text = "YScale"
				Else
					Me.Text = "Adjust XYOffsets output"
					Me.gbXOffset.Text = "XOffset output"
					Me.gbYOffset.Text = "YOffset output"
				End If
				strVellano = "Vellano not registered"
				strDoor = "Door open"
				strTimeout = "Timeout"
				strTempMYMX = "Temperature to high"
				strUnknown = "Answer"
				btOK.Text = "Ok"
				btCancel.Text = "Cancel"

		End Select
	End Sub


	Private Sub btXMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btXMinus.Click
		' XOffset stays within -CORRX to CORRX; raising the stored value lowers the negated value
		' that is shown.
		If XOffset < CORRX Then
			XOffset = XOffset + 1
			tbX.Text = -XOffset
			tbXmm.Text = (-XOffset) * DELTAX
			cp.RobAdjustXY_Step(&H88)
		End If
	End Sub

	Private Sub btXPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btXPlus.Click
		If XOffset > -CORRX Then
			XOffset = XOffset - 1
			tbX.Text = -XOffset
			tbXmm.Text = (-XOffset) * DELTAX
			cp.RobAdjustXY_Step(&H84)
		End If
	End Sub

	Private Sub btYMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btYMinus.Click
		If YOffset < CORRY Then
			YOffset = YOffset + 1
			tbY.Text = -YOffset
			tbYmm.Text = (-YOffset) * DELTAY
			cp.RobAdjustXY_Step(&H82)
		End If
	End Sub

	Private Sub btYPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btYPlus.Click
		If YOffset > -CORRY Then
			YOffset = YOffset - 1
			tbY.Text = -YOffset
			tbYmm.Text = (-YOffset) * DELTAY
			cp.RobAdjustXY_Step(&H81)
		End If
	End Sub


	''' <summary>
	''' OK and Cancel behave the same here: each sends &amp;H80 and stops polling.
	''' </summary>
	Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
		cp.RobAdjustXY_Step(&H80)
		Timer1.Stop()
	End Sub

	Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
		cp.RobAdjustXY_Step(&H80)
		Timer1.Stop()
	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Dim cnt As Integer
		Dim i As Integer

		If Not cp Is Nothing Then
			' The timer is stopped while a tick runs, so the next tick can't start before this
			' read is finished.
			Timer1.Stop()
			If (adj_rlen > 0) Then
				cnt = cp.Read(adj_buf, adj_rlen)
				If (cnt > 0) Then
					For i = 0 To cnt - 1
						' Chunks are appended at adj_rco, and adj_rlen shrinks by the same count,
						' so Read never asks for more than the 17-byte reply has left.
						adj_answer(i + adj_rco) = adj_buf(i)
					Next
					adj_rco += cnt
					adj_rlen -= cnt
				End If
			End If
			' Once a full reply is in, the timer stays stopped; a bad checksum or a different
			' command byte ends polling with no message.
			If (adj_rco >= 17) Then
				adj_rco = 17
				adj_rlen = 0
				If (cp.TestChkSum(adj_answer, adj_rco)) Then
					If (adj_answer(0) = adj_cmd) Then
						If (adj_answer(1) <> HWT_ANSWER_Ok) Then
							If (adj_answer(1) = HWT_ANSWER_Vellano) Then
								MsgBox(strVellano)
							ElseIf (adj_answer(1) = HWT_ANSWER_Door) Then
								MsgBox(strDoor)
							ElseIf (adj_answer(1) = HWT_ANSWER_Timeout) Then
								MsgBox(strTimeout)
							ElseIf (adj_answer(1) = HWT_ANSWER_TempMYMX) Then
								MsgBox(strTempMYMX)
							Else
								' Status codes that are not known are shown in hex, so 7 appears
								' as "Answer 0x07".
								MsgBox(strUnknown & " 0x" & String.Format("{0:X2}", adj_answer(1)))
							End If
						End If
					End If
				End If
			Else
				Timer1.Start()
			End If
		End If
	End Sub


End Class
