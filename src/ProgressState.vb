' Shows a modeless progress window that the caller prepares with SetUp, giving a title and
' maximum. The abort button and any close attempt only raise AbortFlag, which the caller must
' poll.
Option Strict Off
Option Explicit On 
Public Class ProgressState
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
	End Sub
#Region "Project specific code"
    Public AbortFlag As Boolean = False
    ''' <summary>
    ''' Read once on Load, so set it before SetUp shows the form; values other than 1 or 2 keep the
    ''' designer caption.
    ''' </summary>
    Public Language As Byte
    Public Sub SetUp(ByVal title As String, ByVal maxval As Integer)
        CenterToParent()
        Text = title
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = maxval
        ProgressBar1.Step = 0
        Me.Show()
        Me.Refresh()
    End Sub
#Region "Event Procedure"
    Private Sub btAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAbort.Click
        AbortFlag = True
    End Sub
    Private Sub SetLanguage()
        Select Case Language
            Case 1
                btAbort.Text = "Abbrechen"
            Case 2
                btAbort.Text = "Cancel"
        End Select
    End Sub
    Private Sub ProgressState_Cancel(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        AbortFlag = True
        ' Closing is always cancelled, so a close request acts as an abort instead.
        e.Cancel = True
    End Sub
    Private Sub ProgressState_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage()
    End Sub
#End Region
#End Region
End Class
