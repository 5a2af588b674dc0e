''' <summary>
''' Dialog form for choosing a machine model from Automaten, placing up to eight shelves by height
''' or millimetre position with a shelf type each, and tuning X/Y offsets, X/Y output offsets and
''' X/Y scales, all kept in public fields that are read on load and written back on OK. On load it
''' selects the machine whose code equals HgAutomat and clamps every offset and scale into ±CORRX or
''' ±CORRY. It then calls InitEbenen in repair mode to rebuild the shelf lists and correct bad
''' positions or types, collecting problems as bit flags that it reports before the user decides to
''' continue. While the form is open, SelectedIndexChanged handlers keep HgPosition, HgFachType and
''' the offsets in step with their combo boxes, Validating and Enter-key handlers parse typed text
''' and reject or clamp it, and plus/minus buttons step values by one unit. SaveEbenen, run by the
''' OK button, writes the machine code, unit bit and all eight positions and types back from the
''' controls.
''' </summary>
Public Class Config

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Error bits returned by InitEbenen and gathered in Config_Load; they are ORed together so
    ''' several faults can be reported from one pass, and CFG_OK, with no bits set, means nothing
    ''' had to be corrected.
    ''' </summary>
    Public Const CFG_OK As Byte = &H0
    Public Const CFG_ERROR_AUTOMAT As Byte = &H1
    Public Const CFG_ERROR_POSITION As Byte = &H2
    Public Const CFG_ERROR_FACHTYPE As Byte = &H4
    Public Const CFG_ERROR_XOFF As Byte = &H8
    Public Const CFG_ERROR_YOFF As Byte = &H10
    Public Const CFG_ERROR_XAOFF As Byte = &H20
    Public Const CFG_ERROR_YAOFF As Byte = &H40
    Public Const CFG_ERROR_POSITIONTYPE As Byte = &H80
    Public Const CFG_ERROR_XSCA As Byte = &H8
    Public Const CFG_ERROR_YSCA As Byte = &H10

    ''' <summary>
    ''' Number of usable entries in Automaten; every loop over machines runs from 0 to MaxAutomaten
    ''' - 1 rather than to the array bound.
    ''' </summary>
    Public MaxAutomaten As Integer
    ''' <summary>
    ''' Machine descriptions; each entry supplies Name for cbxAutomat, HgAutomat as its code, MaxHg
    ''' as its highest height and FachTypes as the ordered list of shelf-type codes it offers.
    ''' </summary>
    Public Automaten() As Form1.strucAutomat ' automaten As array
    ''' <summary>
    ''' Index into Automaten of the selected machine; InitEbenen, SaveEbenen and the type handlers
    ''' all read Automaten(Automat), so it has to be set before any of them runs.
    ''' </summary>
    Dim Automat As Integer
    ''' <summary>
    ''' Reverse lookup from a shelf-type code to its position in the selected machine's FachTypes
    ''' list; 256 entries so any Byte code can index it, with 0 meaning not offered or listed first.
    ''' Each InitEbenen call rebuilds it.
    ''' </summary>
    Dim IndexFachType(255) As Byte
    Public HgAutomat As Integer
    ''' <summary>
    ''' Bit 0 holds the unit (0 = heights, 1 = millimetres) and equals cbxUnit's index; bit 7 holds
    ''' the new lift arm checkbox; every change made in this class leaves the other bits as they
    ''' are.
    ''' </summary>
    Public HgConfig As Integer
    ''' <summary>
    ''' Combo-box indices of the eight shelves, 0 meaning "---". In heights the index equals the
    ''' height; in millimetres it is the millimetre value plus 1, because that list starts at 0
    ''' right after "---".
    ''' </summary>
    Public HgPosition(7) As Integer
    ''' <summary>
    ''' Shelf-type codes, not list indices, for the eight shelves; 0 means none, and the type combo
    ''' boxes translate between code and index through FachTypes.
    ''' </summary>
    Public HgFachType(7) As Integer
    ''' <summary>
    ''' Offsets and scales are signed steps bounded by ±CORRX for X and ±CORRY for Y; DELTAX and
    ''' DELTAY turn one step into the millimetre figure shown beside each combo box.
    ''' </summary>
    Public HgXOffset, HgYOffset, HgXScale, HgYScale As Short
    Public HgXOffsetAusgabe, HgYOffsetAusgabe As Short
    Public Language As Byte
    Public DELTAY As Double
    Public DELTAX As Double
    ''' <summary>
    ''' Half-width of the adjustable range; each offset and scale combo box lists CORRX (or CORRY)
    ''' down to its negative, 2 * CORR + 1 items in all.
    ''' </summary>
    Public CORRY, CORRX As Integer
    Public cp As Rs232

    Dim Position(1) As Integer
    Dim strAutomatUnknown, strPositionInvalid, strFachTypeInvalid As String
    Dim strCfgInvalid, strContinue, strXOFFInvalid As String
    Dim strYOFFInvalid, strXAOFFInvalid, strYAOFFInvalid As String
    Dim strPOSITIONTYPEInvalid As String
    Dim strHeight, strMM, strConfigNewArm As String
    ''' <summary>
    ''' Localized shelf-type names indexed by type code; SetLanguage fills codes 0 to 6, and the
    ''' type combo boxes and typ_validate look names up by code.
    ''' </summary>
    Dim strFachTypes(7) As String

    ''' <summary>
    ''' Returns True when a shelf of type 1, 2 or 3 would sit above height 99. A non-zero unit means
    ''' HgPos is a millimetre-list value and is first turned into a height with MM2HG. In heights,
    ''' position 120 with type 2 is rejected, while 120 with type 4, or 80 with type 2, passes.
    ''' </summary>
    Private Function positiontype_invalid(ByVal HgPos As Integer, ByVal unit As Byte, ByVal ft As Byte) As Boolean
        If unit <> 0 Then HgPos = MM2HG(HgPos)
        If (HgPos > 99) And ((ft = 1 Or ft = 2 Or ft = 3)) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Order matters here: messages need the strings from SetLanguage, the machine must be chosen
    ''' before InitEbenen reads Automaten(Automat), and values must be clamped before they are used
    ''' as combo-box indices further down.
    ''' </summary>
    Private Sub Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim Index As Integer
        Dim Result As Integer
        ' Collects error bits from the clamping below and from InitEbenen; it stays CFG_OK when
        ' nothing needed correcting.
        Dim ErrorFlags As Byte = CFG_OK

        ' Has to come first: every MsgBox below uses the strings it sets, and InitEbenen fills the
        ' type lists from strFachTypes.
        SetLanguage() ' language independend

        ' Automaten initialisieren
        cbxAutomat.Items.Clear()
        ' List index i matches Automaten(i), so a selected index can be used directly as Automat.
        For i = 0 To MaxAutomaten - 1
            cbxAutomat.Items.Add(Automaten(i).Name)
        Next

        ' automat gesucht
        Index = -1
        ' Takes the first machine whose code equals HgAutomat; with no match Index stays -1.
        For i = 0 To MaxAutomaten - 1
            If (Automaten(i).HgAutomat = HgAutomat) Then
                Index = i
                Exit For
            End If
        Next i

        If (Index > -1) Then ' configuration ok
            ' Setting SelectedIndex raises cbxAutomat_SelectedIndexChanged, but that handler only
            ' acts when the box has focus, which it does not have during load, so InitEbenen is
            ' not run twice.
            cbxAutomat.SelectedIndex = Index
            Automat = Index ' neuen Automaten, neue Konfiguration
        Else ' configuration not ok
            ErrorFlags = ErrorFlags Or CFG_ERROR_AUTOMAT
            ' Shows the unknown code as two hex digits, for example 26 appears as 1A.
            MsgBox(strAutomatUnknown & String.Format("{0:X2}", HgAutomat))
            ' Cancel closes the dialog with DialogResult.Cancel and skips the rest of setup,
            ' leaving the public fields as they came in.
            If MsgBox(strContinue, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub ' cancel
            Else
                ' Falls back to the first machine so that Automat is a valid index before
                ' InitEbenen and the later steps read Automaten(Automat).
                Index = 0
                cbxAutomat.SelectedIndex = Index
                Automat = Index ' correction : take the first
            End If
        End If

        ' check param
        If (HgXOffset > CORRX) Then
            ' Each offset and scale is clamped into ±CORRX (X) or ±CORRY (Y) and its error bit
            ' set; with CORRX = 10, an offset of 12 becomes 10 and -15 becomes -10. The setup
            ' below depends on this, since the value plus CORRX becomes a combo-box index that
            ' must lie between 0 and 2 * CORRX.
            HgXOffset = CORRX
            ErrorFlags = ErrorFlags Or CFG_ERROR_XOFF
        End If
        If (HgXOffset < -CORRX) Then
            HgXOffset = -CORRX
            ErrorFlags = ErrorFlags Or CFG_ERROR_XOFF
        End If
        If (HgYOffset > CORRY) Then
            HgYOffset = CORRY
            ErrorFlags = ErrorFlags Or CFG_ERROR_YOFF
        End If
        If (HgYOffset < -CORRY) Then
            HgYOffset = -CORRY
            ErrorFlags = ErrorFlags Or CFG_ERROR_YOFF
        End If
        If (HgXScale > CORRX) Then
            HgXScale = CORRX
            ErrorFlags = ErrorFlags Or CFG_ERROR_XSCA
        End If
        If (HgXScale < -CORRX) Then
            HgXScale = -CORRX
            ErrorFlags = ErrorFlags Or CFG_ERROR_XSCA
        End If
        If (HgYScale > CORRY) Then
            HgYScale = CORRY
            ErrorFlags = ErrorFlags Or CFG_ERROR_YSCA
        End If
        If (HgYScale < -CORRY) Then
            HgYScale = -CORRY
            ErrorFlags = ErrorFlags Or CFG_ERROR_YSCA
        End If

        ' Output offsets get the same clamping, with their own error bits.
        If (HgXOffsetAusgabe > CORRX) Then
            HgXOffsetAusgabe = CORRX
            ErrorFlags = ErrorFlags Or CFG_ERROR_XAOFF
        End If
        If (HgXOffsetAusgabe < -CORRX) Then
            HgXOffsetAusgabe = -CORRX
            ErrorFlags = ErrorFlags Or CFG_ERROR_XAOFF
        End If
        If (HgYOffsetAusgabe > CORRY) Then
            HgYOffsetAusgabe = CORRY
            ErrorFlags = ErrorFlags Or CFG_ERROR_YAOFF
        End If
        If (HgYOffsetAusgabe < -CORRY) Then
            HgYOffsetAusgabe = -CORRY
            ErrorFlags = ErrorFlags Or CFG_ERROR_YAOFF
        End If

        ' initialize unit
        cbxUnit.Items.Clear()
        ' Item order must match HgConfig bit 0: index 0 is heights, index 1 millimetres.
        cbxUnit.Items.Add(strHeight)
        cbxUnit.Items.Add(strMM)
        ' The unit handler ignores this change because the box has no focus yet, so no unit
        ' conversion happens during load.
        cbxUnit.SelectedIndex = HgConfig And &H1
        ' Bit 7 drives the new lift arm box; if this changes Checked,
        ' cbConfigNewArm_CheckedChanged writes the same bit back, so HgConfig ends up unchanged.
        If (HgConfig And &H80) = &H80 Then
            cbConfigNewArm.Checked = True
        Else
            cbConfigNewArm.Checked = False
        End If
        ' When hwcfgflag is False the box still shows bit 7 but the user cannot change it.
        If hwcfgflag Then
            cbConfigNewArm.Enabled = True
        Else
            cbConfigNewArm.Enabled = False
        End If

        ' initialize shelfs, shelf types
        ErrorFlags = ErrorFlags Or InitEbenen(HgConfig And &H1, Automaten(Automat).MaxHg, 1)

        ' error found dialog
        If ErrorFlags <> CFG_OK Then
            ' The InitEbenen call above used mode 1, so bad positions and types are already
            ' corrected; each set bit now gets its own message, then the user decides whether to
            ' keep the corrected values or cancel. CFG_ERROR_AUTOMAT gets no message here because
            ' it was reported when the machine was chosen.
            If ((ErrorFlags And CFG_ERROR_POSITION) <> 0) Then MsgBox(strPositionInvalid)
            If ((ErrorFlags And CFG_ERROR_FACHTYPE) <> 0) Then MsgBox(strFachTypeInvalid)
            If ((ErrorFlags And CFG_ERROR_XOFF) <> 0) Then MsgBox(strXOFFInvalid)
            If ((ErrorFlags And CFG_ERROR_YOFF) <> 0) Then MsgBox(strYOFFInvalid)
            If ((ErrorFlags And CFG_ERROR_XAOFF) <> 0) Then MsgBox(strXAOFFInvalid)
            If ((ErrorFlags And CFG_ERROR_YAOFF) <> 0) Then MsgBox(strYAOFFInvalid)
            If ((ErrorFlags And CFG_ERROR_POSITIONTYPE) <> 0) Then MsgBox(strPOSITIONTYPEInvalid)
            If ErrorFlags <> 0 Then
                ' Cancel leaves before the offset and scale lists are filled.
                If MsgBox(strContinue, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub ' cancel
                End If
            End If
        End If

        ' initialize xoff
        cbxXOffset.Items.Clear()
        ' Items run from CORRX down to -CORRX, so index k shows CORRX - k, and selecting HgXOffset
        ' + CORRX displays -HgXOffset. With CORRX = 10 and HgXOffset = 3, the index is 13, the box
        ' reads -3 and tbXmm shows -3 * DELTAX.
        For Result = CORRX To -CORRX Step -1
            cbxXOffset.Items.Add(Result)
        Next
        tbXmm.Text = String.Format("{0}", -HgXOffset * DELTAX)
        cbxXOffset.SelectedIndex = HgXOffset + CORRX

        ' initialize yoff
        cbxYOffset.Items.Clear()
        ' Same layout as X: the box and tbYmm show the negated stored offset.
        For Result = CORRY To -CORRY Step -1
            cbxYOffset.Items.Add(Result)
        Next
        tbYmm.Text = String.Format("{0}", -HgYOffset * DELTAY)
        cbxYOffset.SelectedIndex = HgYOffset + CORRY

        ' initialize xscale
        cbxXScale.Items.Clear()
        ' The scale list uses the opposite mapping, index CORRX - HgXScale, so the box shows
        ' HgXScale itself; with CORRX = 10 and HgXScale = 3 the index is 7 and the item reads 3.
        For Result = CORRX To -CORRX Step -1
            cbxXScale.Items.Add(Result)
        Next
        tbXSmm.Text = String.Format("{0}", HgXScale * DELTAX)
        cbxXScale.SelectedIndex = -HgXScale + CORRX

        ' initialize yscale
        cbxYScale.Items.Clear()
        ' Same unnegated mapping for the Y scale.
        For Result = CORRY To -CORRY Step -1
            cbxYScale.Items.Add(Result)
        Next
        tbYSmm.Text = String.Format("{0}", HgYScale * DELTAY)
        cbxYScale.SelectedIndex = -HgYScale + CORRY

        ' initialize xoff
        cbxXOffsetAusgabe.Items.Clear()
        ' Output offsets use the offset mapping, so their combo boxes show the negated stored
        ' value.
        For Result = CORRX To -CORRX Step -1
            cbxXOffsetAusgabe.Items.Add(Result)
        Next
        tbXAmm.Text = String.Format("{0}", HgXOffsetAusgabe * DELTAX)
        cbxXOffsetAusgabe.SelectedIndex = HgXOffsetAusgabe + CORRX

        ' initialize yoff
        cbxYOffsetAusgabe.Items.Clear()
        For Result = CORRY To -CORRY Step -1
            cbxYOffsetAusgabe.Items.Add(Result)
        Next
        tbYAmm.Text = String.Format("{0}", HgYOffsetAusgabe * DELTAY)
        cbxYOffsetAusgabe.SelectedIndex = HgYOffsetAusgabe + CORRY

    End Sub

    ''' <summary>
    ''' Language 1 loads German texts and 2 English ones; any other value changes nothing, leaving
    ''' the message strings as Nothing and the controls with their designer texts.
    ''' </summary>
    Private Sub SetLanguage()
        Select Case Language
            Case 1
                Me.Text = "Konfiguration"
                strAutomatUnknown = "Automat unbekannt : ID = "
                strPositionInvalid = "FachPosition ungültig"
                strFachTypeInvalid = "Fachtyp ungültig "
                strCfgInvalid = "Konfiguration ungültig : Fehler = "
                strXOFFInvalid = "XOffset ungültig"
                strYOFFInvalid = "YOffset ungültig"
                strXAOFFInvalid = "XOffsetAusgabe ungültig"
                strYAOFFInvalid = "YOffsetAusgabe ungültig"
                strPOSITIONTYPEInvalid = "FachPosition nur für Spiralfächer erlaubt"
                strContinue = "Fortsetzen ?"
                strHeight = "Angaben in Höhen"
                strMM = "Angaben in Millimeter"
                cbConfigNewArm.Text = "Konfiguration : Neuer Liftarm"
                ' Array position is the shelf-type code, so this order has to match the codes held
                ' in FachTypes and HgFachType.
                strFachTypes(0) = "---"
                strFachTypes(1) = "Fach 67mm"
                strFachTypes(2) = "Fach 88mm"
                strFachTypes(3) = "Fach 75mm"
                strFachTypes(4) = "Spirale 67mm"
                strFachTypes(5) = "Spirale 88mm"
                strFachTypes(6) = "Spirale 75mm"
                gbConfig.Text = "Fachkonfiguration"
                Label1.Text = "Ebene1"
                Label2.Text = "Ebene2"
                Label3.Text = "Ebene3"
                Label4.Text = "Ebene4"
                Label5.Text = "Ebene5"
                Label6.Text = "Ebene6"
                Label7.Text = "Ebene7"
                Label8.Text = "Ebene8"
                gbXOffset.Text = "XOffset"
                gbYOffset.Text = "YOffset"
                gbXOffsetAusgabe.Text = "XOffset Ausgabe"
                gbYOffsetAusgabe.Text = "YOffset Ausgabe"
                btOK.Text = "Ok"
                btCancel.Text = "Abbrechen"

            Case 2
                Me.Text = "Configuration"
                strAutomatUnknown = "Automat unknown : ID = "
                strPositionInvalid = "Shelf position invalid"
                strFachTypeInvalid = "Shelf type invalid "
                strCfgInvalid = "Configuration invalid : Error = "
                strXOFFInvalid = "XOffset invalid"
                strYOFFInvalid = "YOffset invalid"
                strXAOFFInvalid = "XOffset output invalid"
                strYAOFFInvalid = "YOffset output invalid"
                strPOSITIONTYPEInvalid = "Shelf position only for spirals allowed"
                strContinue = "Continue ?"
                strHeight = "Data in height"
                strMM = "Data in millimeter"
                cbConfigNewArm.Text = "Configuration : New lift arm"
                strFachTypes(0) = "---"
                strFachTypes(1) = "Shelf 67mm"
                strFachTypes(2) = "Shelf 88mm"
                strFachTypes(3) = "Shelf 75mm"
                strFachTypes(4) = "Spiral 67mm"
                strFachTypes(5) = "Spiral 88mm"
                strFachTypes(6) = "Spiral 75mm"
                gbConfig.Text = "Shelf configuration"
                Label1.Text = "Shelf1"
                Label2.Text = "Shelf2"
                Label3.Text = "Shelf3"
                Label4.Text = "Shelf4"
                Label5.Text = "Shelf5"
                Label6.Text = "Shelf6"
                Label7.Text = "Shelf7"
                Label8.Text = "Shelf8"
                gbXOffset.Text = "XOffset"
                gbYOffset.Text = "YOffset"
                gbXOffsetAusgabe.Text = "XOffset output"
                gbYOffsetAusgabe.Text = "YOffset output"
                btOK.Text = "Ok"
                btCancel.Text = "Cancel"
        End Select
    End Sub

    ''' <summary>
    ''' Turns text typed into a shelf combo box into a list index. Empty text gives -1; text
    ''' starting with a digit is read with Val, so "12abc" counts as 12; text starting with anything
    ''' else gives 0, the "---" entry. Mode 1 (millimetres) adds 1 because that list holds 0 at
    ''' index 1, so "5" gives index 6, while in heights it gives 5. An index not below co, the item
    ''' count, gives -1.
    ''' </summary>
    Public Function ebene_validate(ByVal str As String, ByVal co As Integer, ByVal mode As Integer) As Integer
        Dim Result As Integer = -1 ' invalid data
        If str.Length > 0 Then
            If Char.IsNumber(str.Substring(0, 1)) Then ' ebene entry
                Result = CInt(Val(str))
                If mode = 1 Then Result += 1 ' adjust 0 bis hg to 1 to hg+1
                If Result >= co Then Result = -1 ' invalid data
            Else ' on text index = 0 invalid
                Result = 0 ' invalid data
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Returns the index in ft of the first type code whose localized name starts with str, which
    ''' is also the matching index in the type combo boxes; with Language 2, "Spiral" picks the
    ''' first spiral code the machine lists. The match is case-sensitive, and empty or unmatched
    ''' text gives -1.
    ''' </summary>
    Public Function typ_validate(ByVal str As String, ByRef ft() As Byte) As Integer
        Dim Result As Integer = -1 ' invalid data
        Dim i As Integer
        If str.Length > 0 Then
            For i = 0 To ft.Length - 1
                If strFachTypes(ft(i)).StartsWith(str) Then
                    Result = i ' found
                    Exit For ' raus
                End If
            Next i
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Accepts text with an optional leading + or - followed by a digit and puts its number in num;
    ''' Val reads only the leading numeric part and CInt rounds, so "-3x" gives -3. Empty text, a
    ''' lone sign or a non-digit start return False and leave num untouched. Range is not checked;
    ''' every caller clamps.
    ''' </summary>
    Public Function offset_validate(ByVal str As String, ByRef num As Integer) As Boolean
        Dim off As Integer = 0
        Dim Result As Boolean = False
        If str.Length > 0 Then
            If (str.Substring(0, 1) = "+") Or (str.Substring(0, 1) = "-") Then
                off = 1
            End If
            If str.Length > off Then
                If Char.IsNumber(str.Substring(off, 1)) Then
                    num = CInt(Val(str))
                    Result = True
                End If
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Parses txt as hexadecimal in upper or lower case, multiplying the running value by 16 for
    ''' each character, so "1F" gives 1 * 16 + 15 = 31. Any other character returns -1 at once, and
    ''' empty text returns 0.
    ''' </summary>
    Friend Shared Function hexval(ByVal txt As String) As Integer
        Dim Result As Integer = 0
        Dim i, c As Integer
        For i = 0 To txt.Length - 1
            Result = Result * 16
            c = Asc(txt.Substring(i, 1))
            ' 48 to 57 are the ASCII codes of 0 to 9, 65 to 70 of A to F and 97 to 102 of a to f;
            ' subtracting 48, 55 or 87 maps each to 0 to 15.
            If (c >= 48) And (c <= 57) Then
                Result += c - 48
            ElseIf (c >= 65) And (c <= 70) Then
                Result += c - 55
            ElseIf (c >= 97) And (c <= 102) Then
                Result += c - 87
            Else
                Return -1
            End If
        Next i
        Return Result
    End Function

    ''' <summary>
    ''' Acts only when the user changes the unit, which gives the box focus; the programmatic
    ''' selection made during load is ignored.
    ''' </summary>
    Private Sub cbxUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxUnit.SelectedIndexChanged
        Dim unit As Integer
        If cbxUnit.Focused Then
            unit = cbxUnit.SelectedIndex And &H1 ' new unit
            If (HgConfig And &H1) <> unit Then ' other unit
                ' Positions are converted while bit 0 still names the old unit, and only then is
                ' the bit flipped, so these steps cannot be reordered; InitEbenen then rebuilds
                ' the lists for the new unit in repair mode and its error bits are dropped.
                ConvertUnit(HgConfig And &H1) ' convert from current unit to HG
                HgConfig = HgConfig And Not &H1 ' remove unit
                HgConfig = HgConfig Or unit ' set new unit
                InitEbenen(HgConfig And &H1, Automaten(Automat).MaxHg, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts all eight stored list indices out of the given unit into the other one, leaving
    ''' index 0 ("---") alone. From heights, height h becomes HG2MM(h) + 1, the index of that
    ''' millimetre value; from millimetres, index p becomes MM2HG(p - 1). A unit other than 0 or 1
    ''' changes nothing.
    ''' </summary>
    Private Sub ConvertUnit(ByVal unit As Integer)
        Dim i As Integer
        If unit = 0 Then ' convert from hg to mm
            For i = 0 To 7
                If HgPosition(i) > 0 Then
                    HgPosition(i) = HG2MM(HgPosition(i)) + 1
                End If
            Next i
        ElseIf unit = 1 Then
            For i = 0 To 7
                If HgPosition(i) > 0 Then
                    HgPosition(i) = MM2HG(HgPosition(i) - 1)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds all eight shelf and type lists for the selected machine and checks the stored
    ''' shelves against them, returning error bits. In mode 1 each fault is corrected and checking
    ''' goes on; in any other mode the first failed check returns at once, before the selections and
    ''' type lists are set. Unit picks heights (0) or millimetres (1), and MaxHg is the machine's
    ''' top height.
    ''' </summary>
    Private Function InitEbenen(ByVal unit As Integer, ByVal MaxHg As Byte, ByVal mode As Byte) As Byte
        Dim i, co, cm As Integer
        Dim Result As Byte = 0

        ' cm is the top height in millimetres, the last entry of the millimetre list.
        cm = HG2MM(MaxHg)
        ' initialize ebene
        cbxEbene1.Items.Clear()
        cbxEbene2.Items.Clear()
        cbxEbene3.Items.Clear()
        cbxEbene4.Items.Clear()
        cbxEbene5.Items.Clear()
        cbxEbene6.Items.Clear()
        cbxEbene7.Items.Clear()
        cbxEbene8.Items.Clear()
        cbxEbene1.Items.Add("---")
        cbxEbene2.Items.Add("---")
        cbxEbene3.Items.Add("---")
        cbxEbene4.Items.Add("---")
        cbxEbene5.Items.Add("---")
        cbxEbene6.Items.Add("---")
        cbxEbene7.Items.Add("---")
        cbxEbene8.Items.Add("---")
        ' co is the highest valid list index: MaxHg in heights (items "---", 1 to MaxHg) and cm +
        ' 1 in millimetres (items "---", 0 to cm). MaxHg = 20 in heights gives 21 items and co =
        ' 20.
        If unit = 0 Then
            co = MaxHg
            For i = 1 To MaxHg
                cbxEbene1.Items.Add(i)
                cbxEbene2.Items.Add(i)
                cbxEbene3.Items.Add(i)
                cbxEbene4.Items.Add(i)
                cbxEbene5.Items.Add(i)
                cbxEbene6.Items.Add(i)
                cbxEbene7.Items.Add(i)
                cbxEbene8.Items.Add(i)
            Next i
        Else
            co = cm + 1
            For i = 0 To cm
                cbxEbene1.Items.Add(i)
                cbxEbene2.Items.Add(i)
                cbxEbene3.Items.Add(i)
                cbxEbene4.Items.Add(i)
                cbxEbene5.Items.Add(i)
                cbxEbene6.Items.Add(i)
                cbxEbene7.Items.Add(i)
                cbxEbene8.Items.Add(i)
            Next i
        End If
        ' test shelf positions
        For i = 0 To 7
            ' A position past the list end is flagged; in repair mode it is set to MaxHg, so 25
            ' becomes 20 when MaxHg is 20.
            If (HgPosition(i) > co) Then
                Result = Result Or CFG_ERROR_POSITION
                If mode = 1 Then
                    HgPosition(i) = MaxHg
                Else
                    Return Result
                End If
            End If
        Next i

        For i = 0 To 7
            ' positiontype_invalid is True when a type 1 to 3 sits above height 99; in mode 1
            ' that shelf's type is reset to 0.
            If positiontype_invalid(HgPosition(i), HgConfig And &H1, HgFachType(i)) Then
                Result = Result Or CFG_ERROR_POSITIONTYPE
                If (mode = 1) Then
                    HgFachType(i) = 0
                Else
                    Return Result
                End If
            End If
        Next i

        ' initialize index fachtype for index machine name
        For i = 0 To 255
            ' The whole table is zeroed first so codes from a previously selected machine cannot
            ' survive; then each offered code maps to its list index, a repeated code keeping its
            ' last index.
            IndexFachType(i) = 0
        Next i
        For i = 0 To Automaten(Automat).FachTypes.Length - 1
            IndexFachType(Automaten(Automat).FachTypes(i)) = i
        Next i

        ' test fachtyp
        For i = 0 To 7
            If HgFachType(i) <> 0 Then
                ' A nonzero code whose table entry is 0 counts as not offered by this machine and,
                ' in repair mode, is reset to 0.
                If IndexFachType(HgFachType(i)) = 0 Then
                    Result = Result Or CFG_ERROR_FACHTYPE
                    If mode = 1 Then
                        HgFachType(i) = 0
                    Else
                        Return Result
                    End If
                End If
            End If
        Next i

        ' for lazzy people
        cbxEbene1.SelectedIndex = HgPosition(0)
        ' Stored positions serve directly as list indices; the check above keeps them at or below
        ' co. Each assignment raises the matching SelectedIndexChanged handler, which writes the
        ' same value back to HgPosition.
        cbxEbene2.SelectedIndex = HgPosition(1)
        cbxEbene3.SelectedIndex = HgPosition(2)
        cbxEbene4.SelectedIndex = HgPosition(3)
        cbxEbene5.SelectedIndex = HgPosition(4)
        cbxEbene6.SelectedIndex = HgPosition(5)
        cbxEbene7.SelectedIndex = HgPosition(6)
        cbxEbene8.SelectedIndex = HgPosition(7)

        ' initialize shelf types
        cbxTyp1.Items.Clear()
        ' Type lists are filled in FachTypes order so that a combo-box index equals an index into
        ' FachTypes; that lets IndexFachType pick the entry below and lets SaveEbenen map an index
        ' back to a code.
        cbxTyp2.Items.Clear()
        cbxTyp3.Items.Clear()
        cbxTyp4.Items.Clear()
        cbxTyp5.Items.Clear()
        cbxTyp6.Items.Clear()
        cbxTyp7.Items.Clear()
        cbxTyp8.Items.Clear()
        For i = 0 To Automaten(Automat).FachTypes.Length - 1
            cbxTyp1.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
            cbxTyp2.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
            cbxTyp3.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
            cbxTyp4.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
            cbxTyp5.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
            cbxTyp6.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
            cbxTyp7.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
            cbxTyp8.Items.Add(strFachTypes(Automaten(Automat).FachTypes(i)))
        Next i
        ' test for default types index
        cbxTyp1.SelectedIndex = IndexFachType(HgFachType(0))
        ' A code the machine does not offer looks up 0 and selects the first entry.
        cbxTyp2.SelectedIndex = IndexFachType(HgFachType(1))
        cbxTyp3.SelectedIndex = IndexFachType(HgFachType(2))
        cbxTyp4.SelectedIndex = IndexFachType(HgFachType(3))
        cbxTyp5.SelectedIndex = IndexFachType(HgFachType(4))
        cbxTyp6.SelectedIndex = IndexFachType(HgFachType(5))
        cbxTyp7.SelectedIndex = IndexFachType(HgFachType(6))
        cbxTyp8.SelectedIndex = IndexFachType(HgFachType(7))

        Return Result
    End Function

    ''' <summary>
    ''' Copies the dialog's choices into the public fields: the selected machine's code, the unit
    ''' bit, the eight position indices and, through FachTypes, the eight type codes. HgConfig bits
    ''' other than bit 0 stay as they are.
    ''' </summary>
    Private Sub SaveEbenen() ' save configuration
        HgAutomat = Automaten(Automat).HgAutomat
        HgConfig = HgConfig And Not &H1 ' remove unit
        HgConfig = HgConfig Or (cbxUnit.SelectedIndex And &H1)
        HgPosition(0) = cbxEbene1.SelectedIndex
        HgPosition(1) = cbxEbene2.SelectedIndex
        HgPosition(2) = cbxEbene3.SelectedIndex
        HgPosition(3) = cbxEbene4.SelectedIndex
        HgPosition(4) = cbxEbene5.SelectedIndex
        HgPosition(5) = cbxEbene6.SelectedIndex
        HgPosition(6) = cbxEbene7.SelectedIndex
        HgPosition(7) = cbxEbene8.SelectedIndex

        HgFachType(0) = Automaten(Automat).FachTypes(cbxTyp1.SelectedIndex)
        HgFachType(1) = Automaten(Automat).FachTypes(cbxTyp2.SelectedIndex)
        HgFachType(2) = Automaten(Automat).FachTypes(cbxTyp3.SelectedIndex)
        HgFachType(3) = Automaten(Automat).FachTypes(cbxTyp4.SelectedIndex)
        HgFachType(4) = Automaten(Automat).FachTypes(cbxTyp5.SelectedIndex)
        HgFachType(5) = Automaten(Automat).FachTypes(cbxTyp6.SelectedIndex)
        HgFachType(6) = Automaten(Automat).FachTypes(cbxTyp7.SelectedIndex)
        HgFachType(7) = Automaten(Automat).FachTypes(cbxTyp8.SelectedIndex)
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Only shelves, machine and unit are copied here; offsets, scales and the new-arm bit are
        ' already in their fields because their handlers update them on every change.
        SaveEbenen()
    End Sub

    Private Sub cbxEbene1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene1.SelectedIndexChanged
        ' Keeps HgPosition in step with the list, so the type validators test the shelf's current
        ' position.
        HgPosition(0) = cbxEbene1.SelectedIndex
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box: the typed text becomes a list index, and cancelling keeps
    ''' focus here while it is invalid or would place a type 1 to 3 shelf above height 99. A valid
    ''' entry is selected, which updates HgPosition through SelectedIndexChanged.
    ''' </summary>
    Private Sub cbxEbene1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene1.Validating
        Dim Result As Integer = ebene_validate(cbxEbene1.Text.Trim, cbxEbene1.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(0)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene1.SelectedIndex Then cbxEbene1.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxEbene2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene2.SelectedIndexChanged
        HgPosition(1) = cbxEbene2.SelectedIndex
    End Sub

    Private Sub cbxEbene2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene2.Validating
        ' Same checks as for shelf 1, against HgFachType(1).
        Dim Result As Integer = ebene_validate(cbxEbene2.Text.Trim, cbxEbene2.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(1)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene2.SelectedIndex Then cbxEbene2.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxEbene3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene3.SelectedIndexChanged
        HgPosition(2) = cbxEbene3.SelectedIndex
    End Sub

    Private Sub cbxEbene3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene3.Validating
        ' Same checks as for shelf 1, against HgFachType(2).
        Dim Result As Integer = ebene_validate(cbxEbene3.Text.Trim, cbxEbene3.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(2)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene3.SelectedIndex Then cbxEbene3.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxEbene4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene4.SelectedIndexChanged
        HgPosition(3) = cbxEbene4.SelectedIndex
    End Sub

    Private Sub cbxEbene4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene4.Validating
        ' Same checks as for shelf 1, against HgFachType(3).
        Dim Result As Integer = ebene_validate(cbxEbene4.Text.Trim, cbxEbene4.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(3)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene4.SelectedIndex Then cbxEbene4.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxEbene5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene5.SelectedIndexChanged
        HgPosition(4) = cbxEbene5.SelectedIndex
    End Sub

    Private Sub cbxEbene5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene5.Validating
        ' Same checks as for shelf 1, against HgFachType(4).
        Dim Result As Integer = ebene_validate(cbxEbene5.Text.Trim, cbxEbene5.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(4)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene5.SelectedIndex Then cbxEbene5.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxEbene6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene6.SelectedIndexChanged
        HgPosition(5) = cbxEbene6.SelectedIndex
    End Sub

    Private Sub cbxEbene6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene6.Validating
        ' Same checks as for shelf 1, against HgFachType(5).
        Dim Result As Integer = ebene_validate(cbxEbene6.Text.Trim, cbxEbene6.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(5)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene6.SelectedIndex Then cbxEbene6.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxEbene7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene7.SelectedIndexChanged
        HgPosition(6) = cbxEbene7.SelectedIndex
    End Sub

    Private Sub cbxEbene7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene7.Validating
        ' Same checks as for shelf 1, against HgFachType(6).
        Dim Result As Integer = ebene_validate(cbxEbene7.Text.Trim, cbxEbene7.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(6)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene7.SelectedIndex Then cbxEbene7.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxEbene8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxEbene8.SelectedIndexChanged
        HgPosition(7) = cbxEbene8.SelectedIndex
    End Sub

    Private Sub cbxEbene8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxEbene8.Validating
        ' Same checks as for shelf 1, against HgFachType(7).
        Dim Result As Integer = ebene_validate(cbxEbene8.Text.Trim, cbxEbene8.Items.Count, HgConfig And &H1)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(Result, HgConfig And &H1, HgFachType(7)) Then
            e.Cancel = True
        Else ' ok
            If Result <> cbxEbene8.SelectedIndex Then cbxEbene8.SelectedIndex = Result
        End If
    End Sub

    ''' <summary>
    ''' Raising the stored offset by one lowers the displayed value, its negative, by one: with
    ''' CORRX = 10, HgXOffset 0 becomes 1, the index becomes 11 and the box reads -1. The guard
    ''' stops at CORRX.
    ''' </summary>
    Private Sub btXMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btXMinus.Click
        If HgXOffset < CORRX Then ' allow decrement
            HgXOffset += 1
            cbxXOffset.SelectedIndex = HgXOffset + CORRX
            tbXmm.Text = -HgXOffset * DELTAX
        End If
    End Sub

    ''' <summary>
    ''' Lowering the stored offset raises the displayed value by one; the guard stops at -CORRX.
    ''' </summary>
    Private Sub btXPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btXPlus.Click
        If HgXOffset > -CORRX Then ' allow increment
            HgXOffset -= 1
            cbxXOffset.SelectedIndex = HgXOffset + CORRX
            tbXmm.Text = -HgXOffset * DELTAX
        End If
    End Sub

    Private Sub cbxXOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxXOffset.SelectedIndexChanged
        ' Inverts the index mapping: index 13 with CORRX = 10 gives HgXOffset = 3, shown as -3 and
        ' -3 * DELTAX millimetres.
        HgXOffset = cbxXOffset.SelectedIndex - CORRX
        tbXmm.Text = -HgXOffset * DELTAX
    End Sub

    ''' <summary>
    ''' On Enter the typed text is taken as the displayed value: it is clamped to ±CORRX, selected
    ''' at index CORRX - value and stored negated. Typing 4 with CORRX = 10 selects index 6 and sets
    ''' HgXOffset to -4. Out-of-range input is clamped without notice and non-numeric text is
    ''' ignored.
    ''' </summary>
    Public Sub cbxXOffset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbxXOffset.KeyPress
        ' number check
        Dim Result As Integer
        If e.KeyChar = Chr(13) Then
            If offset_validate(cbxXOffset.Text.Trim(), Result) Then
                If Result < -CORRX Then
                    Result = -CORRX
                ElseIf Result > CORRX Then
                    Result = CORRX
                End If
                cbxXOffset.SelectedIndex = CORRX - Result
                HgXOffset = -Result
                tbXmm.Text = -HgXOffset * DELTAX
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parsing when focus leaves, but out-of-range input is clamped and the event cancelled,
    ''' so focus stays on the box now showing the limit; non-numeric text also keeps focus.
    ''' </summary>
    Private Sub cbxXOffset_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxXOffset.Validating
        ' reject bad input
        Dim Result As Integer
        If offset_validate(cbxXOffset.Text.Trim(), Result) Then
            If Result < -CORRX Then
                Result = -CORRX
                e.Cancel = True
            ElseIf Result > CORRX Then
                Result = CORRX
                e.Cancel = True
            End If
            cbxXOffset.SelectedIndex = CORRX - Result
            HgXOffset = -Result
            tbXmm.Text = -HgXOffset * DELTAX
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same stepping as btXMinus for Y, bounded by CORRY.
    ''' </summary>
    Private Sub btYMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btYMinus.Click
        If HgYOffset < CORRY Then ' allow decrement
            HgYOffset += 1
            cbxYOffset.SelectedIndex = HgYOffset + CORRY
            tbYmm.Text = -HgYOffset * DELTAY
        End If
    End Sub

    ''' <summary>
    ''' Lowers the stored Y offset, raising the shown value, down to -CORRY.
    ''' </summary>
    Private Sub btYPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btYPlus.Click
        If HgYOffset > -CORRY Then ' allow increment
            HgYOffset -= 1
            cbxYOffset.SelectedIndex = HgYOffset + CORRY
            tbYmm.Text = -HgYOffset * DELTAY
        End If
    End Sub

    Private Sub cbxYOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxYOffset.SelectedIndexChanged
        ' Index minus CORRY is the stored Y offset; the text shows its negative in millimetres.
        HgYOffset = cbxYOffset.SelectedIndex - CORRY
        tbYmm.Text = -HgYOffset * DELTAY
    End Sub

    ''' <summary>
    ''' Enter handling as for X: clamp to ±CORRY, select CORRY - value, store negated.
    ''' </summary>
    Public Sub cbxYOffset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbxYOffset.KeyPress
        ' number check
        Dim Result As Integer
        If e.KeyChar = Chr(13) Then
            If offset_validate(cbxYOffset.Text.Trim(), Result) Then
                If Result < -CORRY Then
                    Result = -CORRY
                ElseIf Result > CORRY Then
                    Result = CORRY
                End If
                cbxYOffset.SelectedIndex = CORRY - Result
                HgYOffset = -Result
                tbYmm.Text = -HgYOffset * DELTAY
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus-leave check as for X, bounded by CORRY.
    ''' </summary>
    Private Sub cbxYOffset_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxYOffset.Validating
        ' reject bad input
        Dim Result As Integer
        If offset_validate(cbxYOffset.Text.Trim(), Result) Then
            If Result < -CORRY Then
                Result = -CORRY
                e.Cancel = True
            ElseIf Result > CORRY Then
                Result = CORRY
                e.Cancel = True
            End If
            cbxYOffset.SelectedIndex = CORRY - Result
            HgYOffset = -Result
            tbYmm.Text = -HgYOffset * DELTAY
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Output offsets step like the plain offsets: minus raises the stored value and lowers the
    ''' shown one, up to CORRX.
    ''' </summary>
    Private Sub btXAMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btXAMinus.Click
        If HgXOffsetAusgabe < CORRX Then ' allow decrement
            HgXOffsetAusgabe += 1
            cbxXOffsetAusgabe.SelectedIndex = HgXOffsetAusgabe + CORRX
            tbXAmm.Text = -HgXOffsetAusgabe * DELTAX
        End If
    End Sub

    ''' <summary>
    ''' Lowers the stored output offset, raising the shown value, down to -CORRX.
    ''' </summary>
    Private Sub btXAPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btXAPlus.Click
        If HgXOffsetAusgabe > -CORRX Then ' allow increment
            HgXOffsetAusgabe -= 1
            cbxXOffsetAusgabe.SelectedIndex = HgXOffsetAusgabe + CORRX
            tbXAmm.Text = -HgXOffsetAusgabe * DELTAX
        End If
    End Sub

    Private Sub cbxXOffsetAusgabe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxXOffsetAusgabe.SelectedIndexChanged
        ' Index minus CORRX gives the stored output offset; the text shows its negative times
        ' DELTAX.
        HgXOffsetAusgabe = cbxXOffsetAusgabe.SelectedIndex - CORRX
        tbXAmm.Text = -HgXOffsetAusgabe * DELTAX
    End Sub

    ''' <summary>
    ''' Enter: clamp to ±CORRX, select CORRX - value and store it negated, as for cbxXOffset.
    ''' </summary>
    Public Sub cbxXOffsetAusgabe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbxXOffsetAusgabe.KeyPress
        ' number check
        Dim Result As Integer
        If e.KeyChar = Chr(13) Then
            If offset_validate(cbxXOffsetAusgabe.Text.Trim(), Result) Then
                If Result < -CORRX Then
                    Result = -CORRX
                ElseIf Result > CORRX Then
                    Result = CORRX
                End If
                cbxXOffsetAusgabe.SelectedIndex = CORRX - Result
                HgXOffsetAusgabe = -Result
                tbXAmm.Text = -HgXOffsetAusgabe * DELTAX
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels on out-of-range or non-numeric text, keeping focus until an in-range value is
    ''' accepted.
    ''' </summary>
    Private Sub cbxXOffsetAusgabe_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxXOffsetAusgabe.Validating
        ' reject bad input
        Dim Result As Integer
        If offset_validate(cbxXOffsetAusgabe.Text.Trim(), Result) Then
            If Result < -CORRX Then
                Result = -CORRX
                e.Cancel = True
            ElseIf Result > CORRX Then
                Result = CORRX
                e.Cancel = True
            End If
            cbxXOffsetAusgabe.SelectedIndex = CORRX - Result
            HgXOffsetAusgabe = -Result
            tbXAmm.Text = -HgXOffsetAusgabe * DELTAX
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same stepping for the Y output offset, bounded by CORRY.
    ''' </summary>
    Private Sub btYAMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btYAMinus.Click
        If HgYOffsetAusgabe < CORRY Then ' allow decrement
            HgYOffsetAusgabe += 1
            cbxYOffsetAusgabe.SelectedIndex = HgYOffsetAusgabe + CORRY
            tbYAmm.Text = -HgYOffsetAusgabe * DELTAY
        End If
    End Sub

    Private Sub btYAPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btYAPlus.Click
        If HgYOffsetAusgabe > -CORRY Then ' allow increment
            HgYOffsetAusgabe -= 1
            cbxYOffsetAusgabe.SelectedIndex = HgYOffsetAusgabe + CORRY
            tbYAmm.Text = -HgYOffsetAusgabe * DELTAY
        End If
    End Sub

    Private Sub cbxYOffsetAusgabe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxYOffsetAusgabe.SelectedIndexChanged
        ' Index minus CORRY gives the stored Y output offset; the text shows its negative times
        ' DELTAY.
        HgYOffsetAusgabe = cbxYOffsetAusgabe.SelectedIndex - CORRY
        tbYAmm.Text = -HgYOffsetAusgabe * DELTAY
    End Sub

    ''' <summary>
    ''' Enter: clamp to ±CORRY, select CORRY - value and store it negated.
    ''' </summary>
    Public Sub cbxYOffsetAusgabe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbxYOffsetAusgabe.KeyPress
        ' number check
        Dim Result As Integer
        If e.KeyChar = Chr(13) Then
            If offset_validate(cbxYOffsetAusgabe.Text.Trim(), Result) Then
                If Result < -CORRY Then
                    Result = -CORRY
                ElseIf Result > CORRY Then
                    Result = CORRY
                End If
                cbxYOffsetAusgabe.SelectedIndex = CORRY - Result
                HgYOffsetAusgabe = -Result
                tbYAmm.Text = -HgYOffsetAusgabe * DELTAY
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels on out-of-range or non-numeric text, as for the X output offset.
    ''' </summary>
    Private Sub cbxYOffsetAusgabe_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxYOffsetAusgabe.Validating
        ' reject bad input
        Dim Result As Integer
        If offset_validate(cbxYOffsetAusgabe.Text.Trim(), Result) Then
            If Result < -CORRY Then
                Result = -CORRY
                e.Cancel = True
            ElseIf Result > CORRY Then
                Result = CORRY
                e.Cancel = True
            End If
            cbxYOffsetAusgabe.SelectedIndex = CORRY - Result
            HgYOffsetAusgabe = -Result
            tbYAmm.Text = -HgYOffsetAusgabe * DELTAY
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub cbxTyp1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp1.SelectedIndexChanged
        ' Turns the list index into a type code through FachTypes, which works because InitEbenen
        ' filled the list in that order.
        HgFachType(0) = Automaten(Automat).FachTypes(cbxTyp1.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Matches typed text by name prefix; cancels when nothing matches or when the found type is 1
    ''' to 3 and shelf 1 sits above height 99, otherwise selects the match, which stores its code
    ''' through SelectedIndexChanged.
    ''' </summary>
    Private Sub cbxTyp1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp1.Validating
        Dim Result As Integer = typ_validate(cbxTyp1.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(0), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp1.SelectedIndex Then cbxTyp1.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp1_Validating_ori(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Result As Integer = typ_validate(cbxTyp1.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        Else
            If Result <> cbxTyp1.SelectedIndex Then cbxTyp1.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp2.SelectedIndexChanged
        HgFachType(1) = Automaten(Automat).FachTypes(cbxTyp2.SelectedIndex)
    End Sub

    Private Sub cbxTyp2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp2.Validating
        ' Same prefix match and position check for shelf 2, using HgPosition(1).
        Dim Result As Integer = typ_validate(cbxTyp2.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(1), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp2.SelectedIndex Then cbxTyp2.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp3.SelectedIndexChanged
        HgFachType(2) = Automaten(Automat).FachTypes(cbxTyp3.SelectedIndex)
    End Sub

    Private Sub cbxTyp3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp3.Validating
        ' Same prefix match and position check for shelf 3, using HgPosition(2).
        Dim Result As Integer = typ_validate(cbxTyp3.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(2), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp3.SelectedIndex Then cbxTyp3.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp4.SelectedIndexChanged
        HgFachType(3) = Automaten(Automat).FachTypes(cbxTyp4.SelectedIndex)
    End Sub

    Private Sub cbxTyp4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp4.Validating
        ' Same prefix match and position check for shelf 4, using HgPosition(3).
        Dim Result As Integer = typ_validate(cbxTyp4.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(3), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp4.SelectedIndex Then cbxTyp4.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp5.SelectedIndexChanged
        HgFachType(4) = Automaten(Automat).FachTypes(cbxTyp5.SelectedIndex)
    End Sub

    Private Sub cbxTyp5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp5.Validating
        ' Same prefix match and position check for shelf 5, using HgPosition(4).
        Dim Result As Integer = typ_validate(cbxTyp5.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(4), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp5.SelectedIndex Then cbxTyp5.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp6.SelectedIndexChanged
        HgFachType(5) = Automaten(Automat).FachTypes(cbxTyp6.SelectedIndex)
    End Sub

    Private Sub cbxTyp6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp6.Validating
        ' Same prefix match and position check for shelf 6, using HgPosition(5).
        Dim Result As Integer = typ_validate(cbxTyp6.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(5), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp6.SelectedIndex Then cbxTyp6.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp7.SelectedIndexChanged
        HgFachType(6) = Automaten(Automat).FachTypes(cbxTyp7.SelectedIndex)
    End Sub

    Private Sub cbxTyp7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp7.Validating
        ' Same prefix match and position check for shelf 7, using HgPosition(6).
        Dim Result As Integer = typ_validate(cbxTyp7.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(6), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp7.SelectedIndex Then cbxTyp7.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbxTyp8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTyp8.SelectedIndexChanged
        HgFachType(7) = Automaten(Automat).FachTypes(cbxTyp8.SelectedIndex)
    End Sub

    Private Sub cbxTyp8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxTyp8.Validating
        ' Same prefix match and position check for shelf 8, using HgPosition(7).
        Dim Result As Integer = typ_validate(cbxTyp8.Text.Trim, Automaten(Automat).FachTypes)
        If Result = -1 Then ' invalid data
            e.Cancel = True
        ElseIf positiontype_invalid(HgPosition(7), HgConfig And &H1, Automaten(Automat).FachTypes(Result)) Then
            e.Cancel = True
        Else
            If Result <> cbxTyp8.SelectedIndex Then cbxTyp8.SelectedIndex = Result
        End If
    End Sub

    Private Sub cbConfigNewArm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbConfigNewArm.CheckedChanged
        ' Only bit 7 of HgConfig is touched; the unit bit and all others stay.
        If cbConfigNewArm.Checked Then
            HgConfig = HgConfig Or &H80 ' newarm type = 1
        Else
            HgConfig = HgConfig And Not &H80 ' newarm type = 0
        End If
    End Sub

    Private Sub cbxAutomat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxAutomat.SelectedIndexChanged
        Dim Result As Byte
        ' Acts only on user changes, since load selects the machine itself. Rebuilding in repair
        ' mode resets positions above the new machine's top and types it does not offer; only the
        ' type error gets a message, so clamped positions change without notice.
        If cbxAutomat.Focused Then
            Automat = cbxAutomat.SelectedIndex
            ' initialize ebene and fachtype
            Result = InitEbenen(HgConfig And &H1, Automaten(Automat).MaxHg, 1)
            If ((Result And CFG_ERROR_FACHTYPE) <> 0) Then MsgBox(strFachTypeInvalid)
        End If
    End Sub

    ''' <summary>
    ''' Scale buttons act on the shown value: minus lowers HgXScale by one and the box, whose index
    ''' is CORRX - HgXScale, shows it unchanged; with CORRX = 10, scale 0 becomes -1 at index 11.
    ''' </summary>
    Private Sub btXSMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btXSMinus.Click
        If HgXScale > -CORRX Then ' allow decrement
            HgXScale -= 1
            cbxXScale.SelectedIndex = -HgXScale + CORRX
            tbXSmm.Text = HgXScale * DELTAX
        End If
    End Sub

    ''' <summary>
    ''' Raises the X scale by one, up to CORRX.
    ''' </summary>
    Private Sub btXSPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btXSPlus.Click
        If HgXScale < CORRX Then ' allow increment
            HgXScale += 1
            cbxXScale.SelectedIndex = -HgXScale + CORRX
            tbXSmm.Text = HgXScale * DELTAX
        End If
    End Sub

    Private Sub cbxXScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxXScale.SelectedIndexChanged
        ' Index 7 with CORRX = 10 gives HgXScale = 3, shown as 3 and 3 * DELTAX millimetres,
        ' without the sign flip the offsets use.
        HgXScale = -cbxXScale.SelectedIndex + CORRX
        tbXSmm.Text = HgXScale * DELTAX
    End Sub

    ''' <summary>
    ''' Enter: the typed value is clamped to ±CORRX and stored as is, selected at CORRX - value.
    ''' </summary>
    Public Sub cbxXScale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbxXScale.KeyPress
        ' number check
        Dim Result As Integer
        If e.KeyChar = Chr(13) Then
            If offset_validate(cbxXScale.Text.Trim(), Result) Then
                If Result < -CORRX Then
                    Result = -CORRX
                ElseIf Result > CORRX Then
                    Result = CORRX
                End If
                cbxXScale.SelectedIndex = CORRX - Result
                HgXScale = Result
                tbXSmm.Text = HgXScale * DELTAX
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus-leave check: clamps and cancels when out of range, cancels on non-numeric text.
    ''' </summary>
    Private Sub cbxXscale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxXScale.Validating
        ' reject bad input
        Dim Result As Integer
        If offset_validate(cbxXScale.Text.Trim(), Result) Then
            If Result < -CORRX Then
                Result = -CORRX
                e.Cancel = True
            ElseIf Result > CORRX Then
                Result = CORRX
                e.Cancel = True
            End If
            cbxXScale.SelectedIndex = CORRX - Result
            HgXScale = Result
            tbXSmm.Text = HgXScale * DELTAX
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Lowers the Y scale by one, down to -CORRY, shown unnegated.
    ''' </summary>
    Private Sub btYSMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btYSMinus.Click
        If HgYScale > -CORRY Then ' allow decrement
            HgYScale -= 1
            cbxYScale.SelectedIndex = -HgYScale + CORRY
            tbYSmm.Text = HgYScale * DELTAY
        End If
    End Sub

    ''' <summary>
    ''' Raises the Y scale by one, up to CORRY.
    ''' </summary>
    Private Sub btYSPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btYSPlus.Click
        If HgYScale < CORRY Then ' allow increment
            HgYScale += 1
            cbxYScale.SelectedIndex = -HgYScale + CORRY
            tbYSmm.Text = HgYScale * DELTAY
        End If
    End Sub

    Private Sub cbxYScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxYScale.SelectedIndexChanged
        ' Index CORRY - HgYScale inverted; the text shows HgYScale * DELTAY.
        HgYScale = -cbxYScale.SelectedIndex + CORRY
        tbYSmm.Text = HgYScale * DELTAY
    End Sub

    ''' <summary>
    ''' Enter: clamp to ±CORRY and store the typed value unnegated.
    ''' </summary>
    Public Sub cbxYScale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbxYScale.KeyPress
        ' number check
        Dim Result As Integer
        If e.KeyChar = Chr(13) Then
            If offset_validate(cbxYScale.Text.Trim(), Result) Then
                If Result < -CORRY Then
                    Result = -CORRY
                ElseIf Result > CORRY Then
                    Result = CORRY
                End If
                cbxYScale.SelectedIndex = CORRY - Result
                HgYScale = Result
                tbYSmm.Text = HgYScale * DELTAY
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus-leave check for the Y scale, bounded by CORRY.
    ''' </summary>
    Private Sub cbxYScale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbxYScale.Validating
        ' reject bad input
        Dim Result As Integer
        If offset_validate(cbxYScale.Text.Trim(), Result) Then
            If Result < -CORRY Then
                Result = -CORRY
                e.Cancel = True
            ElseIf Result > CORRY Then
                Result = CORRY
                e.Cancel = True
            End If
            cbxYScale.SelectedIndex = CORRY - Result
            HgYScale = Result
            tbYSmm.Text = HgYScale * DELTAY
        Else
            e.Cancel = True
        End If
    End Sub

End Class
