''' <summary>
''' Shows the current mode, user or expert, in the chosen language and takes a password; on OK the
''' text goes to TestPassWort and the dialog closes with OK.
''' </summary>
Public Class Modus

    Public Language As Byte    '1 - Deutsch, 2 - English
    Private strExpertMode As String
    Private strUserMode As String

    Private Sub SetLanguage()
        Select Case Language

            Case 1
                Text = "Modus"
                strUserMode = "Benutzer Modus"
                strExpertMode = "Experten Modus"
                Button2.Text = "Ok"
            Case 2
                Text = "Mode"
                strUserMode = "User mode"
                strExpertMode = "Expert mode"
                Button2.Text = "OK"
        End Select
    End Sub

    Private Sub Modus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage()
        ' Flag_Mode picks which of the two translated strings is shown, so SetLanguage must run
        ' first to fill them.
        If Flag_Mode = True Then
            Label1.Text = strExpertMode
        Else
            Label1.Text = strUserMode
        End If
        TextBox1.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TestPassWort(TextBox1.Text)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
