' Transfers the slot position list and the configuration block between the form and the connected
' machine over ComPort, and keeps the slot checkboxes and status box in step with them.
' receivelist parses the configuration block into the Hg* fields and each slot's position into
' RobList, sendlist writes both back and stores CRCs, and verifylist reads both again and counts
' differences from what the form holds. All three use the same byte layout and the same CRC-16
' byte order, so a change to one must be mirrored in the others. Flag_Config, Flag_List and
' Flag_ListModified are shared state: receivelist clears and sets them, sendlist reads Flag_Config
' and clears Flag_ListModified, and SetStatus displays them.
Option Strict Off
Option Explicit On 
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Shows one of three states: no list loaded, list matching the machine (green), or list edited
	''' since the last transfer (red). Flag_List is checked first, so the modified flag is ignored
	''' until a list has been received.
	''' </summary>
	Private Sub SetStatus()
		If Flag_List Then
			If Flag_ListModified Then
				tbStatus.Text = strListNotSynchron
				tbStatus.ForeColor = System.Drawing.Color.Red
			Else
				tbStatus.Text = strListSynchron
				tbStatus.ForeColor = System.Drawing.Color.Green
			End If
		Else
			tbStatus.Text = strNoList
		End If
	End Sub
	
	''' <summary>
	''' Turns slot sel off by zeroing its position, keeping the previous position in
	''' old_xpos/old_ypos so Enable_Wahl can restore it. A negative sel does nothing.
	''' </summary>
	Private Sub Disable_Wahl(ByVal sel As Integer)
		Dim x, y As Integer
		
		If sel > -1 Then
			x = RobList(sel).xpos
			y = RobList(sel).ypos
			
			' Only a valid position is saved, so disabling an already invalid slot keeps the
			' earlier saved position instead of overwriting it with zeros.
			If test_selectionvalid(x, y) Then
				RobList(sel).old_xpos = RobList(sel).xpos
				RobList(sel).old_ypos = RobList(sel).ypos
			End If
			
			RobList(sel).xpos = 0
			RobList(sel).ypos = 0
			Flag_ListModified = True
			
			' Passing 0 skips only box 0 here; the box of sel itself is unchecked and recoloured
			' by SetSelection with offon False right after.
			DeselectAllCbs(0)
			SetSelection(sel, False)
		End If
	End Sub
	
	''' <summary>
	''' Restores the position saved by Disable_Wahl, or DUMMY_XP/DUMMY_YP when the saved one fails
	''' test_selectionvalid, then makes sel the current selection. Because receivelist sets every
	''' old position to the dummy, enabling a slot that was never disabled since the download gives
	''' the dummy position.
	''' </summary>
	Private Sub Enable_Wahl(ByVal sel As Integer)
		Dim x, y As Integer
		
		If sel > -1 Then
			x = RobList(sel).old_xpos
			y = RobList(sel).old_ypos
			
			If Not test_selectionvalid(x, y) Then
				x = DUMMY_XP
				y = DUMMY_YP
			End If
			
			RobList(sel).xpos = x
			RobList(sel).ypos = y
			Flag_ListModified = True
			
			' Clears every other box first so only sel stays checked.
			DeselectAllCbs(sel)
			SetSelection(sel, True)
		End If
	End Sub
	
	''' <summary>
	''' Updates the selection text boxes and the colour of slot sel's box; offon True selects it,
	''' False deselects it. Positions are shown as four hex digits, e.g. ypos 300 shows "012C". A
	''' slot without a checkbox changes nothing but the configurator states, and sel = -1 only
	''' clears the selection.
	''' </summary>
	Private Sub SetSelection(ByVal sel As Integer, ByVal offon As Boolean)
		Dim cb As System.Windows.Forms.CheckBox
		
		If sel <> -1 Then
			cb = RobList(sel).cb
			If Not cb Is Nothing Then
				tbWahl.Text = String.Format("{0}", sel)
				tbYpos.Text = String.Format("{0:X4}", RobList(sel).ypos)
				tbXpos.Text = String.Format("{0:X4}", RobList(sel).xpos)
				If offon Then
					cb.Checked = True
					selection = sel
					Flag_Selection = True
					cb.BackColor = System.Drawing.Color.Crimson
					plWahl.BackColor = System.Drawing.Color.Crimson
				Else
					' Unselected boxes are coloured by validity, BlanchedAlmond for a valid
					' position and the default control colour otherwise, the same rule
					' DeselectAllCbs uses.
					If test_selectionvalid(RobList(sel).xpos, RobList(sel).ypos) = False Then
						cb.BackColor = System.Drawing.SystemColors.Control
					Else
						cb.BackColor = System.Drawing.Color.BlanchedAlmond
					End If
					plWahl.BackColor = System.Drawing.SystemColors.Control
					cb.Checked = False
					selection = -1
					Flag_Selection = False
				End If
			End If
		Else
			selection = -1
			Flag_Selection = False
			plWahl.BackColor = System.Drawing.SystemColors.Control
		End If
		' Runs on every path, so dependent controls always follow the new selection state.
		SetConfiguratorStates()
	End Sub
	
	''' <summary>
	''' Unchecks every box but sel's (-1 takes all) and colours it as an unselected one.
	''' </summary>
	Private Sub DeselectAllCbs(ByVal sel As Integer)
		Dim cb As System.Windows.Forms.CheckBox
		
		For i As Integer = MINWAHL To MAXWAHL
			cb = RobList(i).cb
			If i <> sel And Not cb Is Nothing Then
				cb.Checked = False
				If test_selectionvalid(RobList(i).xpos, RobList(i).ypos) Then
					cb.BackColor = System.Drawing.Color.BlanchedAlmond
				Else
					cb.BackColor = System.Drawing.SystemColors.Control
				End If
			End If
		Next
	End Sub
	
	''' <summary>
	''' Reads the configuration block and then every slot's position, returning False only if a slot
	''' read fails or the user aborts. A bad or missing configuration is reported but does not stop
	''' the position download. Flag_Config stays False unless the block's marker matched, and
	''' sendlist then sends an all-255 block instead of the Hg* fields.
	''' </summary>
	Private Function receivelist() As Boolean
		Dim i, crc As Integer
		Dim ok As Boolean
		Dim wahlvalue(1) As Integer
		Dim data(60) As Byte
		Dim counter, cfgsize As Integer
		Dim value As Integer
		Dim datatemp(30) As Byte
		Dim automat, s As Integer
		Dim x2 As Integer
		
		Dim MyProgress As ProgressState
		counter = 0
		Me.Text = "Vellano    :    "
		
		Flag_Config = False
		Flag_List = False
		Flag_ListModified = False
		
		MyProgress = New ProgressState
		MyProgress.Language = Language
		MyProgress.SetUp(strReceiveList, 90)
		System.Windows.Forms.Application.DoEvents()
		
		
		' Feature level 3 and up use a 60-byte block read in two 30-byte halves. Older machines
		' send 32 bytes, and the CRC covers exactly cfgsize bytes.
		If Melbevik_FeatureLevel < 3 Then
			cfgsize = Rs232.CFG_Size
			ok = ComPort.RobGetCfg(data, cfgsize, strErrorReceiveConfig)
		Else
			cfgsize = Rs232.CFG_Size_FeatureLevel3
			' Index 0 and 1 fetch the halves that are copied to bytes 0–29 and 30–59, so the
			' parsing below is the same for both feature levels.
			ok = ComPort.RobGetExtCfg(datatemp, 0, strErrorReceiveConfig)
			If ok Then
				For i = 0 To 29
					data(i) = datatemp(i)
				Next 
				ok = ComPort.RobGetExtCfg(datatemp, 1, strErrorReceiveConfig)
				If ok Then
					For i = 0 To 29
						data(30 + i) = datatemp(i)
					Next 
				End If
			End If
		End If
		
		
		If ok Then
			' The first two bytes must be a fixed marker; without it no field is parsed and
			' Flag_Config stays False.
			If data(counter) = 82 And data(counter + 1) = 67 Then
				counter = counter + 2
				
				HgAutomat = data(counter)
				counter = counter + 1
				
				HgConfig = data(counter)
				counter = counter + 1
				
				' Eight 16-bit positions, high byte first: bytes 1 and 44 give 1*256+44 = 300.
				For x2 = 0 To 7
					value = data(counter + x2 * 2) * 256
					value = value + data(counter + x2 * 2 + 1)
					
					HgPosition(x2) = value
				Next 
				counter = counter + 16
				
				For x2 = 0 To 7
					HgFachType(x2) = data(counter + x2)
				Next 
				counter = counter + 8
				
				' Offsets are signed bytes: 128 to 255 become -128 to -1, e.g. 250 becomes -6. A
				' value outside ±CORRY is replaced by 0 and reported, so the form never holds an
				' out-of-range offset.
				value = data(counter)
				If value >= 128 Then
					value = value - 256
				End If
				
				If value < -CORRY Or value > CORRY Then
					value = 0
					MsgBox(strErrorYOffset)
				End If
				HgYOffset = value
				counter = counter + 1
				
				value = data(counter)
				If value >= 128 Then
					value = value - 256
				End If
				
				If value < -CORRX Or value > CORRX Then
					value = 0
					MsgBox(strErrorXOffset)
				End If
				HgXOffset = value
				counter = counter + 1
				
				value = data(counter)
				If value >= 128 Then
					value = value - 256
				End If
				
				If value < -CORRX Or value > CORRX Then
					value = 0
					MsgBox(strErrorXOffsetAusgabe)
				End If
				HgXOffsetAusgabe = value
				counter = counter + 1
				
				
				value = data(counter)
				If value >= 128 Then
					value = value - 256
				End If
				
				If value < -CORRY Or value > CORRY Then
					value = 0
					MsgBox(strErrorYOffsetAusgabe)
				End If
				HgYOffsetAusgabe = value
				counter = counter + 1
				
				
				' Scale bytes are read only at feature level 3 and up; older machines get 0, which
				' sendlist still writes into bytes 32 and 33.
				If Melbevik_FeatureLevel >= 3 Then
					value = data(counter)
					If value >= 128 Then
						value = value - 256
					End If
					
					If value < -CORRX Or value > CORRX Then
						value = 0
						MsgBox(strErrorXScale)
					End If
					HgXScale = value
					counter = counter + 1
					
					value = data(counter)
					If value >= 128 Then
						value = value - 256
					End If
					
					If value < -CORRY Or value > CORRY Then
						value = 0
						MsgBox(strErrorYScale)
					End If
					HgYScale = value
					counter = counter + 1
				Else
					HgXScale = 0
					HgYScale = 0
				End If
				
				Flag_Config = True
				
				' Feature level 0 skips both the machine-type check and the configuration CRC
				' check.
				If Melbevik_FeatureLevel > 0 Then
					' A block from a different machine type is still accepted; only a message
					' naming the expected HWAutomat is shown, using the first matching Automaten
					' entry or its hex ID.
					If HgAutomat <> HWAutomat Then
						Dim automatname As String
						Dim automatindex As Integer
						automatindex = -1
						For automat = 0 To MaxAutomaten - 1
							If Automaten(automat).HgAutomat = HWAutomat Then
								automatindex = automat
								Exit For
							End If
						Next 
						If automatindex > -1 Then
							automatname = Automaten(automatindex).Name
						Else
							automatname = "ID = " & String.Format("{0:X2}", HWAutomat)
						End If
						MsgBox(strCfgAutomatIsWrong & automatname)
					End If
					
					' CRC-16 over exactly cfgsize bytes of the received block, masked to 16 bits
					' before comparison.
					crc = 0
					For s = 0 To cfgsize - 1
						crc = calccrc16(data(s), crc)
					Next 
					crc = crc And 65535
					' Byte 0 equal to 1 means the machine holds a CRC; bytes 1–2 are its
					' calculated value and bytes 3–4 its stored one, both high byte first, and
					' both must equal the local CRC.
					ok = ComPort.RobReadCRC(1, combuf, strErrorReadCfgCRC)
					If ok Then
						If combuf(0) = 1 Then
							Dim ok2 As Boolean
							ok2 = False
							If crc = combuf(1) * 256 + combuf(2) Then
								If crc = combuf(3) * 256 + combuf(4) Then
									ok2 = True
								End If
							End If
							If Not ok2 Then
								Dim e As String() = New String() {strErrorConfigCRCWrong, vbLf, strCalculatedCRC, String.Format("{0:X4}", crc), vbLf, strMelbevikCalculatedCRC, String.Format("{0:X4}", combuf(1) * 256 + combuf(2)), vbLf, strMelbevikSavedCRC, String.Format("{0:X4}", combuf(3) * 256 + combuf(4))}
								MsgBox(String.Concat(e))
							End If
						Else
							MsgBox(strErrorNoConfigCRC)
						End If
					End If
				End If
			End If
			' Reached when the block was read but its marker did not match.
			If Not Flag_Config Then
				MsgBox(strErrorConfigInvalid)
			End If
		End If
		
		' The position CRC feeds each slot in order as xpos high, xpos low, ypos high, ypos low;
		' sendlist and verifylist use the same order so all three compare against the same machine
		' value.
		crc = 0
		For i = MINWAHL To MAXWAHL
			' Abort is checked before each slot; returning here leaves earlier slots already
			' overwritten and Flag_List False.
			If MyProgress.AbortFlag Then
				MyProgress.Dispose()
				receivelist = False
				Exit Function
			End If
			ok = ComPort.RobGet(i, wahlvalue, strErrorReceiveList)
			If ok Then
				RobList(i).xpos = wahlvalue(0)
				RobList(i).ypos = wahlvalue(1)
				' Old positions are reset so Enable_Wahl never restores a position from before
				' this download.
				RobList(i).old_xpos = DUMMY_XP
				RobList(i).old_ypos = DUMMY_YP
				crc = calccrc16(CByte(RobList(i).xpos >> 8 And 255), crc)
				crc = calccrc16(CByte(RobList(i).xpos And 255), crc)
				crc = calccrc16(CByte(RobList(i).ypos >> 8 And 255), crc)
				crc = calccrc16(CByte(RobList(i).ypos And 255), crc)
				MyProgress.ProgressBar1.Increment(1)
			Else
				MyProgress.Dispose()
				receivelist = False
				Exit Function
			End If
		Next 
		
		If Melbevik_FeatureLevel > 0 Then
			crc = crc And 65535
			' RobReadCRC(0, ...) gives the position CRC in the same reply layout; a mismatch is
			' only reported and the list is still marked as loaded.
			ok = ComPort.RobReadCRC(0, combuf, strErrorReadPosCRC)
			If ok Then
				If combuf(0) = 1 Then
					Dim ok2 As Boolean
					ok2 = False
					If crc = combuf(1) * 256 + combuf(2) Then
						If crc = combuf(3) * 256 + combuf(4) Then
							ok2 = True
						End If
					End If
					If Not ok2 Then
						Dim e As String() = New String() {strErrorPositionCRCWrong, vbLf, strCalculatedCRC, String.Format("{0:X4}", crc), vbLf, strMelbevikCalculatedCRC, String.Format("{0:X4}", combuf(1) * 256 + combuf(2)), vbLf, strMelbevikSavedCRC, String.Format("{0:X4}", combuf(3) * 256 + combuf(4))}
						MsgBox(String.Concat(e))
					End If
				Else
					MsgBox(strErrorNoPositionCRC)
				End If
			End If
		End If
		Flag_List = True
		MyProgress.Dispose()
		receivelist = True
	End Function
	
	''' <summary>
	''' Writes the configuration block, then every slot's position, storing a CRC for each as a
	''' marker word followed by a value word, and at feature level 1 and up reads the machine's CRCs
	''' back for comparison. Returns False on a rejected configuration, a failed position write or
	''' an abort.
	''' </summary>
	Private Function sendlist() As Boolean
		Dim i, j2, crc, value As Integer
		' The put calls return 0 for success and a code otherwise, while the later calls are
		' tested with If ok, so any nonzero value counts as success there.
		Dim ok As Integer
		Dim counter, cfgsize As Integer
		Dim crcbuf(16) As Byte
		Dim datatemp(30) As Byte
		Dim data(60) As Byte
		Dim myProgress As ProgressState
		
		counter = 0
		myProgress = New ProgressState
		myProgress.Language = Language
		myProgress.SetUp(strSendList, 90)
		System.Windows.Forms.Application.DoEvents()
		
		If Melbevik_FeatureLevel < 3 Then
			cfgsize = Rs232.CFG_Size
		Else
			cfgsize = Rs232.CFG_Size_FeatureLevel3
		End If
		
		If Flag_Config Then
			For i = 0 To cfgsize - 1
				data(i) = 0
			Next 
			' Same layout that receivelist parses. Bytes past the last field stay 0 so the CRC
			' over all cfgsize bytes is reproducible.
			data(counter) = 82
			counter = counter + 1
			data(counter) = 67
			counter = counter + 1
			
			data(counter) = HgAutomat
			counter = counter + 1
			
			data(counter) = HgConfig
			counter = counter + 1
			
			For i = 0 To 7
				value = HgPosition(i)
				data(counter + i * 2) = value >> 8 And 255
				data(counter + i * 2 + 1) = value And 255
			Next 
			counter = counter + 16
			
			For i = 0 To 7
				value = HgFachType(i)
				data(counter + i) = value And 255
			Next 
			counter = counter + 8
			
			' Signed values are stored as their low byte, the inverse of receivelist's conversion:
			' -6 And 255 gives 250.
			data(counter) = HgYOffset And 255
			counter = counter + 1
			data(counter) = HgXOffset And 255
			counter = counter + 1
			data(counter) = HgXOffsetAusgabe And 255
			counter = counter + 1
			data(counter) = HgYOffsetAusgabe And 255
			counter = counter + 1
			data(counter) = HgXScale And 255
			counter = counter + 1
			data(counter) = HgYScale And 255
			counter = counter + 1
			
		Else
			' Without a loaded configuration the whole block is sent as 255 bytes, and the CRC
			' below is computed over these bytes.
			For i = 0 To cfgsize - 1
				data(i) = 255
			Next 
		End If
		
		If Melbevik_FeatureLevel < 3 Then
			ok = ComPort.RobPutCfg(data, cfgsize)
		Else
			For i = 0 To 29
				datatemp(i) = data(i)
			Next 
			' At level 3 and up the 60-byte block goes out as two 30-byte halves; the second is
			' sent only if the first returned 0.
			ok = ComPort.RobPutExtCfg(datatemp, 0, 0)
			If ok = 0 Then
				For i = 0 To 29
					datatemp(i) = data(i + 30)
				Next 
				ok = ComPort.RobPutExtCfg(datatemp, 1, 1)
			End If
		End If
		
		If ok = 0 Then
			myProgress.ProgressBar1.Increment(1)
			
			' The CRC covers the bytes actually sent, fill included, so it matches what
			' receivelist computes on the next download.
			crc = 0
			For i = 0 To cfgsize - 1
				crc = calccrc16(data(i), crc)
			Next 
			crc = crc And 65535
			' The marker word goes to 988 before the CRC word at 990, and the CRC word, high byte
			' first, is written only if the marker write succeeded.
			crcbuf(0) = 67
			crcbuf(1) = 82
			ok = ComPort.RobWriteEepromWord(988, crcbuf, strErrorWriteCfgCRC)
			If (ok) Then
				crcbuf(0) = CByte((crc >> 8 And 255))
				crcbuf(1) = CByte(crc And 255)
				ok = ComPort.RobWriteEepromWord(990, crcbuf, strErrorWriteCfgCRC)
				If (ok) Then
					If Melbevik_FeatureLevel > 0 Then
						ok = ComPort.RobReadCRC(1, crcbuf, strErrorReadCfgCRC)
						If ok Then
							If crcbuf(0) = 1 Then
								Dim ok2 As Boolean
								ok2 = False
								If crc = crcbuf(1) * 256 + crcbuf(2) Then
									If crc = crcbuf(3) * 256 + crcbuf(4) Then
										ok2 = True
									End If
								End If
								If Not ok2 Then
									Dim e As String() = New String() {strErrorConfigCRCWrong, vbLf, strCalculatedCRC, String.Format("{0:X4}", crc), vbLf, strMelbevikCalculatedCRC, String.Format("{0:X4}", crcbuf(1) * 256 + crcbuf(2)), vbLf, strMelbevikSavedCRC, String.Format("{0:X4}", crcbuf(3) * 256 + crcbuf(4))}
									MsgBox(String.Concat(e))
								End If
							Else
								MsgBox(strErrorNoConfigCRC)
							End If
						End If
					End If
				End If
			End If
		Else
			' Code 128 reports a wrong machine type, naming the last Automaten entry that matches
			' HWAutomat or its hex ID; 144 reports an invalid configuration; any other nonzero
			' code a transmit failure. Each stops before positions are sent.
			If ok = 128 Then
				Dim automatname2 As String
				Dim automatindex As Integer
				automatindex = -1
				For j2 = 0 To MaxAutomaten - 1
					If Automaten(j2).HgAutomat = HWAutomat Then
						automatindex = j2
					End If
				Next 
				If automatindex > -1 Then
					automatname2 = Automaten(automatindex).Name
				Else
					automatname2 = "ID = " & String.Format("{0:X2}", HWAutomat)
				End If
				
				MsgBox(strCfgAutomatIsWrong & automatname2)
			ElseIf ok = 144 Then
				MsgBox(strCfgInvalid)
			Else
				MsgBox(strErrorTransmitConfig)
			End If
			
			myProgress.Dispose()
			sendlist = False
			Exit Function
		End If
		crc = 0
		' Positions go one slot at a time; a failed RobLearn or an abort returns False with
		' earlier slots already written and Flag_ListModified still set.
		For j2 = MINWAHL To MAXWAHL
			If myProgress.AbortFlag Then
				myProgress.Dispose()
				sendlist = False
				Exit Function
			End If
			ok = ComPort.RobLearn(j2, RobList(j2).xpos, RobList(j2).ypos, strErrorTransmitList)
			If ok Then
				myProgress.ProgressBar1.Increment(1)
			Else
				myProgress.Dispose()
				sendlist = False
				Exit Function
			End If
			' Same byte order as receivelist so the stored CRC matches a later download.
			crc = calccrc16(CByte(RobList(j2).xpos >> 8 And 255), crc)
			crc = calccrc16(CByte(RobList(j2).xpos And 255), crc)
			crc = calccrc16(CByte(RobList(j2).ypos >> 8 And 255), crc)
			crc = calccrc16(CByte(RobList(j2).ypos And 255), crc)
		Next 
		
		crc = crc And 65535
		crcbuf(0) = 67
		crcbuf(1) = 82
		' The position CRC uses the word pair 984/986 in the same marker-then-value order as the
		' configuration CRC.
		ok = ComPort.RobWriteEepromWord(984, crcbuf, strErrorWritePosCRC)
		If ok Then
			crcbuf(0) = CByte((crc >> 8 And 255))
			crcbuf(1) = CByte(crc And 255)
			ok = ComPort.RobWriteEepromWord(986, crcbuf, strErrorWritePosCRC)
			If ok Then
				If Melbevik_FeatureLevel > 0 Then
					ok = ComPort.RobReadCRC(0, crcbuf, strErrorReadPosCRC)
					If ok Then
						If crcbuf(0) = 1 Then
							Dim ok2 As Boolean
							ok2 = False
							If crc = crcbuf(1) * 256 + crcbuf(2) Then
								If crc = crcbuf(3) * 256 + crcbuf(4) Then
									ok2 = True
								End If
							End If
							If Not ok2 Then
								Dim e As String() = New String() {strErrorPositionCRCWrong, vbLf, strCalculatedCRC, String.Format("{0:X4}", crc), vbLf, strMelbevikCalculatedCRC, String.Format("{0:X4}", crcbuf(1) * 256 + crcbuf(2)), vbLf, strMelbevikSavedCRC, String.Format("{0:X4}", crcbuf(3) * 256 + crcbuf(4))}
								MsgBox(String.Concat(e))
							End If
						Else
							MsgBox(strErrorNoPositionCRC)
						End If
					End If
				End If
			End If
		End If
		
		myProgress.Dispose()
		' Also reached when a CRC write returned failure, since those results do not change the
		' return value.
		Flag_ListModified = False
		sendlist = True
	End Function
	
	''' <summary>
	''' Reads the configuration and positions back and counts how many differ from the form's
	''' values, showing counts and CRC mismatches in message boxes. Returns False only on a failed
	''' slot read or an abort; differences alone still return True.
	''' </summary>
	Private Function verifylist() As Boolean
		Dim data(60), dataold(60) As Byte
		Dim i, cfgsize, crc As Integer
		Dim ok As Boolean
		Dim wahlvalue(1) As Integer
		Dim delta As Integer
		Dim value As Integer
		Dim x2 As Integer
		
		Dim status As String
		delta = 0
		Dim myProgress As ProgressState
		
		myProgress = New ProgressState
		myProgress.Language = Language
		myProgress.SetUp(strVerifyList, 90)
		System.Windows.Forms.Application.DoEvents()
		
		
		' The expected block is rebuilt at the offsets sendlist writes: marker 0–1, HgAutomat 2,
		' HgConfig 3, positions 4–19, HgFachType 20–27, offsets 28–31, scales 32–33. Untouched
		' bytes stay 0 like sendlist's fill.
		dataold(0) = 82
		dataold(1) = 67
		dataold(2) = HgAutomat
		dataold(3) = HgConfig
		
		For x2 = 0 To 7
			value = HgPosition(x2)
			dataold(4 + x2 * 2) = value >> 8 And 255
			dataold(5 + x2 * 2) = value And 255
		Next 
		For x2 = 0 To 7
			value = HgFachType(x2)
			dataold(20 + x2) = value And 255
		Next 
		dataold(28) = HgYOffset And 255
		dataold(29) = HgXOffset And 255
		dataold(30) = HgXOffsetAusgabe And 255
		dataold(31) = HgYOffsetAusgabe And 255
		dataold(32) = HgXScale And 255
		dataold(33) = HgYScale And 255
		If Melbevik_FeatureLevel < 3 Then
			cfgsize = Rs232.CFG_Size
		Else
			cfgsize = Rs232.CFG_Size_FeatureLevel3
		End If
		delta = 0
		If Melbevik_FeatureLevel < 3 Then
			ok = ComPort.RobGetCfg(data, cfgsize, strErrorReceiveConfig)
		Else
			Dim datatemp(30) As Byte
			ok = ComPort.RobGetExtCfg(datatemp, 0, strErrorReceiveConfig)
			If ok Then
				For i = 0 To 29
					data(i) = datatemp(i)
				Next 
				ok = ComPort.RobGetExtCfg(datatemp, 1, strErrorReceiveConfig)
				If ok Then
					For i = 0 To 29
						data(30 + i) = datatemp(i)
					Next 
				End If
			End If
		End If
		If ok Then
			crc = 0
			' Each differing byte counts once, and the CRC is taken over the expected bytes rather
			' than the received ones, so the machine's CRC is checked against the form's values.
			For i = 0 To cfgsize - 1
				If data(i) <> dataold(i) Then
					delta = delta + 1
				End If
				crc = calccrc16(dataold(i), crc)
			Next 
			crc = crc And 65535
			If Melbevik_FeatureLevel > 0 Then
				ok = ComPort.RobReadCRC(1, combuf, strErrorReadCfgCRC)
				If ok Then
					If combuf(0) = 1 Then
						Dim ok2 As Boolean
						ok2 = False
						If crc = combuf(1) * 256 + combuf(2) Then
							If crc = combuf(3) * 256 + combuf(4) Then
								ok2 = True
							End If
						End If
						If Not ok2 Then
							Dim e As String() = New String() {strErrorConfigCRCWrong, vbLf, strCalculatedCRC, String.Format("{0:X4}", crc), vbLf, strMelbevikCalculatedCRC, String.Format("{0:X4}", combuf(1) * 256 + combuf(2)), vbLf, strMelbevikSavedCRC, String.Format("{0:X4}", combuf(3) * 256 + combuf(4))}
							MsgBox(String.Concat(e))
						End If
					Else
						MsgBox(strErrorNoConfigCRC)
					End If
				End If
			End If
			' Configuration differences are reported but do not stop the position check.
			If delta > 0 Then
				status = strErrorText & " : " & CStr(delta) & " " & strConfigNotEqual
				MsgBox(status)
			End If
		End If
		crc = 0
		delta = 0
		For i = MINWAHL To MAXWAHL
			If myProgress.AbortFlag Then
				myProgress.Dispose()
				verifylist = False
				Exit Function
			End If
			ok = ComPort.RobGet(i, wahlvalue, strErrorReceiveList)
			If ok Then
				' x and y are counted separately, so a slot differing in both adds 2.
				If RobList(i).xpos <> wahlvalue(0) Then
					delta = delta + 1
				End If
				If RobList(i).ypos <> wahlvalue(1) Then
					delta = delta + 1
				End If
				crc = calccrc16(CByte(RobList(i).xpos >> 8 And 255), crc)
				crc = calccrc16(CByte(RobList(i).xpos And 255), crc)
				crc = calccrc16(CByte(RobList(i).ypos >> 8 And 255), crc)
				crc = calccrc16(CByte(RobList(i).ypos And 255), crc)
				myProgress.ProgressBar1.Increment(1)
			Else
				myProgress.Dispose()
				verifylist = False
				Exit Function
			End If
		Next 
		' Same CRC order as receivelist and sendlist, computed from the form's positions, not the
		' ones just read.
		crc = crc And 65535
		If Melbevik_FeatureLevel > 0 Then
			ok = ComPort.RobReadCRC(0, combuf, strErrorReadPosCRC)
			If ok Then
				If combuf(0) = 1 Then
					Dim ok2 As Boolean
					ok2 = False
					If crc = combuf(1) * 256 + combuf(2) Then
						If crc = combuf(3) * 256 + combuf(4) Then
							ok2 = True
						End If
					End If
					If Not ok2 Then
						Dim e As String() = New String() {strErrorPositionCRCWrong, vbLf, strCalculatedCRC, String.Format("{0:X4}", crc), vbLf, strMelbevikCalculatedCRC, String.Format("{0:X4}", combuf(1) * 256 + combuf(2)), vbLf, strMelbevikSavedCRC, String.Format("{0:X4}", combuf(3) * 256 + combuf(4))}
						MsgBox(String.Concat(e))
					End If
				Else
					MsgBox(strErrorNoPositionCRC)
				End If
			End If
		End If
		If delta > 0 Then
			status = strErrorText & " : " & CStr(delta) & " " & strPositionNotEqual
			MsgBox(status)
		End If
		
		myProgress.Dispose()
		verifylist = True
	End Function
End Class
