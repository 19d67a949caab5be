Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The setup program's two jobs, through its own window: install and uninstall. The window runs on a
' UI thread of the test process; its close always ends the process (End), so the tests never close it.
Public Class SetupTests

    Private Shared Host As Form

    <System.Runtime.InteropServices.DllImport("libc")>
    Private Shared Sub _exit(ByVal Status As Integer)
    End Sub

    Private Shared ProgramFolder As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger"
    Private Shared UninstallKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\코어 메신저"

    ' Shows the setup window in install or uninstall mode, as the -uninstall argument would choose.
    Private Shared Function ShowSetup(ByVal Install As Boolean) As Form_Main
        If Host Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim UIThread As New Thread(Sub()
                                           Host = New Form
                                           Dim Handle As IntPtr = Host.Handle
                                           Ready.Set()
                                           Application.Run()
                                       End Sub)
            UIThread.IsBackground = True
            UIThread.Start()
            Ready.WaitOne()
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() _exit(Environment.ExitCode)
        End If
        Return Host.Invoke(Function()
                               Isinstall = Install
                               Dim Setup As New Form_Main
                               Setup.Show()
                               Return Setup
                           End Function)
    End Function

    Private Shared Sub Press(ByVal Setup As Form_Main, ByVal Button As Control)
        Setup.BeginInvoke(Sub() Button.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Button, New Object() {EventArgs.Empty}))
    End Sub

    Private Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
        Dim Limit As Date = Now.AddSeconds(60)
        Do Until Condition()
            If Now > Limit Then Throw New TimeoutException
            Thread.Sleep(100)
        Loop
    End Sub

    Private Shared Sub Install()
        Dim Setup As Form_Main = ShowSetup(True)
        Press(Setup, Setup.Button_Install)
        WaitFor(Function() IsCurrent = CurrentInfo.Complete)
        Setup.Invoke(Sub() Setup.Hide())
    End Sub

    <Fact>
    Public Sub Install_CopiesProgramAndMakesShortcutsUninstallEntryAndFirewallRule()
        Install()

        For Each Name As String In {"Core Messenger.exe", "Core Messenger Update.exe", "DirectShowLib.dll"}
            Assert.True(File.Exists(ProgramFolder & "\" & Name), Name)
        Next
        Assert.Contains("TargetPath=" & ProgramFolder & "\Core Messenger.exe", File.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Desktop & ".\코어 메신저.lnk"))
        Assert.Contains("Arguments=-uninstall", File.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Programs & ".\코어 메신저\코어 메신저 제거.lnk"))
        Assert.EndsWith(" -uninstall", Registry.LocalMachine.OpenSubKey(UninstallKey).GetValue("UninstallString"))
        Assert.Contains(ProgramFolder & "\Core Messenger.exe" & vbTab & "코어 메신저", File.ReadAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "HNetCfg", "AuthorizedApplications.txt")))
    End Sub

    <Fact>
    Public Sub Uninstall_RemovesEverythingAndClosesByItself()
        Install()
        Dim Setup As Form_Main = ShowSetup(False)

        Press(Setup, Setup.Button_UnInstall)
        WaitFor(Function() Setup.Invoke(Function() Setup.Timer_End.Enabled))
        Setup.Invoke(Sub() Setup.Timer_End.Enabled = False)

        Assert.False(Directory.Exists(ProgramFolder))
        Assert.False(File.Exists(My.Computer.FileSystem.SpecialDirectories.Desktop & ".\코어 메신저.lnk"))
        Assert.False(Directory.Exists(My.Computer.FileSystem.SpecialDirectories.Programs & ".\코어 메신저"))
        Assert.Null(Registry.LocalMachine.OpenSubKey(UninstallKey))
        Assert.DoesNotContain("코어 메신저", File.ReadAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "HNetCfg", "AuthorizedApplications.txt")))
    End Sub

End Class
