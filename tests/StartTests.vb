' The program's start: Form_Main comes up through My.Application with the login panel and the
' settings read from the registry.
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

End Class
