''' <summary>
''' Lets the user pick a machine from a list that the caller supplies and set three hardware option
''' flags in a modal dialog. On load it localizes the texts, fills the combo box from Automaten,
''' preselects the entry whose HgAutomat matches HWAutomat, and ticks the checkboxes from the HWCfg
''' bits. Save confirms and returns OK, Reset confirms and returns Ignore, so the caller branches on
''' DialogResult.
''' </summary>
Public Class HWConfig
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region


    ''' <summary>
    ''' The caller fills these fields before showing the form and reads HWAutomat and HWCfg back
    ''' afterwards. Bits of HWCfg: 1 new arm, 2 laser, 4 auto-configuration.
    ''' </summary>
    Public Language As Byte
    Public HWAutomat As Integer
    Public HWCfg As Integer
    Public MaxAutomaten As Integer
    Public Automaten() As Form1.strucAutomat
    Public Mode As Integer

#Region " strings "

    Dim strAutomatUnknown As String
    Dim strQueryWriteHWConfig As String
    Dim strQueryResetHWConfig As String

#End Region

#Region " buttons "

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        ' The combo items were added in Automaten order during Load, so the selected index maps
        ' straight back to the array entry.
        HWAutomat = Automaten(cbxAutomat.SelectedIndex).HgAutomat
        ' HWCfg is rebuilt from the checkboxes alone; new arm plus auto-configuration gives
        ' 1 Or 4 = 5.
        HWCfg = 0
        If (cbNewArm.Checked = True) Then
            HWCfg = HWCfg Or 1
        End If
        If (cbLaser.Checked = True) Then
            HWCfg = HWCfg Or 2
        End If
        If (cbAutoConfig.Checked = True) Then
            HWCfg = HWCfg Or 4
        End If
        ' HWAutomat and HWCfg are already overwritten here, so the caller must check DialogResult
        ' before using them.
        If MsgBox(strQueryWriteHWConfig, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReset.Click
        If MsgBox(strQueryResetHWConfig, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' Ignore tells a reset apart from a save (OK) and a cancel; HWAutomat and HWCfg keep
            ' their incoming values here.
            DialogResult = Windows.Forms.DialogResult.Ignore
        End If
    End Sub


#End Region

    Private Sub HWConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer
        SetLanguage()
        cbxAutomat.Items.Clear()
        ' Only the first MaxAutomaten entries are listed, so Automaten must hold at least that
        ' many.
        For i = 0 To MaxAutomaten - 1
            cbxAutomat.Items.Add(Automaten(i).Name)
        Next
        j = -1
        ' The first matching entry wins; any later duplicates of the same ID are ignored.
        For i = 0 To MaxAutomaten - 1
            If Automaten(i).HgAutomat = HWAutomat Then
                j = i
                Exit For
            End If
        Next
        ' An unmatched ID is shown in hex, for example 26 as "1A", and the first entry is
        ' preselected, so saving replaces the unknown ID.
        If j > -1 Then cbxAutomat.SelectedIndex = j Else MsgBox(strAutomatUnknown + String.Format("{0:X2}", HWAutomat)) : cbxAutomat.SelectedIndex = 0
        ' Each bit is tested on its own; HWCfg = 6 ticks laser and auto-configuration but not new
        ' arm.
        If (HWCfg And 1) Then cbNewArm.Checked = True Else cbNewArm.Checked = False
        If (HWCfg And 2) Then cbLaser.Checked = True Else cbLaser.Checked = False
        If (HWCfg And 4) Then cbAutoConfig.Checked = True Else cbAutoConfig.Checked = False
        ' Any Mode other than 1 disables the options group and Reset.
        If Mode = 1 Then
            gbHWConfig.Enabled = True
            btReset.Enabled = True
        Else
            gbHWConfig.Enabled = False
            btReset.Enabled = False
        End If
    End Sub

    Private Sub SetLanguage()
        ' Language 1 is German and 2 is English; any other value leaves the designer texts and the
        ' message strings unassigned.
        Select Case Language
            Case 1 'deutsch
                strAutomatUnknown = "Automat unbekannt : ID = "
                strQueryWriteHWConfig = "HWConfig schreiben ?"
                strQueryResetHWConfig = "HWConfig zurücksetzen ?"
                Me.Text = "HWConfig"
                btSave.Text = "Speichern"
                btCancel.Text = "Abbrechen"
                btReset.Text = "Reset"
                Exit Select
            Case 2 'englisch
                strAutomatUnknown = "Automat unknown : ID = "
                strQueryWriteHWConfig = "Write HWConfig ?"
                strQueryResetHWConfig = "Reset HWConfig ?"
                Me.Text = "HWConfig"
                btSave.Text = "Save"
                btCancel.Text = "Cancel"
                btReset.Text = "Reset"
                Exit Select
        End Select
    End Sub


End Class
