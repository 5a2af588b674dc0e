Imports System.IO

''' <summary>
''' One test a job, through Form1 and its dialogs as the program joins them, against the
''' controller's stand-in.
''' </summary>
Public Class JobTests

    ' Melbevik99 shelf type 1 (FachTypes index 1) at height 1: the first eight x of its table
    Shared ReadOnly X99 As Integer() = {363, 683, 1350, 1670, 2337, 2657, 3323, 3643}

    ''' <summary>
    ''' Checks a started program that has not connected: English texts, COM1 as the port box's
    ''' second entry, the expert commands and the hardware test names are all in place. Start
    ''' returns only once FindForm, run from Application.Idle, has found a visible Form1.
    ''' </summary>
    <Fact>
    Public Sub StartListsPortAndDataFiles()
        Using app As New App
            ' StartStub has to come before Start because it sets the process-wide VELLANO_COM1
            ' variable to the stub's loopback port. That way the variable is already set when
            ' Form1.Main runs on the harness's STA thread.
            app.StartStub()
            app.Start(language:=2)
            ' Every read goes through Ui, which uses Form.Invoke. The controls belong to the
            ' program's own thread, not to the test thread.
            Assert.Equal("Receive", app.Ui(Function() app.Form.miReceive.Text))
            Assert.Equal("COM1", app.Ui(Function() app.Form.cbxPort.Items(1).ToString))
            Assert.Contains("HW version", app.Ui(Function() app.Form.cbxExpert.Items.Cast(Of String).ToList))
            Assert.Equal("Shutter test", app.Ui(Function() app.Form.HWTList(0).text))
            ' Messages holds the text of every message box that Pump answered, plus any exception
            ' text from Form1.Main. An empty list means start-up raised neither.
            Assert.Empty(app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectShowsVersionsAndDisconnects()
        Using app As New App
            ' The quoted arguments are passed to the stub after its port and image path. They set
            ' the software, hardware and PLD texts it reports and its level, and the next asserts
            ' read those texts back.
            app.StartConnected("sw=TESTSOFTWARE hw=3.7 pld=2A level=3")
            Assert.Empty(app.Messages)
            ' Only the software text is trimmed before comparing, so padding there does not fail
            ' the test; the hardware and PLD texts must match exactly.
            Assert.Equal("TESTSOFTWARE", app.Ui(Function() app.Form.tbSoftware.Text.Trim))
            Assert.Equal("3.7", app.Ui(Function() app.Form.tbHW.Text))
            Assert.Equal("2A", app.Ui(Function() app.Form.tbPLD.Text))
            Assert.True(app.Ui(Function() app.Form.miReceive.Enabled))
            ' Choosing entry 0 disconnects. Run waits until the SelectedIndex handler has returned
            ' and answers any message box in the meantime.
            app.Run(Sub() app.Form.cbxPort.SelectedIndex = 0)
            Assert.Equal("", app.Ui(Function() app.Form.tbSoftware.Text))
            Assert.False(app.Ui(Function() app.Form.miReceive.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWithoutControllerStaysDisconnected()
        Using app As New App
            ' FreePort lets the OS pick a loopback port and then releases it, so nothing listens
            ' there when the program tries to connect. The variable is process-wide, which is one
            ' reason the assembly turns off parallel tests.
            Environment.SetEnvironmentVariable("VELLANO_COM1", "127.0.0.1:" & App.FreePort())
            app.Start()
            app.Connect()
            ' The failed connect must produce exactly one message box, with this text. The port
            ' box then falls back to entry 0 and Receive stays disabled.
            Assert.Equal({"COM Port 1 already open"}, app.Messages)
            Assert.Equal(0, app.Ui(Function() app.Form.cbxPort.SelectedIndex))
            Assert.False(app.Ui(Function() app.Form.miReceive.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub NewList()
        Using app As New App
            app.Start()
            ' Before New is used there is no list, and the status box says so.
            Assert.Equal("No List", app.Ui(Function() app.Form.tbStatus.Text))
            app.Run(Sub() app.Form.miNew.PerformClick())
            Assert.Equal("Transmit list needed", app.Ui(Function() app.Form.tbStatus.Text))
            Assert.True(app.Ui(Function() app.Form.miSave.Enabled))
            ' List copies RobList(i).xpos and ypos for selections 10 to 99 into a 100 by 2 array
            ' in a single Invoke; rows 0 to 9 stay 0. So (10, 0) is the x of selection 10, and
            ' here it is 0 in a fresh list.
            Assert.Equal(0, app.List()(10, 0))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndLoadList()
        ' The list file gets a unique temp name. It is deleted only after the Using block, once
        ' the program is closed.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Using app As New App
            app.Start()
            app.Run(Sub() app.Form.miNew.PerformClick())
            ' Selects machine index 1 (Melbevik99, the machine X99 belongs to) and unit index 0.
            ' It then puts shelf 1 at position index 2 with type index 1, so the list has nonzero
            ' positions worth saving.
            app.Configure(1, 0, 2, 1)
            Dim saved As Integer(,) = app.List()
            ' The save dialog runs modally inside the click handler, so Begin starts the click
            ' without waiting. AnswerFile then waits for the framework's DialogForm, types the
            ' path into its private combo box and presses Open/Save. Finish pumps until the click
            ' handler has returned. A plain Run would never return here, because nothing would
            ' answer the file dialog.
            app.Begin(Sub() app.Form.miSave.PerformClick())
            app.AnswerFile(app.Form.SaveFileDialog1, file)
            app.Finish()
            ' A saved list starts with the line ROBLIST.
            Assert.Equal("ROBLIST", IO.File.ReadAllLines(file)(0))

            app.Run(Sub() app.Form.miNew.PerformClick())
            ' Clearing the list first proves that the positions compared below came from the file.
            Assert.Equal(0, app.List()(10, 0))
            app.Begin(Sub() app.Form.miLoad.PerformClick())
            app.AnswerFile(app.Form.OpenFileDialog1, file)
            app.Finish()
            ' Assert.Equal compares the two 100 by 2 arrays element by element, so every position
            ' from 10 to 99 must match.
            Assert.Equal(saved, app.List())
            Assert.Empty(app.Messages)
            ' the configuration came back: Configure offers it unchanged
            app.Begin(Sub() app.Form.miConfigure.PerformClick())
            Dim d As Config = app.Dialog(Of Config)()
            ' The loaded file also restored the configuration: machine index 1 and shelf 1 at
            ' position index 2, as set before saving.
            Assert.Equal(1, app.Ui(Function() d.cbxAutomat.SelectedIndex))
            Assert.Equal(2, app.Ui(Function() d.cbxEbene1.SelectedIndex))
            ' Cancel closes Config with nothing changed. Finish then waits for the miConfigure
            ' click begun above.
            app.Ui(Sub() d.btCancel.PerformClick())
            app.Finish()

            ' a file that is not a list
            IO.File.WriteAllText(file, "something else" & vbLf)
            app.Begin(Sub() app.Form.miLoad.PerformClick())
            app.AnswerFile(app.Form.OpenFileDialog1, file)
            app.Finish()
            ' Messages was still empty at the earlier Empty check. So this one entry is the only
            ' box the bad file raised, and the list stays as it was (next line).
            Assert.Equal({"Error : file format"}, app.Messages)
            Assert.Equal(saved, app.List())
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ConfigureComputesPositions()
        Using app As New App
            app.Start()
            app.Run(Sub() app.Form.miNew.PerformClick())
            ' Melbevik75: shelf 1 at height 1 and shelf 2 at height 5, both type 1
            app.Configure(0, 0, 1, 1, 5, 1)
            ' Worked numbers for Melbevik75, type 1: selection 10 is at x 60 and 15 at x 2353, and
            ' 16 stays zero, so shelf 1 ends at 15. The shelf at height 5 gives y 207 against 127
            ' at height 1, that is 20 more per height step.
            Dim l As Integer(,) = app.List()
            Assert.Equal({60, 127}, {l(10, 0), l(10, 1)})
            Assert.Equal({2353, 127}, {l(15, 0), l(15, 1)})
            Assert.Equal({0, 0}, {l(16, 0), l(16, 1)})
            Assert.Equal({380, 207}, {l(21, 0), l(21, 1)})
            ' Melbevik99 in millimetres: shelf 1 at 24 mm (height 3), type 3 (FachTypes index 2)
            app.Configure(1, 1, 25, 2, 0, 0)
            ' Worked numbers for Melbevik99 in millimetres with shelf 1 at position index 25 and
            ' type index 2: selections 10 to 17 fill, with x 150 up to 3857 and y 167. Shelf 2 was
            ' given position index 0 and type index 0, and selection 20 is zero.
            l = app.List()
            Assert.Equal({150, 167}, {l(10, 0), l(10, 1)})
            Assert.Equal({3857, 167}, {l(17, 0), l(17, 1)})
            Assert.Equal({0, 0}, {l(20, 0), l(20, 1)})
            Assert.Empty(app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SelectCompartmentAndDisableEnable()
        Using app As New App
            app.Start()
            app.Run(Sub() app.Form.miNew.PerformClick())
            app.Configure(1, 0, 1, 1)
            ' App.Click calls the protected OnClick through reflection, as a user's click does,
            ' and Run waits for the handler.
            app.Run(Sub() App.Click(app.Form.cbW12))
            Assert.Equal("12", app.Ui(Function() app.Form.tbWahl.Text))
            ' Selection 12 on a Melbevik99 shelf of type 1 at height 1 is X99(2) = 1350. The box
            ' shows it as four hex digits: 1350 = &H546, so 0546.
            Assert.Equal("0546", app.Ui(Function() app.Form.tbXpos.Text))
            Assert.Equal(Color.Crimson, app.Ui(Function() app.Form.cbW12.BackColor))

            ' SetMode begins the Mode menu item, waits for the Modus dialog, types the password
            ' and presses Button2. The context menu below is used only after this mode change.
            app.SetMode("melbevik")
            ' Popup stores the control in ContextMenu's private src_control and calls OnPopup. The
            ' menu's Popup handler therefore builds its entries for cbW12 without the menu being
            ' shown.
            app.Popup(app.Form.cbW12)
            ' For a compartment that holds a position, the single entry offers to mark it as not
            ' existing. Running it zeroes selection 12 and resets its colour.
            Assert.Equal({"Selection not exists"}, app.MenuTexts())
            app.BeginMenu(0)
            app.Finish()
            Assert.Equal(0, app.List()(12, 0))
            Assert.Equal(SystemColors.Control, app.Ui(Function() app.Form.cbW12.BackColor))
            app.Popup(app.Form.cbW12)
            Assert.Equal({"Selection exists"}, app.MenuTexts())
            app.BeginMenu(0)
            app.Finish()
            ' Marking it as existing again recomputes the position from the configuration: X99(2)
            ' = 1350 at y 127.
            Assert.Equal({1350, 127}, {app.List()(12, 0), app.List()(12, 1)})
        End Using
    End Sub

    <Fact>
    Public Sub EditPositionsOfflineAndOnline()
        Using app As New App
            app.StartConnected()
            app.Run(Sub() app.Form.miNew.PerformClick())
            ' Shelf 1 is at position index 1 and shelf 2 at position index 2, both type 1, so
            ' selections 20 onward lie on a second shelf.
            app.Configure(1, 0, 1, 1, 2, 1)
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            app.SetMode("melbevik")

            ' offline: copy 11 to 12, the list is modified
            app.Run(Sub() App.Click(app.Form.cbW11))
            ' Copy keeps the position of the selected compartment (11), and Set, after 12 is
            ' selected, writes it to 12.
            app.Run(Sub() app.Form.btCopyPosition.PerformClick())
            app.Run(Sub() App.Click(app.Form.cbW12))
            app.Run(Sub() app.Form.btSetPosition.PerformClick())
            ' Selection 12 now holds 11's position, X99(1) = 683. The image still holds X99(2) =
            ' 1350 for 12, because offline edits do not reach the machine. Held reads selection 12
            ' from bytes 8 to 11 as two big-endian words.
            Assert.Equal({683, 127}, {app.List()(12, 0), app.List()(12, 1)})
            Assert.Equal("Transmit list needed", app.Ui(Function() app.Form.tbStatus.Text))
            Assert.Equal({1350, 127}, App.Held(app.ReadImage(), 12))

            ' online: transmit again, then each change is learnt by the machine
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            ' Clearing drops the transmit prompt, so the Empty check at the end covers only the
            ' online edits.
            app.Messages.Clear()
            ' Checked is set directly instead of through a click; from here each edit is sent to
            ' the machine at once.
            app.Run(Sub() app.Form.CbOnline.Checked = True)
            app.Run(Sub() App.Click(app.Form.cbW20))
            app.Run(Sub() app.Form.btCopyPosition.PerformClick())
            app.Run(Sub() App.Click(app.Form.cbW13))
            app.Run(Sub() app.Form.btSetPosition.PerformClick())
            ' Selection 20, the first place on shelf 2, holds x 363 = X99(0) and y 147. After the
            ' copy, the image holds that pair for 13 with no transmit.
            Assert.Equal({363, 147}, App.Held(app.ReadImage(), 13))
            ' Selection 23 sits at the same place on shelf 2 as 13 does on shelf 1, and it held x
            ' X99(3) = 1670. After Set all X it holds 13's x 363 in the image, and 13 itself is
            ' unchanged.
            app.Run(Sub() app.Form.btSetAllXPos.PerformClick())
            Assert.Equal({363, 147}, App.Held(app.ReadImage(), 23))
            Assert.Equal({363, 147}, App.Held(app.ReadImage(), 13))
            ' After Set all Y, selection 17 keeps x X99(7) = 3643 and takes y 147 from 13 in the
            ' image.
            app.Run(Sub() app.Form.btSetAllYPos.PerformClick())
            Assert.Equal({3643, 147}, App.Held(app.ReadImage(), 17))
            ' The online edits changed the list and the image together, so the status is synchron
            ' and no box was raised.
            Assert.Equal("List synchron", app.Ui(Function() app.Form.tbStatus.Text))
            Assert.Empty(app.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Runs twice, with the stub reporting level 3 and then level 2. Transmit and receive must
    ''' round-trip the list the same way at both levels.
    ''' </summary>
    <Theory>
    <InlineData(3)>
    <InlineData(2)>
    Public Sub TransmitThenReceive(ByVal level As Integer)
        Using app As New App
            app.StartConnected("level=" & level)
            app.Run(Sub() app.Form.miNew.PerformClick())
            app.Configure(1, 0, 1, 1, 3, 2)
            Dim sent As Integer(,) = app.List()
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            ' The last compartment of shelf 1, selection 17, reached the image with x X99(7).
            Assert.Equal(X99(7), App.Held(app.ReadImage(), 17)(0))
            app.Run(Sub() app.Form.miNew.PerformClick())
            ' The list was cleared first, so after Receive every position compared on the next
            ' line comes from the image.
            app.Run(Sub() app.Form.miReceive.PerformClick())
            Assert.Equal(sent, app.List())
            ' Exactly these two confirmation boxes appear, each answered with AnswerWith (OK by
            ' default) so that the transfers go ahead.
            Assert.Equal({"Transmit list to Melbevik ?", "Receive list from Melbevik ?"}, app.Messages)
            Assert.Equal("List synchron", app.Ui(Function() app.Form.tbStatus.Text))
        End Using
    End Sub

    <Fact>
    Public Sub VerifyCountsDifferences()
        Using app As New App
            app.StartConnected()
            app.Run(Sub() app.Form.miNew.PerformClick())
            app.Configure(1, 0, 1, 1)
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            ' Clearing drops the transmit prompt. So an empty list after Verify means the check
            ' raised no box while the list and the machine agree.
            app.Messages.Clear()
            app.Run(Sub() app.Form.miVerify.PerformClick())
            Assert.Empty(app.Messages)

            app.SetMode("melbevik")
            app.Run(Sub() App.Click(app.Form.cbW10))
            app.Run(Sub() app.Form.btCopyPosition.PerformClick())
            app.Run(Sub() App.Click(app.Form.cbW11))
            app.Run(Sub() app.Form.btSetPosition.PerformClick())
            app.Run(Sub() app.Form.miVerify.PerformClick())
            ' After 10's position has been copied onto 11 offline, Verify reports one difference.
            ' Contains is used, so other boxes may appear alongside it.
            Assert.Contains("Error : 1 differences in positions", app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorListReadEraseSave()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Using app As New App
            ' FreshImage returns 2048 bytes set to FF, bytes 464 to 479 cleared, the machine and
            ' config bytes at 464 and 465, and the two log pointer bytes at 960 and 961 set to 4
            ' and 0.
            Dim img As Byte() = App.FreshImage(1, 0)
            ' newest entry at &H404: error 01, selection 17; before it 20 (overcurrent)
            img(&H404) = &H1 : img(&H405) = &H17 : img(&H402) = &H20 : img(&H403) = 0
            ' The log pointer bytes are changed from FreshImage's 4, 0 to 4, 4 for this log.
            img(960) = 4 : img(961) = 4
            ' StartConnected writes the prepared bytes to the Image file before the stub starts,
            ' so the stub begins with this error log.
            app.StartConnected("", img)
            app.Begin(Sub() app.Form.miErrorList.PerformClick())
            Dim d As Fehler = app.Dialog(Of Fehler)()
            ' The dialog's buttons run on the same UI thread as the form, so Run on the dialog
            ' button is marshalled the same way.
            app.Run(Sub() d.btReadErrorWarn.PerformClick())
            Dim lines As String() = app.Ui(Function() d.rtbFehler.Lines)
            Assert.Equal(" 01  17 : X axis: reference not found", lines(1))
            Assert.Equal(" 20  00 : Overcurrent", lines(2))

            ' Save opens a file dialog inside the still-open Fehler dialog. Press returns that
            ' click's own IAsyncResult for Wait, because pending still belongs to the miErrorList
            ' click.
            Dim saving As IAsyncResult = app.Press(Sub() d.btSaveErrorWarn.PerformClick())
            app.AnswerFile(d.SaveFileDialog1, file)
            app.Wait(saving)
            Dim text As String = IO.File.ReadAllText(file)
            Assert.Contains("01  17 : X axis: reference not found", text)
            ' A saved error list carries the ROBERRORWARN marker.
            Assert.Contains("ROBERRORWARN", text)

            app.Run(Sub() d.btEraseErrorWarn.PerformClick())
            ' Erasing writes FF back over the newest entry in the image.
            Assert.Equal(&HFF, app.ReadImage()(&H404))
            ' OK closes Fehler. Finish then waits for the miErrorList click begun at the start.
            app.Ui(Sub() d.btOK.PerformClick())
            app.Finish()
            Assert.Empty(app.Messages)
        End Using
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' No stub is started here: the error catalogue and a saved error list are both shown without a
    ''' controller.
    ''' </summary>
    <Fact>
    Public Sub HelpCatalogueAndSavedErrorList()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        ' The file is written the way a saved list reads: a heading line, then one entry.
        IO.File.WriteAllText(file, "ERR PAR : TEXT" & vbLf & " 07  00 : Shutter: end position not reached" & vbLf)
        Using app As New App
            app.Start()
            app.Begin(Sub() app.Form.miError.PerformClick())
            Dim d As Fehler = app.Dialog(Of Fehler)()
            Dim lines As String() = app.Ui(Function() d.rtbFehler.Lines)
            Assert.Equal(" 02 : Y axis: reference not found", lines(3))
            Assert.Equal(" 09 : ----", lines(10))
            Assert.Equal(" FF : Ok", lines(256))
            app.Ui(Sub() d.btOK.PerformClick())
            app.Finish()

            app.Begin(Sub() app.Form.miLoadErrorList.PerformClick())
            d = app.Dialog(Of Fehler)()
            ' Press and Wait are used for the same reason as with Save in the error list test: the
            ' load click runs inside the Fehler dialog started by Begin.
            Dim loading As IAsyncResult = app.Press(Sub() d.btLoadErrorWarn.PerformClick())
            app.AnswerFile(d.OpenFileDialog1, file)
            app.Wait(loading)
            Assert.Contains("Shutter: end position not reached", app.Ui(Function() d.rtbFehler.Text))
            app.Ui(Sub() d.btOK.PerformClick())
            app.Finish()
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub InputsOfflineAndLive()
        ' The stub is running, but the program is not connected until Connect below, so the first
        ' Inputs dialog is the offline one.
        Using app As New App
            app.StartStub()
            app.Start()
            app.Begin(Sub() app.Form.miInputs.PerformClick())
            Dim d As Inputs = app.Dialog(Of Inputs)()
            ' Offline, the dialog lists the input names as labels.
            Assert.Contains("O IN00   Lift_Y-Reference", app.Ui(Function() d.Controls.OfType(Of Label).Select(Function(l) l.Text).ToList))
            app.Ui(Sub() d.btOK.PerformClick())
            app.Finish()

            app.Connect()
            ' The shutter is opened first so that the live inputs read below reflect an open
            ' shutter.
            app.Run(Sub() app.Form.btShutterOpen.PerformClick())
            app.Begin(Sub() app.Form.btInputs.PerformClick())
            d = app.Dialog(Of Inputs)()
            ' shutter open (IN12), rondel closed (IN05), basket back (IN02): those S inputs read 0
            app.Await(Function() d.tbINL.Text = "C8")
            ' Await polled until the live dialog had read the inputs, so these values come from
            ' the machine rather than from the dialog's first state.
            Assert.Equal("C8", app.Ui(Function() d.tbINL.Text))
            Assert.Equal("4D", app.Ui(Function() d.tbINH.Text))
            app.Ui(Sub() d.btOK.PerformClick())
            app.Finish()
        End Using
    End Sub

    <Fact>
    Public Sub TestButtonsAndGotoReachTheMachine()
        Using app As New App
            app.StartConnected()
            app.SetMode("melbevik")
            ' A test button command is sent first, so the Poll reply read next follows that
            ' command.
            app.Run(Sub() app.Form.btPendelRight.PerformClick())
            app.Begin(Sub() app.Form.btPoll.PerformClick())
            Dim a As Ausgabe = app.Dialog(Of Ausgabe)()
            ' The reply text starts with these bytes after the pendulum command.
            Assert.StartsWith("01 01 01 ", app.Ui(Function() a.tbAusgabe.Text))
            app.Ui(Sub() a.btOK.PerformClick())
            app.Finish()

            app.Run(Sub() app.Form.miNew.PerformClick())
            app.Configure(1, 0, 1, 1)
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            app.Run(Sub() App.Click(app.Form.cbW14))
            ' Goto uses the transmitted list and the selected compartment 14. The next Poll reply
            ' starts differently from the one after the pendulum command.
            app.Run(Sub() app.Form.btGotoSelection.PerformClick())
            app.Begin(Sub() app.Form.btPoll.PerformClick())
            a = app.Dialog(Of Ausgabe)()
            Assert.StartsWith("01 82 0E ", app.Ui(Function() a.tbAusgabe.Text))
            app.Ui(Sub() a.btOK.PerformClick())
            app.Finish()
        End Using
    End Sub

    <Fact>
    Public Sub AdjustStepsArriveInConfig()
        Using app As New App
            app.StartConnected()
            app.Run(Sub() app.Form.miNew.PerformClick())
            app.Configure(1, 0, 1, 1)
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            app.Run(Sub() App.Click(app.Form.cbW10))

            ' XY offsets: one step X- raises the X offset, the list is recomputed with it
            app.Popup(app.Form.btGotoSelection)
            ' The context menu on the Goto button offers the adjust dialogs; entry 2 opens
            ' AdjustOffsets for the XY offsets.
            app.BeginMenu(2)
            Dim ao As AdjustOffsets = app.Dialog(Of AdjustOffsets)()
            app.Ui(Sub() ao.btXMinus.PerformClick())
            app.Ui(Sub() ao.btOK.PerformClick())
            ' OK in AdjustOffsets opens Config while the menu click is still running. Its OK ends
            ' the chain, and Finish waits for the menu click begun above.
            Dim cf As Config = app.Dialog(Of Config)()
            ' One X-minus step moves the X offset entry from 67 to 68, and selection 10's x drops
            ' by one, from X99(0) = 363 to 362.
            Assert.Equal(67 + 1, app.Ui(Function() cf.cbxXOffset.SelectedIndex))
            app.Ui(Sub() cf.btOK.PerformClick())
            app.Finish()
            Assert.Equal(X99(0) - 1, app.List()(10, 0))

            ' XY scale, with the recomputed list on the machine again
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            ' The recomputed list is transmitted and selection 10 is picked again, so the scale
            ' step starts from the machine's current list.
            app.Run(Sub() App.Click(app.Form.cbW10))
            app.Popup(app.Form.btGotoSelection)
            app.BeginMenu(3)
            ao = app.Dialog(Of AdjustOffsets)()
            app.Ui(Sub() ao.btYPlus.PerformClick())
            app.Ui(Sub() ao.btOK.PerformClick())
            cf = app.Dialog(Of Config)()
            ' One Y-plus step in the scale dialog moves the Y scale entry from 83 down to 82.
            Assert.Equal(83 - 1, app.Ui(Function() cf.cbxYScale.SelectedIndex))
            app.Ui(Sub() cf.btOK.PerformClick())
            app.Finish()

            ' output offsets
            app.Run(Sub() app.Form.miTransmit.PerformClick())
            ' Entry 1 of the menu on the output Goto button opens AdjustOffsets for the output
            ' offsets; one Y-minus step moves that entry from 83 to 84.
            app.Popup(app.Form.btGotoVorausgabeDX)
            app.BeginMenu(1)
            ao = app.Dialog(Of AdjustOffsets)()
            app.Ui(Sub() ao.btYMinus.PerformClick())
            app.Ui(Sub() ao.btOK.PerformClick())
            cf = app.Dialog(Of Config)()
            Assert.Equal(83 + 1, app.Ui(Function() cf.cbxYOffsetAusgabe.SelectedIndex))
            app.Ui(Sub() cf.btOK.PerformClick())
            app.Finish()
            ' Every box raised in this test must be the transmit prompt. Assert.All also passes
            ' when there are none.
            Assert.All(app.Messages, Sub(m) Assert.Equal("Transmit list to Melbevik ?", m))
        End Using
    End Sub

    <Fact>
    Public Sub ModePasswords()
        Using app As New App
            app.Start()
            ' Each password gives a different mode: the first shows Poll only, and the second also
            ' shows the HW config button.
            app.SetMode("melbevik")
            Assert.True(app.Ui(Function() app.Form.btPoll.Visible))
            Assert.False(app.Ui(Function() app.Form.btHWCfg.Visible))
            app.SetMode("hwconfig")
            Assert.True(app.Ui(Function() app.Form.btHWCfg.Visible))
            app.SetMode("vellanodebug")
            app.Begin(Sub() app.Form.miConfigure.PerformClick())
            Dim cf As Config = app.Dialog(Of Config)()
            ' In the third mode, the machine box offers seven machines.
            Assert.Equal(7, app.Ui(Function() cf.cbxAutomat.Items.Count))
            app.Ui(Sub() cf.btCancel.PerformClick())
            app.Finish()
            ' An unknown password hides both buttons again.
            app.SetMode("wrong")
            Assert.False(app.Ui(Function() app.Form.btPoll.Visible))
            Assert.False(app.Ui(Function() app.Form.btHWCfg.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub PollAndOvercurrent()
        Using app As New App
            Dim img As Byte() = App.FreshImage(1, 0)
            ' The stub starts with &H20 and 3 at &H400 and &H401. The Poll reply and the error box
            ' then both show 20, which is the overcurrent code in the error list test.
            img(&H400) = &H20
            img(&H401) = &H3
            app.StartConnected("", img)
            app.SetMode("melbevik")
            app.Begin(Sub() app.Form.btPoll.PerformClick())
            Dim a As Ausgabe = app.Dialog(Of Ausgabe)()
            Assert.Equal("Poll", app.Ui(Function() a.Text))
            ' The Poll dialog is titled Poll and shows the reply bytes, each followed by a space.
            Assert.Equal("01 00 00 00 00 00 20 00 00 00 ", app.Ui(Function() a.tbAusgabe.Text))
            app.Ui(Sub() a.btOK.PerformClick())
            app.Finish()
            Assert.Equal("20", app.Ui(Function() app.Form.tbError.Text))

            app.Begin(Sub() app.Form.btOC.PerformClick())
            a = app.Dialog(Of Ausgabe)()
            Assert.Equal("Overcurrent", app.Ui(Function() a.Text))
            ' The overcurrent dialog shows six zero bytes.
            Assert.Equal("00 00 00 00 00 00 ", app.Ui(Function() a.tbAusgabe.Text))
            app.Ui(Sub() a.btOK.PerformClick())
            app.Finish()
        End Using
    End Sub

    <Fact>
    Public Sub HardwareTests()
        Using app As New App
            Dim img As Byte() = App.FreshImage(1, 0)
            ' Bytes 0 to 3 give selection 10 the position 0*256+100 = 100 and 100. Selection 11
            ' keeps FreshImage's FF bytes.
            img(0) = 0 : img(1) = 100 : img(2) = 0 : img(3) = 100
            app.StartConnected("", img)
            app.SetMode("vellanodebug")
            app.Begin(Sub() app.Form.btHWT.PerformClick())
            Dim d As HardwareTest = app.Dialog(Of HardwareTest)()

            ' a test's trace: running, then done
            app.Ui(Sub() d.cbxHWT.SelectedIndex = 0)
            ' Test index 0 is the shutter test (HWTList(0) in the first test). Its trace shows the
            ' running state 02 before the done state 01.
            app.Run(Sub() d.btStart.PerformClick())
            Dim lines As String() = app.Ui(Function() d.rtbResult.Lines)
            Assert.StartsWith("07  02  01 00 00 00 01", lines(0))
            Assert.StartsWith("07  01  01 00 00 00 01", lines(1))
            app.Run(Sub() d.btResult.PerformClick())
            Assert.StartsWith("07  01 ", app.Ui(Function() d.rtbResult.Text))

            ' stop ends a running test at once
            app.Ui(Sub() d.cbxHWT.SelectedIndex = 4)
            ' Test index 4 is started with Press, so the test thread can click Stop while Start's
            ' handler is still running. The time check below requires the whole run to end within
            ' 1.5 seconds.
            Dim started As DateTime = DateTime.Now
            Dim running As IAsyncResult = app.Press(Sub() d.btStart.PerformClick())
            app.Await(Function() d.rtbResult.Text.StartsWith("84  02"))
            app.Run(Sub() d.btStop.PerformClick())
            app.Wait(running)
            Assert.True(DateTime.Now < started.AddMilliseconds(1500))
            Assert.StartsWith("84  01  0A", app.Ui(Function() d.rtbResult.Lines)(1))

            ' the autonomous block is written and read back
            app.Ui(Sub() d.cbxHWT.SelectedIndex = 5)
            ' Test index 5 writes its block to image bytes 992 and 993, which must hold &H84 and
            ' &HA afterwards.
            app.Run(Sub() d.btStart.PerformClick())
            Assert.Equal({&H84, &HA}, app.ReadImage().Skip(992).Take(2).Select(Function(b) CInt(b)).ToArray())
            app.Run(Sub() d.btResultAutonom.PerformClick())
            Assert.StartsWith("84  0A  00", app.Ui(Function() d.rtbResult.Text))

            ' the vend run: selection 10 holds a position, 11 does not
            Dim vending As IAsyncResult = app.Press(Sub() d.btStartPCVend.PerformClick())
            ' A PC vend run walks the selections. 10 holds a position, while 11 and 12 are
            ' reported invalid; Stop ends the run and HwtStop is logged.
            app.Await(Function() d.rtbResult.Text.Contains("Selection : 12 invalid"))
            app.Run(Sub() d.btStopPCVend.PerformClick())
            app.Wait(vending)
            Dim text As String = app.Ui(Function() d.rtbResult.Text)
            Assert.DoesNotContain("Selection : 10 invalid", text)
            Assert.Contains("Selection : 11 invalid", text)
            Assert.Contains("HwtStop", text)

            ' a controller that stops answering during a vend: Stop still ends the run
            vending = app.Press(Sub() d.btStartPCVend.PerformClick())
            ' Stopping the stub mid-vend makes the run log an error. Stop still ends the run, and
            ' the text then ends with HwtStop.
            app.Await(Function() d.rtbResult.Text.Contains("Selection : 10"))
            app.StopStub()
            app.Await(Function() d.rtbResult.Text.Contains(" error"))
            app.Run(Sub() d.btStopPCVend.PerformClick())
            app.Wait(vending)
            Assert.EndsWith("HwtStop" & vbLf, app.Ui(Function() d.rtbResult.Text))
            app.Ui(Sub() d.btOK.PerformClick())
            app.Finish()
            ' Over the whole test, the only box was the notice after the autonomous block was
            ' saved.
            Assert.Equal({"HWTAutonom saved." & vbLf & "Restart Melbevik."}, app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExpertCommandSendsTheEnteredValue()
        Using app As New App
            Dim img As Byte() = App.FreshImage(1, 0)
            img(&H314) = &H5A
            app.StartConnected("", img)
            app.SetMode("melbevik")
            ' The second expert entry is chosen, and its command asks for a value through Eingabe.
            app.Ui(Sub() app.Form.cbxExpert.SelectedIndex = 1)
            app.Begin(Sub() app.Form.btDoExpert.PerformClick())
            Dim e As Eingabe = app.Dialog(Of Eingabe)()
            ' The KeyPress handler is called directly with character 13, as pressing Enter in the
            ' box does, and that sends the entered value.
            app.Ui(Sub()
                       e.tbEingabe.Text = "20"
                       e.tbEingabe_KeyPress(e.tbEingabe, New KeyPressEventArgs(ChrW(13)))
                   End Sub)
            Dim a As Ausgabe = app.Dialog(Of Ausgabe)()
            ' The reply ends with &H5A, the byte the image was given at &H314.
            Assert.Equal("03 14 5A ", app.Ui(Function() a.tbAusgabe.Text))
            app.Ui(Sub() a.btOK.PerformClick())
            app.Finish()
        End Using
    End Sub

    <Fact>
    Public Sub HWConfigWriteAndReset()
        Using app As New App
            ' The stub starts with machine 1 and config 1 in image bytes 464 and 465.
            app.StartConnected("automat=1 config=1")
            app.SetMode("vellanodebug")
            app.Begin(Sub() app.Form.btHWCfg.PerformClick())
            Dim d As HWConfig = app.Dialog(Of HWConfig)()
            ' Checking Laser and saving happen in one Run, which answers the confirmation box and
            ' then the restart notice.
            app.Run(Sub()
                        d.cbLaser.Checked = True
                        d.btSave.PerformClick()
                    End Sub)
            app.Finish()
            Assert.Equal({"Write HWConfig ?", "HWConfig written. Please restart automat"}, app.Messages)
            Dim img As Byte() = app.ReadImage()
            ' After saving with Laser checked, byte 465 holds 3 instead of 1, and bytes 980 and
            ' 981 are written.
            Assert.Equal({1, 3, 67, 82}, {img(464), img(465), img(980), img(981)})

            app.Begin(Sub() app.Form.btHWCfg.PerformClick())
            d = app.Dialog(Of HWConfig)()
            Assert.True(app.Ui(Function() d.cbLaser.Checked))
            ' Reset puts bytes 464 and 465 back to the stub's starting values, 1 and 1.
            app.Run(Sub() d.btReset.PerformClick())
            app.Finish()
            Assert.Equal({1, 1}, app.ReadImage().Skip(464).Take(2).Select(Function(b) CInt(b)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub SoftwareUpdateBootsAndDisconnects()
        Using app As New App
            app.StartConnected()
            app.Run(Sub() app.Form.miSoftwareUpdate.PerformClick())
            ' The update raises two boxes, and the second announces that the machine is ready. The
            ' program then drops back to port entry 0 with the update item disabled.
            Assert.Equal(2, app.Messages.Count)
            Assert.StartsWith("The Melbevik is now ready", app.Messages(1))
            Assert.Equal(0, app.Ui(Function() app.Form.cbxPort.SelectedIndex))
            Assert.False(app.Ui(Function() app.Form.miSoftwareUpdate.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub LanguageIsKeptAcrossARestart()
        Using app As New App
            app.Start(language:=2)
            app.Run(Sub() app.Form.miGerman.PerformClick())
            Assert.Equal("Empfangen", app.Ui(Function() app.Form.miReceive.Text))
            ' Close closes Form1 through BeginInvoke and joins its thread. It clears Form so that
            ' the next Start waits for a new window. StopStub then finds no stub process.
            app.Close()
            ' Language 0 skips savesetting, so the restarted program shows the language that the
            ' German menu item stored.
            app.Start(language:=0)
            Assert.Equal("Empfangen", app.Ui(Function() app.Form.miReceive.Text))
            app.Run(Sub() app.Form.miEnglish.PerformClick())
            Assert.Equal("Receive", app.Ui(Function() app.Form.miReceive.Text))
        End Using
    End Sub

    <Fact>
    Public Sub InfoShowsVersionAndBuildDate()
        Using app As New App
            app.Start()
            app.Begin(Sub() app.Form.miInfo.PerformClick())
            Dim d As Info = app.Dialog(Of Info)()
            ' The dialog's two labels carry the version and build date texts.
            Assert.Equal("Version 0.63", app.Ui(Function() d.Label2.Text))
            Assert.Equal("30.9.2014", app.Ui(Function() d.Label3.Text))
            app.Ui(Sub() d.btOk.PerformClick())
            app.Finish()
        End Using
    End Sub

End Class
