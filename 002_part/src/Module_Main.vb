Module Module_Main

    Public Enum CurrentInfo
        Installing
        Complete
        Fail
    End Enum

    ' 설치 관리자의 제거 항목과 제거 바로가기는 "-uninstall" 인수로 시작합니다.
    Public Isinstall As Boolean = Array.IndexOf(Environment.GetCommandLineArgs(), "-uninstall") < 0
    ' Fail until an install starts, so closing the window before that rolls nothing back.
    Public IsCurrent As CurrentInfo = CurrentInfo.Fail
    Public ProgramID As String = "Core Messenger"

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer

    Public Sub ControlDrag(ByVal Handle As Integer)
        Try
            ReleaseCapture()
            SendMessage(Handle, 161, 2, 0)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Delay(ByVal DelayTime As Single)
        Dim CurrentTime As Date = Now

        Do Until Now.Subtract(CurrentTime).TotalMilliseconds > DelayTime
            Application.DoEvents()
        Loop
    End Sub

    Public Sub ProcessKill()
        ' Mono names a managed program's process after the runtime, so on Linux the program is read
        ' from /proc/<id>/cmdline.
        For Each Messenger As Process In Process.GetProcesses()
            Try
                If Messenger.ProcessName = "Core Messenger" OrElse IO.File.ReadAllText("/proc/" & Messenger.Id & "/cmdline").Contains("Core Messenger.exe" & Chr(0)) Then
                    Messenger.Kill()
                    Messenger.WaitForExit()
                End If
            Catch
            End Try
        Next
    End Sub

    Public Sub CreateShortCut(ByVal LinkFile As String, ByVal TargetFile As String, ByVal IconFile As String, ByVal Arguments As String)
        Dim ShortCut As Object = CreateObject("WScript.Shell").CreateShortcut(LinkFile)
        ShortCut.TargetPath = TargetFile
        ShortCut.Arguments = Arguments
        ShortCut.IconLocation = IconFile
        ShortCut.Save()
    End Sub

    Public Sub RegisterFirewall(ByVal Name As String, ByVal Path As String)
        Try
            Dim FwApplication As Object = CreateObject("HNetCfg.FwAuthorizedApplication")
            FwApplication.Name = Name
            FwApplication.ProcessImageFileName = Path
            CreateObject("HNetCfg.FwMgr").LocalPolicy.CurrentProfile.AuthorizedApplications.Add(FwApplication)
        Catch
        End Try
    End Sub

    Public Sub UnRegisterFirewall(ByVal Name As String, ByVal Path As String)
        Try
            CreateObject("HNetCfg.FwMgr").LocalPolicy.CurrentProfile.AuthorizedApplications.Remove(Path)
        Catch
        End Try
    End Sub
End Module
