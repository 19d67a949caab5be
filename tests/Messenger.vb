Imports Microsoft.Win32

' One messenger client runs in the test process: it is started once through the program's own entry
' point on its own UI thread, against the stand-in server from stubs/Server on a loopback port. The
' process has a fresh HOME (see .ci/run), so the client starts from a first start.
Public Module Messenger

    Public Const RegistryPath As String = "Software\Soltato\Core Messenger"

    Public Server As Class_Server
    Public Main As Form_Main
    Public StartState As New Dictionary(Of String, Object)

    Private StartLock As New Object

    <System.Runtime.InteropServices.DllImport("libc")>
    Private Sub _exit(ByVal Status As Integer)
    End Sub

    Public Sub Start()
        SyncLock StartLock
            If Main IsNot Nothing Then Exit Sub

            Server = New Class_Server
            Server.Start(FreePort(), Path.Combine(Path.GetDirectoryName(GetType(Messenger).Assembly.Location), "Company.txt"), Path.Combine(Path.GetTempPath(), "MemoFiles" & Server.GetHashCode))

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
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() _exit(Environment.ExitCode)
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

    Public Sub UI(ByVal Work As Action)
        Main.Invoke(Work)
    End Sub

    Public Function UI(Of T)(ByVal Work As Func(Of T)) As T
        Return Main.Invoke(Work)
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

End Module
