Imports System.IO

''' <summary>
''' One test a job, through Form1 and its dialogs as the program joins them.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub StartListsPortAndDataFiles()
        Using app As New App
            app.StartStub()
            app.Start(language:=2)
            Assert.Equal("Receive", app.Ui(Function() app.Form.miReceive.Text))
            Assert.Equal("COM1", app.Ui(Function() app.Form.cbxPort.Items(1).ToString))
            Assert.Contains("HW version", app.Ui(Function() app.Form.cbxExpert.Items.Cast(Of String).ToList))
            Assert.Empty(app.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectShowsVersionsAndDisconnects()
        Using app As New App
            app.StartStub("sw=TESTSOFTWARE hw=3.7 pld=2A level=3")
            app.Start()
            app.Connect()
            Assert.Empty(app.Messages)
            Assert.Equal("TESTSOFTWARE", app.Ui(Function() app.Form.tbSoftware.Text.Trim))
            Assert.Equal("3.7", app.Ui(Function() app.Form.tbHW.Text))
            Assert.Equal("2A", app.Ui(Function() app.Form.tbPLD.Text))
            Assert.True(app.Ui(Function() app.Form.miReceive.Enabled))
            app.Run(Sub() app.Form.cbxPort.SelectedIndex = 0)
            Assert.Equal("", app.Ui(Function() app.Form.tbSoftware.Text))
            Assert.False(app.Ui(Function() app.Form.miReceive.Enabled))
        End Using
    End Sub

End Class
