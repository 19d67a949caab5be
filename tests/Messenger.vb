Imports Microsoft.Win32
Imports System.Reflection

' One messenger client runs in the test process: it is started once through the program's own entry
' point on its own UI thread, against the stand-in server from stubs/Server on loopback ports. The
' process has a fresh HOME (see test.sh), so the client starts from a first start.
Public Module Messenger

    Public Const RegistryPath As String = "Software\Soltato\Core Messenger"

    Public Server As Class_Server
    Public Main As Form_Main
    Public StartState As New Dictionary(Of String, Object)
    Public Children As New List(Of Process)

    Private StartLock As New Object

    <System.Runtime.InteropServices.DllImport("libc")>
    Private Sub _exit(ByVal Status As Integer)
    End Sub

    Public ReadOnly Property TestFolder As String
        Get
            Return Path.GetDirectoryName(GetType(Messenger).Assembly.Location)
        End Get
    End Property

    Public Sub Start()
        SyncLock StartLock
            If Main IsNot Nothing Then Exit Sub

            ' The company of stubs/Server/Company.txt, with a free relay port.
            Dim DataFile As String = Path.Combine(Path.GetTempPath(), "Company.txt")
            File.WriteAllText(DataFile, File.ReadAllText(Path.Combine(TestFolder, "Company.txt")).Replace("relay|38001", "relay|" & FreePort()))
            Server = New Class_Server
            Server.Start(FreePort(), DataFile, Path.Combine(Path.GetTempPath(), "MemoFiles"))

            Using Key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryPath)
                Key.SetValue("MessengerServerIP", "127.0.0.1")
                Key.SetValue("MessengerServerPortNo", Server.PortNo)
                Key.SetValue("LoginIDSaveFlag", "True")
                Key.SetValue("LoginID", "kim")
                Key.SetValue("MessengerMainLeft", 20)
                Key.SetValue("MessengerMainTop", 30)
            End Using

            ' Idle comes once the message loop has nothing left to do, that is after Form_Main's Load.
            Dim Idle As Boolean = False
            Dim UIThread As New Thread(Sub()
                                           AddHandler Application.Idle, Sub() Idle = True
                                           GetType(Form_Main).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                                       End Sub)
            ' At the end of the run Mono aborts background threads; on the client's UI thread that
            ' abort would open the program's exception window and hold the process. The run's exit
            ' code is known by then, so the process ends at once with it.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                For Each Child As Process In Children
                                                                    Try
                                                                        Child.Kill()
                                                                    Catch
                                                                    End Try
                                                                Next
                                                                _exit(Environment.ExitCode)
                                                            End Sub
            UIThread.IsBackground = True
            UIThread.SetApartmentState(ApartmentState.STA)
            UIThread.Start()

            WaitFor(Function() Idle AndAlso Application.OpenForms("Form_Main") IsNot Nothing AndAlso Application.OpenForms("Form_Main").Visible, 60)
            Main = Application.OpenForms("Form_Main")
            UI(Sub()
                   StartState("LoginPanel") = Main.LoginPanel.Visible
                   StartState("LoggingPanel") = Main.LoggingPanel.Visible
                   StartState("LoginID") = Main.LoginID.Text
                   StartState("Left") = Main.Left
                   StartState("Top") = Main.Top
               End Sub)
        End SyncLock
    End Sub

    ' Logs the test client in as this user through the login panel, as a user would, unless it is
    ' logged in as that user already.
    Public Sub Login(ByVal UserID As String, Optional ByVal Password As String = "1234")
        Start()
        If UI(Function() MyInfo.LoginFlag AndAlso MyInfo.LoginID = UserID) Then Exit Sub
        Logout()
        UI(Sub()
               Main.LoginID.Text = UserID
               Main.LoginPassword.Text = Password
               Press(Main.LoginButton)
           End Sub)
        WaitFor(Function() UI(Function() MyInfo.LoginFlag AndAlso Main.CompanyTree.Nodes.Count > 0), 20)
    End Sub

    Public Sub Logout()
        Start()
        UI(Sub() If MyInfo.LoginFlag Or Main.LoggingPanel.Visible Then Main.MainMenu_로그아웃.PerformClick())
        WaitFor(Function() UI(Function() Not MyInfo.LoginFlag AndAlso Main.LoginPanel.Visible))
    End Sub

    Public Sub UI(ByVal Work As Action)
        Main.Invoke(Work)
    End Sub

    Public Function UI(Of T)(ByVal Work As Func(Of T)) As T
        Return Main.Invoke(Work)
    End Function

    ' Runs work on the UI thread without waiting, for handlers that open a modal window.
    Public Sub UILater(ByVal Work As Action)
        Main.BeginInvoke(Work)
    End Sub

    ' A left click on a control as the mouse gives it: MouseDown, MouseUp, Click, MouseClick.
    Public Sub Press(ByVal Target As Control)
        Dim Args As New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)
        Raise(Target, "OnMouseDown", Args)
        Raise(Target, "OnMouseUp", Args)
        Raise(Target, "OnClick", Args)
        Raise(Target, "OnMouseClick", Args)
    End Sub

    Public Sub PressKey(ByVal Target As Control, ByVal Key As Keys)
        Raise(Target, "OnKeyDown", New KeyEventArgs(Key))
    End Sub

    Public Sub Raise(ByVal Target As Object, ByVal MethodName As String, ByVal Args As EventArgs)
        Dim Method As MethodInfo = Target.GetType().GetMethod(MethodName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {Args.GetType()}, Nothing)
        If Method Is Nothing Then Method = Target.GetType().GetMethod(MethodName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {Args.GetType().BaseType}, Nothing)
        Method.Invoke(Target, New Object() {Args})
    End Sub

    Public Function OpenForm(ByVal Name As String) As Form
        Return UI(Function() Application.OpenForms(Name))
    End Function

    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 10) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do
            Try
                If Condition() Then Return True
            Catch
            End Try
            If Now > Limit Then Throw New TimeoutException("condition not met in " & Seconds & " s")
            Thread.Sleep(50)
        Loop
    End Function

    Public Function FreePort() As Integer
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        FreePort = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
    End Function

    ' Starts "Core Messenger.exe" as another process with its own HOME (its own Mono registry,
    ' seeded with these values) and its own TMPDIR (its own single-instance pipe).
    Public Function StartChild(ByVal Values As Dictionary(Of String, String), Optional ByVal Home As String = "", Optional ByVal Arguments As String = "") As Process
        If Home = "" Then Home = Path.Combine(Path.GetTempPath(), "child" & Guid.NewGuid.ToString("N"))
        Dim KeyFolder As String = Path.Combine(Home, ".mono/registry/CurrentUser/software/soltato/core messenger")
        Directory.CreateDirectory(KeyFolder)
        Dim Xml As New Text.StringBuilder("<values>")
        For Each Pair In Values
            Xml.Append("<value name=""" & Pair.Key & """ type=""string"">" & Security.SecurityElement.Escape(Pair.Value) & "</value>")
        Next
        File.WriteAllText(Path.Combine(KeyFolder, "values.xml"), Xml.Append("</values>").ToString)

        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(TestFolder, "Core Messenger.exe") & """ " & Arguments)
        Info.UseShellExecute = False
        Info.WorkingDirectory = TestFolder
        Info.EnvironmentVariables("HOME") = Home
        Info.EnvironmentVariables("TMPDIR") = Home
        ' The mouse is parked in a corner no window of another client covers: when a client process
        ' ends, X may destroy its windows while Mono walks the windows under the mouse (the client's
        ' idle check reads Cursor.Position), and that walk never ends on a window that is gone.
        Process.Start("xdotool", "mousemove 1279 0").WaitForExit()
        StartChild = Process.Start(Info)
        Children.Add(StartChild)
    End Function

End Module

' Another user of the messenger, speaking the protocol straight to the stand-in server, so that a test
' can watch what the client under test sends and answer it.
Public Class Peer
    Public UserID As String
    Public Frames As New List(Of String())
    Private Client As Net.Sockets.TcpClient

    ' LinkPort: the port handed out for the peer link (a test's own listener), else this connection's.
    Public Sub New(ByVal UserID As String, Optional ByVal Password As String = "1234", Optional ByVal LinkPort As Integer = 0)
        Me.UserID = UserID
        Client = New Net.Sockets.TcpClient("127.0.0.1", Messenger.Server.PortNo)
        Dim Reader As New Thread(AddressOf ReceiveProcess)
        Reader.IsBackground = True
        Reader.Start()
        Dim Local As Net.IPEndPoint = Client.Client.LocalEndPoint
        Send("AB" & UserID & Chr(2) & MD5Encode(Password) & Chr(2) & Local.Address.ToString & Chr(2) & IIf(LinkPort > 0, LinkPort, Local.Port))
        WaitFrame("AB")
    End Sub

    Public Sub Send(ByVal Data As String)
        Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes("MC" & Mid(Data, 1, 2) & EncryptData(Mid(Data, 3)) & Chr(127))
        Client.GetStream.Write(Bytes, 0, Bytes.Length)
    End Sub

    ' Waits for a frame with this code (and body test) and returns its code, flag and body fields.
    Public Function WaitFrame(ByVal Code As String, Optional ByVal Test As Func(Of String(), Boolean) = Nothing, Optional ByVal Seconds As Integer = 10) As String()
        Dim Found As String() = Nothing
        Messenger.WaitFor(Function()
                              SyncLock Frames
                                  Found = Frames.Find(Function(F) F(0) = Code AndAlso (Test Is Nothing OrElse Test(F)))
                                  If Found IsNot Nothing Then Frames.Remove(Found)
                              End SyncLock
                              Return Found IsNot Nothing
                          End Function, Seconds)
        Return Found
    End Function

    Public Sub Close()
        Client.Close()
    End Sub

    ' Each frame "MS" code flag Base64 ... Chr(127) is kept as {code, flag, field 0, field 1, ...}.
    Private Sub ReceiveProcess()
        Dim Buffer As New List(Of Byte)
        Dim Chunk(65535) As Byte
        Try
            Do
                Dim Count As Integer = Client.GetStream.Read(Chunk, 0, Chunk.Length)
                If Count = 0 Then Exit Do
                For Index As Integer = 0 To Count - 1
                    If Chunk(Index) = 127 Then
                        Dim Frame As String = Text.Encoding.UTF8.GetString(Buffer.ToArray)
                        Buffer.Clear()
                        Dim Fields As New List(Of String) From {Mid(Frame, 3, 2), Mid(Frame, 5, 1)}
                        Fields.AddRange(Split(DecryptData(Mid(Frame, 6)), Chr(2)))
                        SyncLock Frames
                            Frames.Add(Fields.ToArray)
                        End SyncLock
                    Else
                        Buffer.Add(Chunk(Index))
                    End If
                Next
            Loop
        Catch
        End Try
    End Sub
End Class
