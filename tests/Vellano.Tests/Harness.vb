Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as Form1.Main runs it, on a thread of its own, against the controller's
''' stand-in (stubs/Melbevik) on a loopback port with an EEPROM image that the test prepares.
''' Message boxes are answered (AnswerWith) and their texts kept in Messages.
''' </summary>
Public Class App
    Implements IDisposable

    Public Shared ReadOnly Dir As String = Path.GetDirectoryName(GetType(App).Assembly.Location)
    Public ReadOnly Image As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".eeprom")
    Public ReadOnly Messages As New List(Of String)
    Public AnswerWith As DialogResult = DialogResult.OK
    Public Form As Form1
    Private stub As Process
    Private uiThread As Thread
    Private pending As IAsyncResult

    ''' <summary>An image as the stand-in makes a new one: erased but for HW config and log pointer.</summary>
    Public Shared Function FreshImage(ByVal automat As Byte, ByVal config As Byte) As Byte()
        Dim e(2047) As Byte
        For i As Integer = 0 To 2047
            e(i) = &HFF
        Next
        For i As Integer = 464 To 479
            e(i) = 0
        Next
        e(464) = automat
        e(465) = config
        e(960) = 4
        e(961) = 0
        Return e
    End Function

    Public Function ReadImage() As Byte()
        Return File.ReadAllBytes(Image)
    End Function

    ''' <summary>Starts the stand-in (with the image written before, if any) and points COM1 at it.</summary>
    Public Sub StartStub(Optional ByVal args As String = "")
        Dim port As Integer = FreePort()
        Dim psi As New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}"" {3}", Path.Combine(Dir, "Melbevik.exe"), port, Image, args))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        stub = Process.Start(psi)
        stub.StandardOutput.ReadLine()
        Environment.SetEnvironmentVariable("VELLANO_COM1", "127.0.0.1:" & port)
    End Sub

    Public Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Starts the program in user mode with the given language saved.</summary>
    Public Sub Start(Optional ByVal language As Integer = 2)
        If language > 0 Then
            savesetting("Language", language.ToString)
        End If
        TestPassWort("")
        uiThread = New Thread(Sub()
                                  ' the form is looked up on its own thread, once it pumps messages
                                  AddHandler Application.Idle, AddressOf FindForm
                                  Try
                                      Form1.Main()
                                  Catch ex As Exception
                                      Messages.Add(ex.ToString)
                                  End Try
                                  RemoveHandler Application.Idle, AddressOf FindForm
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do While Form Is Nothing
            If DateTime.Now > deadline Or Not uiThread.IsAlive Then
                Throw New TimeoutException("Form1 did not open " & String.Join(" | ", Messages))
            End If
            Thread.Sleep(50)
        Loop
    End Sub

    Private Sub FindForm(ByVal sender As Object, ByVal e As EventArgs)
        If Form Is Nothing Then
            Form = Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) f.Visible)
        End If
    End Sub

    ''' <summary>Starts the stand-in (with a prepared image, if any) and the program, and connects.</summary>
    Public Sub StartConnected(Optional ByVal args As String = "", Optional ByVal prepared As Byte() = Nothing)
        If prepared IsNot Nothing Then
            File.WriteAllBytes(Image, prepared)
        End If
        StartStub(args)
        Start()
        Connect()
    End Sub

    ''' <summary>Connects through the port box (COM1 is its second entry).</summary>
    Public Sub Connect()
        Run(Sub() Form.cbxPort.SelectedIndex = 1)
    End Sub

    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return DirectCast(Form.Invoke(f), T)
    End Function

    Public Sub Ui(ByVal a As Action)
        Form.Invoke(a)
    End Sub

    ''' <summary>Starts an action on the form's thread that may open dialogs, and returns at once.</summary>
    Public Sub Begin(ByVal a As Action)
        pending = Form.BeginInvoke(a)
    End Sub

    ''' <summary>Waits until the begun action has returned, answering message boxes.</summary>
    Public Sub Finish()
        Pump(Function() pending.IsCompleted)
    End Sub

    ''' <summary>Starts an action on the form's thread without waiting (a click inside a dialog).</summary>
    Public Function Press(ByVal a As Action) As IAsyncResult
        Return Form.BeginInvoke(a)
    End Function

    Public Sub Wait(ByVal r As IAsyncResult)
        Pump(Function() r.IsCompleted)
    End Sub

    ''' <summary>Waits until a condition on the form's thread holds, answering message boxes.</summary>
    Public Sub Await(ByVal condition As Func(Of Boolean))
        Pump(Function() Ui(condition))
    End Sub

    ''' <summary>Runs an action on the form's thread, answering message boxes until it returns.</summary>
    Public Sub Run(ByVal a As Action)
        Wait(Press(a))
    End Sub

    ''' <summary>Waits for a visible dialog of type T, answering message boxes meanwhile.</summary>
    Public Function Dialog(Of T As Form)() As T
        Dim d As T = Nothing
        Pump(Function()
                 d = Ui(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
                 Return d IsNot Nothing
             End Function)
        Return d
    End Function

    ''' <summary>Waits for a visible dialog whose type is named name (the framework's own dialogs).</summary>
    Public Function Dialog(ByVal name As String) As Form
        Dim d As Form = Nothing
        Pump(Function()
                 d = Ui(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible And f.GetType().Name = name))
                 Return d IsNot Nothing
             End Function)
        Return d
    End Function

    ''' <summary>Answers a file dialog with a path, as a person types it and presses Open or Save.</summary>
    Public Sub AnswerFile(ByVal fd As FileDialog, ByVal fileName As String)
        Dialog("DialogForm")
        Ui(Sub()
               Dim t As Type = GetType(FileDialog)
               CType(t.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fd), ComboBox).Text = fileName
           End Sub)
        Press(Sub() CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fd), Button).PerformClick())
    End Sub

    ''' <summary>Goes to a mode through the Mode dialog, as a person types the password.</summary>
    Public Sub SetMode(ByVal password As String)
        Begin(Sub() Form.miMode.PerformClick())
        Dim d As Modus = Dialog(Of Modus)()
        Ui(Sub()
               d.TextBox1.Text = password
               d.Button2.PerformClick()
           End Sub)
        Finish()
    End Sub

    ''' <summary>Opens the form's context menu on a control, as a right click does.</summary>
    Public Sub Popup(ByVal source As Control)
        Ui(Sub()
               GetType(ContextMenu).GetField("src_control", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form.ContextMenu1, source)
               GetType(ContextMenu).GetMethod("OnPopup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.ContextMenu1, New Object() {EventArgs.Empty})
           End Sub)
    End Sub

    Public Function MenuTexts() As List(Of String)
        Return Ui(Function() Form.ContextMenu1.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text).ToList())
    End Function

    ''' <summary>Starts the context menu's entry (by index), which may open dialogs.</summary>
    Public Sub BeginMenu(ByVal index As Integer)
        Begin(Sub() Form.ContextMenu1.MenuItems(index).PerformClick())
    End Sub

    ''' <summary>Configures the list: machine (index in the list), unit (1 millimetres), and shelves
    ''' as pairs of position index and type index.</summary>
    Public Sub Configure(ByVal automat As Integer, ByVal unit As Integer, ByVal ParamArray shelves() As Integer)
        Begin(Sub() Form.miConfigure.PerformClick())
        Dim d As Config = Dialog(Of Config)()
        Ui(Sub()
               d.cbxAutomat.Focus()
               d.cbxAutomat.SelectedIndex = automat
               d.cbxUnit.Focus()
               d.cbxUnit.SelectedIndex = unit
               Dim ebenen() As ComboBox = {d.cbxEbene1, d.cbxEbene2, d.cbxEbene3, d.cbxEbene4, d.cbxEbene5, d.cbxEbene6, d.cbxEbene7, d.cbxEbene8}
               Dim typen() As ComboBox = {d.cbxTyp1, d.cbxTyp2, d.cbxTyp3, d.cbxTyp4, d.cbxTyp5, d.cbxTyp6, d.cbxTyp7, d.cbxTyp8}
               For i As Integer = 0 To shelves.Length \ 2 - 1
                   ebenen(i).SelectedIndex = shelves(2 * i)
                   typen(i).SelectedIndex = shelves(2 * i + 1)
               Next
               d.btOK.PerformClick()
           End Sub)
        Finish()
    End Sub

    ''' <summary>The positions of the list, selection 10 to 99.</summary>
    Public Function List() As Integer(,)
        Return Ui(Function()
                      Dim l(99, 1) As Integer
                      For i As Integer = 10 To 99
                          l(i, 0) = Form.RobList(i).xpos
                          l(i, 1) = Form.RobList(i).ypos
                      Next
                      Return l
                  End Function)
    End Function

    ''' <summary>A position as the stand-in holds it in its image.</summary>
    Public Shared Function Held(ByVal image() As Byte, ByVal sel As Integer) As Integer()
        Dim a As Integer = (sel - 10) * 4
        Return New Integer() {image(a) * 256 + image(a + 1), image(a + 2) * 256 + image(a + 3)}
    End Function

    Private Sub Pump(ByVal done As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
        Do
            If Not uiThread.IsAlive Then
                Throw New InvalidOperationException("the program ended: " & String.Join(" | ", Messages))
            End If
            If done() Then
                Exit Do
            End If
            Ui(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                       If f.Visible And f.GetType().Name = "MessageBoxForm" Then
                           Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                           f.DialogResult = AnswerWith
                       End If
                   Next
               End Sub)
            If DateTime.Now > deadline Then
                Throw New TimeoutException("still waiting; messages: " & String.Join(" | ", Messages))
            End If
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Raises a control's Click as a click of the user does (a check box toggles first).</summary>
    Public Shared Sub Click(ByVal c As Control)
        c.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Closes the program's window and ends the stand-in.</summary>
    Public Sub Close()
        If Form IsNot Nothing AndAlso uiThread.IsAlive AndAlso Form.IsHandleCreated Then
            Press(Sub() Form.Close())
            uiThread.Join(10000)
            Form = Nothing
        End If
        StopStub()
    End Sub

    ''' <summary>Ends the stand-in, as a controller that stops answering.</summary>
    Public Sub StopStub()
        If stub IsNot Nothing AndAlso Not stub.HasExited Then
            stub.Kill()
            stub.WaitForExit()
        End If
        stub = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
        File.Delete(Image)
    End Sub
End Class
