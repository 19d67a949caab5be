' Stands in for the messenger's updater "Core Messenger Update.exe", which is not in the project. The
' messenger starts it from its own folder with the argument "Update:<version>" and exits; this waits for
' the messenger to end, starts "Core Messenger.exe" from its own folder with the argument NoUpdate, and ends.
Module Module_Update
    Sub Main()
        Do While Array.Exists(Process.GetProcesses(), AddressOf IsMessenger)
            Threading.Thread.Sleep(500)
        Loop
        Process.Start(AppDomain.CurrentDomain.BaseDirectory & "Core Messenger.exe", "NoUpdate")
    End Sub

    ' Mono names a managed program's process after the runtime, so on Linux the program is read
    ' from /proc/<id>/cmdline (empty once the messenger has ended, even before it is reaped); only
    ' the messenger of this user (the same HOME) is waited for, not other users' on the machine.
    Private Function IsMessenger(ByVal Candidate As Process) As Boolean
        Try
            Return Candidate.ProcessName = "Core Messenger" OrElse IO.File.ReadAllText("/proc/" & Candidate.Id & "/cmdline").Contains("Core Messenger.exe" & Chr(0)) AndAlso (Chr(0) & IO.File.ReadAllText("/proc/" & Candidate.Id & "/environ")).Contains(Chr(0) & "HOME=" & Environment.GetEnvironmentVariable("HOME") & Chr(0))
        Catch
            Return False
        End Try
    End Function
End Module
