' The program's start and shell: Form_Main comes up through My.Application with the login panel and
' the settings read from the registry; the trial check, single instance, the exception window and
' the About box.
Public Class StartTests

    <Fact>
    Public Sub Start_ShowsLoginPanelWithRegistrySettings()
        Messenger.Start()

        Assert.True(StartState("LoginPanel"))
        Assert.False(StartState("LoggingPanel"))
        Assert.Equal("kim", StartState("LoginID"))
        Assert.Equal(20, StartState("Left"))
        Assert.Equal(30, StartState("Top"))
        Assert.Equal(Format(Now, "yyyyMMdd"), Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryPath).GetValue("Install"))
    End Sub

    <Fact>
    Public Sub TrialOver_EndsTheProgram()
        Dim Child As Process = StartChild(New Dictionary(Of String, String) From {{"Install", Format(Now.AddDays(-3), "yyyyMMdd")}})

        Assert.True(Child.WaitForExit(60000))
        Assert.Equal(0, Child.ExitCode)
    End Sub

    <Fact>
    Public Sub SecondStart_HandsOverToTheRunningProgram()
        Dim Home As String = Path.Combine(Path.GetTempPath(), "single" & Guid.NewGuid.ToString("N"))
        Dim First As Process = StartChild(New Dictionary(Of String, String), Home)
        WaitFor(Function() File.ReadAllText(Path.Combine(Home, ".mono/registry/CurrentUser/software/soltato/core messenger/values.xml")).Contains("MessengerMainLeft"), 60)
        Thread.Sleep(2000)

        Dim Second As Process = StartChild(New Dictionary(Of String, String), Home)

        Assert.True(Second.WaitForExit(60000))
        Assert.False(First.HasExited)
        First.Kill()
    End Sub

    <Fact>
    Public Sub UnhandledException_ShowsExceptionWindowThatWritesReport()
        ' A window position in the registry that is not a number fails Form_Main's Load, outside any
        ' Try, so the exception reaches My.Application.
        Dim ReportFolder As String = TestFolder & "./Exception"
        If Directory.Exists(ReportFolder) Then Directory.Delete(ReportFolder, True)

        Dim Child As Process = StartChild(New Dictionary(Of String, String) From {{"MessengerMainLeft", "x"}})
        Assert.True(WaitFor(Function() File.ReadAllText(Directory.GetFiles(ReportFolder, "exc.*.Txt")(0)).Contains("InvalidCastException"), 60))
        Child.Kill()
    End Sub

    <Fact>
    Public Sub AboutBox_OpensFromTheMenuWithTheVersion()
        Messenger.Start()

        UILater(Sub() Main.MainMenu_메신저정보.PerformClick())
        WaitFor(Function() OpenForm("Form_ProgramInfo") IsNot Nothing)
        Dim About As Form_ProgramInfo = OpenForm("Form_ProgramInfo")

        Assert.Equal("버전 " & MessengerVersion, UI(Function() About.Label_Version.Text))
        UI(Sub() About.Close())
    End Sub

End Class
