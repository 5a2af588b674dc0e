''' <summary>
''' Shows the live state of sixteen digital inputs at a time, each as a text label and a coloured
''' state box, and polls them over the serial link. On load the rows are built, SetLanguage fills
''' the row texts for the chosen bank and language, and SetLabels copies them to the labels and
''' stores each row's kind in its state box Tag. In mode 1 with a port, Timer2 repeatedly asks the
''' device for the selected bank, and Display turns the 16-bit answer into box colours and two hex
''' bytes. Changing the combo box switches the bank and rebuilds the texts.
''' </summary>
Public Class Inputs

    ' Formular mit Eingabe aller Ein-Ausgänge

    Public cp As Rs232
    Public Language As Integer
    Public mode As Byte    '0 - manuel, 1 - Pic15F877
    ''' <summary>
    ''' Text labels for the sixteen rows; lbs holds the matching state boxes, whose Tag carries the
    ''' row kind that Display reads.
    ''' </summary>
    Dim lbl(15) As Label
    Dim lbs(15) As Label
    ''' <summary>
    ''' Row texts; the first character marks the kind: O for a plain input, S for an inverted one,
    ''' anything else for an unused one.
    ''' </summary>
    Dim TextInputs(15) As String

    ''' <summary>
    ''' Selected bank, 0 or 1; it picks the texts in SetLanguage and is sent with each poll.
    ''' </summary>
    Dim InputSelect As Byte = 0

    Dim strInSel0 As String
    Dim strInSel1 As String

    Private Sub Inputs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' erzeuge 16 Labels untereinander
        For i = 0 To 15
            Dim l As New Label()
            l.Height = 20
            l.Width = 200
            ' Rows are 24 pixels apart and the labels are 20 pixels high, so row 15 sits at y 404
            ' and there is a 4-pixel gap between rows.
            l.Location = New Point(12, 44 + 24 * i)
            l.Visible = True
            l.BorderStyle = BorderStyle.FixedSingle
            lbl(i) = l    'Mach aus dem Label einen AUto-Array
            Controls.Add(l)
            l = New Label()
            l.Text = " "
            l.BackColor = Color.Gray
            l.Height = 20
            l.Width = 20
            l.Location = New Point(224, 44 + 24 * i)
            l.BorderStyle = BorderStyle.FixedSingle
            lbs(i) = l
            Controls.Add(l)
        Next
        ' The texts and combo strings must exist before SetLabels reads them and before the combo
        ' items are added below.
        SetLanguage()
        SetLabels()
        cbxInputSelect.Items.Add(strInSel0)
        cbxInputSelect.Items.Add(strInSel1)
        ' Moving the selection from none to index 0 raises SelectedIndexChanged, which runs
        ' SetLanguage and SetLabels again for the same bank.
        cbxInputSelect.SelectedIndex = InputSelect
        ' Only mode 1 with a port polls anything; there the bank selector is shown only when
        ' pld_cpu is neither &HFF nor below 2, and otherwise it stays hidden, so InputSelect keeps
        ' its start value 0.
        If mode = 1 Then
            If cp IsNot Nothing Then
                If pld_cpu <> &HFF And pld_cpu >= 2 Then
                    cbxInputSelect.Visible = True
                Else
                    cbxInputSelect.Visible = False
                End If
                Timer2.Start()
            End If
        Else
            ' In any other mode the timer is not started, so the boxes keep their initial grey.
            cbxInputSelect.Visible = True
        End If
    End Sub


    Private Sub SetLanguage()

        ' Only languages 1 and 2 set any text; within each case the bank branch rewrites all
        ' sixteen entries, so no text from the previous bank remains.
        Select Case Language

            'Deutsch
            Case 1
                If InputSelect = 0 Then
                    TextInputs(00) = "O IN00   Lift_Y-Referenz"
                    TextInputs(01) = "O IN01   Lift_X-Referenz"
                    TextInputs(02) = "S IN02   Korb_Hinten"
                    TextInputs(03) = "S IN03   Korb_Vorn"
                    TextInputs(04) = "O IN04   Korb_Boden"
                    TextInputs(05) = "S IN05   Rondel_Zu"
                    TextInputs(06) = "S IN06   Shutter_Zu"
                    TextInputs(07) = "S IN07   Rondel_Auf"
                    TextInputs(08) = "S IN08   Korb_Klappe"
                    TextInputs(09) = "O IN09   Haken"
                    TextInputs(10) = "S IN10   Rondel_Lichtschranke"
                    TextInputs(11) = "S IN11   Power_Fehler"
                    TextInputs(12) = "S IN12   Shutter_Offen"
                    TextInputs(13) = "X IN13   xxx"
                    TextInputs(14) = "S IN14   Temp.Sensor"
                    TextInputs(15) = "x IN15   xxx"
                    Label1.Text = "IN0"
                    Label2.Text = "IN1"
                ElseIf InputSelect = 1 Then
                    TextInputs(00) = "X IN16   xxx"
                    TextInputs(01) = "X IN17   xxx"
                    TextInputs(02) = "X IN18   xxx"
                    TextInputs(03) = "X IN19   xxx"
                    TextInputs(04) = "X IN20   xxx"
                    TextInputs(05) = "X IN21   xxx"
                    TextInputs(06) = "X IN22   xxx"
                    TextInputs(07) = "X IN23   xxx"
                    TextInputs(08) = "X IN24   xxx"
                    TextInputs(09) = "X IN25   xxx"
                    TextInputs(10) = "X IN26   xxx"
                    TextInputs(11) = "X IN27   xxx"
                    TextInputs(12) = "X IN28   xxx"
                    TextInputs(13) = "X IN29   xxx"
                    TextInputs(14) = "X IN30   xxx"
                    TextInputs(15) = "X IN31   xxx"
                    Label1.Text = "IN2"
                    Label2.Text = "IN3"
                End If
                strInSel0 = "Standard"
                strInSel1 = "Erweitert"
                Text = "Eingänge"
                btOK.Text = "Ok"

                'English
            Case 2
                If InputSelect = 0 Then
                    TextInputs(00) = "O IN00   Lift_Y-Reference"
                    TextInputs(01) = "O IN01   Lift_X-Reference"
                    TextInputs(02) = "S IN02   Basket_Back"
                    TextInputs(03) = "S IN03   Basket_Front"
                    TextInputs(04) = "O IN04   Basket_Bottom"
                    TextInputs(05) = "S IN05   Carousel_Closed"
                    TextInputs(06) = "S IN06   Shutter_Closed"
                    TextInputs(07) = "S IN07   Carousel_Open"
                    TextInputs(08) = "S IN08   Basket_Flap"
                    TextInputs(09) = "O IN09   Hook"
                    TextInputs(10) = "S IN10   Rondel_Light_Bar"
                    TextInputs(11) = "S IN11   Power_Failure"
                    TextInputs(12) = "S IN12   Shutter_Open"
                    TextInputs(13) = "X IN13   xxx"
                    TextInputs(14) = "S IN14   Temp.Sensor"
                    TextInputs(15) = "X IN15   xxx"
                    Label1.Text = "IN0"
                    Label2.Text = "IN1"
                ElseIf InputSelect = 1 Then
                    TextInputs(00) = "X IN16   xxx"
                    TextInputs(01) = "X IN17   xxx"
                    TextInputs(02) = "X IN18   xxx"
                    TextInputs(03) = "X IN19   xxx"
                    TextInputs(04) = "X IN20   xxx"
                    TextInputs(05) = "X IN21   xxx"
                    TextInputs(06) = "X IN22   xxx"
                    TextInputs(07) = "X IN23   xxx"
                    TextInputs(08) = "X IN24   xxx"
                    TextInputs(09) = "X IN25   xxx"
                    TextInputs(10) = "X IN26   xxx"
                    TextInputs(11) = "X IN27   xxx"
                    TextInputs(12) = "X IN28   xxx"
                    TextInputs(13) = "X IN29   xxx"
                    TextInputs(14) = "X IN30   xxx"
                    TextInputs(15) = "X IN31   xxx"
                    Label1.Text = "IN2"
                    Label2.Text = "IN3"
                End If
                strInSel0 = "Standard"
                strInSel1 = "Extended"
                Text = "Inputs"
                btOK.Text = "Ok"

        End Select
    End Sub


    Private Sub SetLabels()
        Dim c As Char
        For i As Integer = 0 To 15
            lbl(i).Text = TextInputs(i)
            ' The first character decides the Tag: O gives &H800 plus the row index, S gives &HC00
            ' plus the index, and any other character, such as X or a lowercase x, gives 0.
            c = TextInputs(i).Substring(0, 1)
            If c = "O" Then
                lbs(i).Tag = &H800 + i
            ElseIf c = "S" Then
                lbs(i).Tag = &HC00 + i
            Else
                lbs(i).Tag = &H0
            End If
        Next
    End Sub

    ''' <summary>
    ''' ins holds one bit per row, bit i for row i; a negative value means there is no valid
    ''' reading, so every row is marked X and both hex fields show XX.
    ''' </summary>
    Private Sub Display(ByVal ins As Integer)
        Dim bit As Integer
        Dim n As Integer
        Dim x As Integer
        bit = 1
        If ins > (-1) Then
            For i As Integer = 0 To 15
                x = lbs(i).Tag
                ' Bit &H800 marks a used row; bit &H400 additionally marks it active-low, so the
                ' expected value n is 0 instead of the row's bit. Example: for ins = &H0005, row 0
                ' is tagged &H800, its bit 1 is set and matches n = 1, so it shows a pink plus;
                ' row 2 is tagged &HC02, its bit 4 is set and does not match n = 0, so it shows a
                ' grey minus.
                If (x And &H800) Then
                    If ((x And &H400)) Then
                        n = 0
                    Else
                        n = bit
                    End If

                    If ((ins And bit) = n) Then
                        lbs(i).Text = " + "
                        lbs(i).BackColor = Color.Fuchsia
                    Else
                        lbs(i).Text = " - "
                        lbs(i).BackColor = Color.Gray
                    End If
                Else
                    ' Unused rows just show the raw bit: a white o when it is clear, a grey x when
                    ' it is set.
                    If (ins And bit) = 0 Then
                        lbs(i).Text = " o "
                        lbs(i).BackColor = Color.White
                    Else
                        lbs(i).Text = " x "
                        lbs(i).BackColor = Color.Gray
                    End If
                End If
                bit = bit * 2
            Next
            ' The low and high bytes are each written as two hex digits; for ins = &H0105 these
            ' read 05 and 01.
            tbINL.Text = String.Format("{0:X2}", ins And &HFF)
            tbINH.Text = String.Format("{0:X2}", (ins >> 8) And &HFF)
        Else
            For i As Integer = 0 To 15
                lbs(i).Text = " X "
                lbs(i).BackColor = Color.Gray
            Next
            tbINL.Text = String.Format("XX")
            tbINH.Text = String.Format("XX")
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Dim n As Integer

        If cp IsNot Nothing Then
            ' The timer is stopped for the request and restarted afterwards, so the next interval
            ' starts counting only once the reply has been shown.
            Timer2.Stop()
            ' The returned value goes straight to Display, so a negative result shows as X on
            ' every row.
            n = cp.RobDebug(Rs232.ROB_CMD_Inputs, InputSelect)
            Display(n)
            Timer2.Start()
        End If
    End Sub

    Private Sub cbxInputSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxInputSelect.SelectedIndexChanged
        ' The range check ignores index -1, which the combo box reports when its selection is
        ' cleared.
        If ((cbxInputSelect.SelectedIndex >= 0) And (cbxInputSelect.SelectedIndex <= 1)) Then
            InputSelect = cbxInputSelect.SelectedIndex
            SetLanguage()
            SetLabels()
        End If
    End Sub
End Class
