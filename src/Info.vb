''' <summary>
''' Shows version and build date: the caller sets the public fields, and Load formats them into two
''' labels.
''' </summary>
Public Class Info

    Public Sub New()
        InitializeComponent()
    End Sub

    Public version As Integer
    Public subversion As String
    Public day As Integer
    Public month As Integer
    Public year As Integer


    Private Sub Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim v As Byte
        Dim s As Byte
        ' version holds major * 100 + minor; 305 shows as "3.05", with the minor part in two
        ' digits.
        v = version \ 100
        s = version - (v * 100)


        If subversion = "" Then
            Label2.Text = String.Format("Version {0}.{1:00}", v, s)
        Else
            ' A non-empty subversion marks a test build and is appended directly, for example 305
            ' and "b" give "TestVersion 3.05b".
            Label2.Text = String.Format("TestVersion {0}.{1:00}{2}", v, s, subversion)
        End If
        Label3.Text = String.Format("{0}.{1}.{2}", day, month, year)

    End Sub
End Class
