' A dialog that reads a number: pressing Enter in tbEingabe converts its text with decval into
' value and closes the dialog with OK, and Load shows title as the caption.
Partial Public Class Eingabe
    Public title As String
    Public value As Integer

    Public Sub tbEingabe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbEingabe.KeyPress
        If e.KeyChar = ChrW(&HD) Then
            value = decval(tbEingabe.Text)

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub Eingabe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = title
    End Sub
End Class
