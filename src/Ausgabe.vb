''' <summary>
''' Form that copies the caller-set title and txt into its caption and text box on Load, so set both
''' before showing it.
''' </summary>
Public Class Ausgabe
    Public title, txt As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Ausgabe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = title
        tbAusgabe.Text = txt
    End Sub
End Class
