Imports Microsoft.Win32

' The settings window (Form_Setting): opened from the main menu, the tray menu and the chat window,
' closed with its close box, Escape and Cancel; each page's values go to the registry with OK/Apply,
' are read back by ReadEnvironmentInfo and take effect in the running program; the nickname, links and
' password go to the server.
Public Class SettingTests
    Implements IDisposable

    ' After each test, back to the settings of a first start, for the other tests.
    Public Sub Dispose() Implements IDisposable.Dispose
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryPath, True)
            For Each Field As Reflection.FieldInfo In GetType(EnvironmentInfoType).GetFields()
                If Field.Name <> "LoginIDSaveFlag" AndAlso Field.Name <> "AlwaysOnTopFlag" Then Key.DeleteValue(Field.Name, False)
            Next
        End Using
        UI(Sub() ReadEnvironmentInfo())
    End Sub

    Private LastSetting As Form_Setting

    ' Opens the settings window with this (modal) opener and returns it once loaded.
    Private Function OpenSetting(ByVal Opener As Action) As Form_Setting
        UILater(Opener)
        WaitFor(Function() OpenForm("Form_Setting") IsNot Nothing AndAlso OpenForm("Form_Setting").Visible)
        LastSetting = OpenForm("Form_Setting")
        Return LastSetting
    End Function

    Private Function OpenSetting() As Form_Setting
        Return OpenSetting(Sub() Main.MainMenu_환경설정.PerformClick())
    End Function

    ' Waits until the window is closed and disposed (its ShowDialog is over); the main window then
    ' becomes the active one again, as the window manager makes it when a user closes a window.
    Private Sub WaitClosed()
        WaitFor(Function() LastSetting.IsDisposed AndAlso UI(Function() Main.Enabled))
        UI(Sub() Main.Activate())
    End Sub

    ' Waits for the program's message box, returns its two lines and closes it.
    Private Function TakeMessage() As String
        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing)
        Dim Box As Form_MessageBox = OpenForm("Form_MessageBox")
        TakeMessage = UI(Function() Box.Description_Label1.Text & "\n" & Box.Description_Label2.Text)
        UI(Sub() Box.Close())
        WaitFor(Function() OpenForm("Form_MessageBox") Is Nothing)
    End Function

    Private Function RegValue(ByVal Name As String) As String
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryPath)
            Return CStr(Key.GetValue(Name))
        End Using
    End Function

    <Fact>
    Public Sub Opens_FromMainMenuAndTrayMenu()
        Messenger.Login("kim")

        Dim Setting As Form_Setting = OpenSetting(Sub() Main.MainMenu_환경설정.PerformClick())
        Assert.Equal(0, UI(Function() Setting.TabControl1.SelectedIndex))
        Assert.Equal("장치 없음", UI(Function() Setting.ComboBox4.Items(0)))
        UI(Sub() Press(Setting.Cancel_Button1))
        WaitClosed()

        Setting = OpenSetting(Sub() Main.TrayPopupMenu_환경설정.PerformClick())
        UI(Sub() Press(Setting.Cancel_Button1))
        WaitClosed()

    End Sub

    <Fact>
    Public Sub Closes_WithCloseBoxAndEscape()
        Messenger.Start()

        Dim Setting As Form_Setting = OpenSetting()
        UI(Sub() Press(Setting.PictureBox_Close))
        WaitClosed()
        Assert.True(Setting.IsDisposed)

        Setting = OpenSetting()
        UI(Sub() PressKey(Setting, Keys.Escape))
        WaitClosed()
        Assert.True(Setting.IsDisposed)
    End Sub

    <Fact>
    Public Sub Cancel_LeavesValuesAsTheyWere()
        Messenger.Login("kim")
        Dim LinkCount As Integer = UI(Function() LinkList.Count)
        Dim Tooltip As Boolean = UI(Function() EnvironmentInfo.ToolTipViewType_UserTel)

        Dim Setting As Form_Setting = OpenSetting()
        UI(Sub()
               Setting.ToolTipViewType_UserTel.Checked = Not Tooltip
               Setting.TabControl1.SelectTab(3)
               Press(Setting.Button2)
               Setting.LinkText.Text = "취소될 링크"
               Setting.LinkURLText.Text = "http://cancel.example"
               Press(Setting.Button5)
               Press(Setting.Cancel_Button4)
           End Sub)
        WaitClosed()

        Assert.Equal(Tooltip, UI(Function() EnvironmentInfo.ToolTipViewType_UserTel))
        Assert.Equal(LinkCount, UI(Function() LinkList.Count))
        Setting = OpenSetting()
        Assert.Equal(Tooltip, UI(Function() Setting.ToolTipViewType_UserTel.Checked))
        Assert.Equal(LinkCount, UI(Function() Setting.DataGridView1.Rows.Count))
        UI(Sub() Press(Setting.Cancel_Button1))
        WaitClosed()
    End Sub

    <Fact>
    Public Sub GeneralPage_WritesRegistryAndRelabelsTheTree()
        Messenger.Login("kim")

        Dim Setting As Form_Setting = OpenSetting()
        UI(Sub()
               Setting.UserViewTypeCombo.SelectedIndex = 2
               Setting.ToolTipViewType_UserPart.Checked = True
               Setting.ToolTipViewType_UserTel.Checked = True
               Setting.DoubleClickProcessCombo.SelectedIndex = 1
               Press(Setting.Ok_Button1)
           End Sub)
        WaitClosed()

        Assert.Equal("2", RegValue("UserViewType"))
        Assert.Equal("True", RegValue("ToolTipViewType_UserTel"))
        Assert.Equal("1", RegValue("DoubleClickProcess"))
        ' Type 2 drops the position bracket from the user labels; the tooltip shows the part and phone.
        Dim Node As TreeNode = UI(Function() CompanyTreeNodeList("Ulee"))
        Assert.StartsWith("이영희", UI(Function() Node.Text))
        Assert.Contains("개발팀", UI(Function() Node.ToolTipText))

        Setting = OpenSetting()
        UI(Sub()
               Setting.UserViewTypeCombo.SelectedIndex = 0
               Setting.DoubleClickProcessCombo.SelectedIndex = 0
               Press(Setting.Ok_Button1)
           End Sub)
        WaitClosed()
        Assert.StartsWith("[과장] 이영희", UI(Function() Node.Text))
    End Sub

    <Fact>
    Public Sub AlarmPage_AppliesMemoTypeAlarmAndIdleTime()
        Messenger.Login("kim")

        Dim Setting As Form_Setting = OpenSetting()
        UI(Sub()
               Setting.TabControl1.SelectTab(1)
               Setting.MemoReceiveTypeRadio2.Checked = True
               Setting.AlarmWindowHideFlagCheck.Checked = True
               Setting.AlarmWindowHideSecond.Text = "8"
               Setting.UserLoginAlarmCheck.Checked = False
               Setting.WaitFlagCheck.Checked = True
               Setting.WaitFlagMinute.Text = "3"
               Press(Setting.Apply_Button2)
           End Sub)

        Assert.False(UI(Function() Setting.Apply_Button2.Enabled))
        Assert.Equal(1, UI(Function() EnvironmentInfo.MemoReceiveType))
        Assert.Equal(8, UI(Function() EnvironmentInfo.AlarmWindowHideSecond))
        Assert.False(UI(Function() EnvironmentInfo.UserLoginAlarm))
        Assert.Equal(3, UI(Function() EnvironmentInfo.WaitFlagMinute))
        Assert.True(UI(Function() Main.StateTimer.Enabled))
        Assert.Equal("1", RegValue("MemoReceiveType"))
        Assert.Equal("3", RegValue("WaitFlagMinute"))

        UI(Sub()
               Setting.MemoReceiveTypeRadio1.Checked = True
               Setting.UserLoginAlarmCheck.Checked = True
               Setting.WaitFlagCheck.Checked = False
               Press(Setting.Ok_Button2)
           End Sub)
        WaitClosed()
        Assert.False(UI(Function() Main.StateTimer.Enabled))
        Assert.Equal(0, UI(Function() EnvironmentInfo.MemoReceiveType))
    End Sub

    <Fact>
    Public Sub EveryValueWritten_IsReadBackByReadEnvironmentInfo()
        Messenger.Logout()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "받은파일" & Guid.NewGuid.ToString("N"))

        Dim Setting As Form_Setting = OpenSetting()
        UI(Sub()
               Setting.AutoStartCheck.Checked = False
               Setting.AutoLoginCheck.Checked = True
               Setting.AutoOrgnExpandAll.Checked = False
               Setting.DoubleClickProcessCombo.SelectedIndex = 1
               Setting.UserViewTypeCombo.SelectedIndex = 1
               Setting.ToolTipViewType_UserPart.Checked = True
               Setting.ToolTipViewType_UserID.Checked = True
               Setting.ToolTipViewType_UserName.Checked = True
               Setting.ToolTipViewType_UserTel.Checked = True
               Setting.ToolTipViewType_UserHP.Checked = True
               Setting.MemoReceiveCheck.Checked = False
               Setting.FileReceivePath.Text = Folder
               Setting.MemoReceiveTypeRadio2.Checked = True
               Setting.MemoReceiveHideSecond.Text = "15"
               Setting.AlarmWindowHideFlagCheck.Checked = False
               Setting.AlarmWindowHideSecond.Text = "8"
               Setting.UserLoginAlarmCheck.Checked = False
               Setting.DialogAlarmCheck.Checked = False
               Setting.WaitFlagCheck.Checked = False
               Setting.WaitFlagMinute.Text = "30"
               Setting.AlarmWaveEffect.Checked = False
               Setting.DialogEndProcessCombo.SelectedIndex = 0
               Setting.CompanyGroupNicknameViewCheck.Checked = False
               Setting.PrivateGroupNicknameViewCheck.Checked = False
               Setting.ComboBox1.Text = "가상 카메라"
               Press(Setting.Ok_Button1)
           End Sub)
        WaitClosed()
        Dim Written As EnvironmentInfoType = UI(Function() EnvironmentInfo)

        UI(Sub()
               EnvironmentInfo = New EnvironmentInfoType
               ReadEnvironmentInfo()
           End Sub)
        Dim Read As EnvironmentInfoType = UI(Function() EnvironmentInfo)

        Assert.Equal(Folder, Read.FileReceivePath)
        Assert.True(Directory.Exists(Folder))
        Assert.Equal(15, Read.MemoReceiveHideSecond)
        Assert.Equal("가상 카메라", Read.VideoCaptureDevice)
        ' The chat font (FontInfo, FontColor) is the chat window's own, not a setting.
        For Each Field As Reflection.FieldInfo In GetType(EnvironmentInfoType).GetFields()
            If Field.Name <> "FontInfo" AndAlso Field.Name <> "FontColor" Then Assert.Equal(Field.GetValue(Written), Field.GetValue(Read))
        Next
    End Sub

    <Fact>
    Public Sub ServerAddressAndPort_AreUsedAtTheNextLogin()
        Messenger.Logout()
        Dim WrongPort As Integer = FreePort()

        Dim Setting As Form_Setting = OpenSetting()
        Assert.True(UI(Function() Setting.MessengerServerPortNoText.Enabled))
        UI(Sub()
               Setting.TabControl1.SelectTab(5)
               Setting.MessengerServerIPText.Text = "127.0.0.1"
               Setting.MessengerServerPortNoText.Text = WrongPort.ToString
               Press(Setting.Ok_Button6)
           End Sub)
        WaitClosed()
        Assert.Equal(WrongPort.ToString, RegValue("MessengerServerPortNo"))

        ' Form_Main's login connects to MessengerServerIP:MessengerServerPortNo.
        Assert.Equal(WrongPort, UI(Function() MessengerServerPortNo))

        Setting = OpenSetting()
        UI(Sub()
               Setting.MessengerServerPortNoText.Text = Messenger.Server.PortNo.ToString
               Press(Setting.Ok_Button6)
           End Sub)
        WaitClosed()
        Messenger.Login("kim")
        Assert.Equal(Messenger.Server.PortNo, UI(Function() Main.Socket.RemotePort))
    End Sub

    <Fact>
    Public Sub ReceiveFolder_IsChosenWithTheFolderDialog()
        Messenger.Start()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "folder" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)

        Dim Setting As Form_Setting = OpenSetting()
        ' The handler takes the dialog's SelectedPath once the dialog is closed.
        UI(Sub() Setting.FolderBrowserDialog.SelectedPath = Folder)
        UILater(Sub() Press(Setting.FolderButton))
        WaitFor(Function() UI(Function() Application.OpenForms.Cast(Of Form).Any(Function(F) F.Modal AndAlso Not TypeOf F Is Form_Setting)))
        UI(Sub() Application.OpenForms.Cast(Of Form).First(Function(F) F.Modal AndAlso Not TypeOf F Is Form_Setting).Close())
        WaitFor(Function() UI(Function() Setting.FileReceivePath.Text) = Folder)

        UI(Sub() Press(Setting.Ok_Button1))
        WaitClosed()
        Assert.Equal(Folder, RegValue("FileReceivePath"))
        Assert.Equal(Folder, UI(Function() EnvironmentInfo.FileReceivePath))
    End Sub

    <Fact>
    Public Sub NicknameAndLinks_ReachTheServer()
        Messenger.Login("kim")
        Dim Lee As New Peer("lee")
        Dim NickName As String = "닉" & Guid.NewGuid.ToString("N").Substring(0, 6)

        Dim Setting As Form_Setting = OpenSetting(Sub() Main.MainMenu_내대화명설정.PerformClick())
        Assert.Equal(2, UI(Function() Setting.TabControl1.SelectedIndex))
        UI(Sub()
               Setting.MyNickNameText.Text = NickName
               Setting.TabControl1.SelectTab(3)
               Press(Setting.Button2)
               Setting.LinkText.Text = "포털"
               Setting.LinkURLText.Text = "http://portal.example"
               Press(Setting.Button5)
               Press(Setting.Ok_Button3)
           End Sub)
        WaitClosed()

        Lee.WaitFrame("AD", Function(F) F(2) = "kim" AndAlso F(3) = NickName)
        WaitFor(Function() UI(Function() LinkList.Any(Function(L) L.Name = "포털" AndAlso L.URL = "http://portal.example")))
        WaitFor(Function() UI(Function() Main.FavoriteTree.Nodes(1).Nodes.Cast(Of TreeNode).Any(Function(N) N.Text = "포털")))
        Assert.Equal(NickName, UI(Function() MyInfo.NickName))

        ' Put the nickname and links back as they were.
        Setting = OpenSetting()
        UI(Sub()
               Setting.MyNickNameText.Text = "열심히"
               Setting.TabControl1.SelectTab(3)
               Setting.DataGridView1.CurrentCell = Setting.DataGridView1.Rows(Setting.DataGridView1.Rows.Count - 1).Cells(0)
               Press(Setting.Button7)
               Press(Setting.Ok_Button3)
           End Sub)
        WaitClosed()
        Lee.WaitFrame("AD", Function(F) F(2) = "kim" AndAlso F(3) = "열심히")
        WaitFor(Function() UI(Function() Not LinkList.Any(Function(L) L.Name = "포털")))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub Password_IsChangedAtTheServer()
        Messenger.Login("park")

        Dim Setting As Form_Setting = OpenSetting()
        UI(Sub()
               Setting.TabControl1.SelectTab(5)
               Setting.TextBox_PrevPassword.Text = "1234"
               Setting.TextBox_ChangePassword.Text = "5678"
               Press(Setting.Apply_Button6)
           End Sub)
        Assert.Equal("비밀번호를 변경했습니다.\n", TakeMessage())
        Assert.Equal("", UI(Function() Setting.TextBox_PrevPassword.Text))
        UI(Sub() Press(Setting.Cancel_Button6))
        WaitClosed()

        ' The new password logs in; then back to 1234.
        Messenger.Logout()
        Messenger.Login("park", "5678")
        Setting = OpenSetting()
        UI(Sub()
               Setting.TextBox_PrevPassword.Text = "5678"
               Setting.TextBox_ChangePassword.Text = "1234"
               Press(Setting.Apply_Button6)
           End Sub)
        Assert.Equal("비밀번호를 변경했습니다.\n", TakeMessage())
        UI(Sub() Press(Setting.Cancel_Button6))
        WaitClosed()
    End Sub

    <Fact>
    Public Sub Password_WrongCurrentPassword_IsRefused()
        Messenger.Login("choi")

        ' A current password other than the one logged in with is refused before anything is sent.
        Dim Setting As Form_Setting = OpenSetting()
        UI(Sub()
               Setting.TabControl1.SelectTab(5)
               Setting.TextBox_PrevPassword.Text = "9999"
               Setting.TextBox_ChangePassword.Text = "5678"
           End Sub)
        UILater(Sub() Press(Setting.Apply_Button6))
        Assert.Equal("비밀번호가 틀립니다.\n비밀번호를 확인해 주세요.", TakeMessage())

        ' The server refuses one that no longer matches (changed meanwhile from elsewhere): flag 2.
        UI(Sub() Main.Socket.SendData("CC" & MD5Encode("9999") & Chr(3) & MD5Encode("5678")))
        Assert.Equal("비밀번호 변경을 실패 했습니다.\n현재 비밀번호가 틀립니다.", TakeMessage())
        UI(Sub() Press(Setting.Cancel_Button6))
        WaitClosed()
    End Sub

    <Fact>
    Public Sub CameraPage_ListsTheCameraAndItsResolutions()
        Messenger.Start()

        Dim Setting As Form_Setting = OpenSetting(Sub() Main.MainMenu_환경설정.PerformClick())
        UI(Sub()
               Setting.TabControl1.SelectTab(4)
               Setting.ComboBox1.SelectedItem = "가상 카메라"
           End Sub)
        Assert.Equal("기본값", UI(Function() Setting.ComboBox2.Items(0)))
        Assert.True(UI(Function() Setting.ComboBox2.Items.Count) > 1)
        Dim Resolution As String = UI(Function() Setting.ComboBox2.Items(1))
        UI(Sub()
               Press(Setting.Button1)
               Setting.ComboBox2.SelectedIndex = 1
               Press(Setting.Ok_Button5)
           End Sub)
        WaitClosed()

        Assert.Equal("가상 카메라", RegValue("VideoCaptureDevice"))
        Assert.Equal(Resolution, RegValue("Resolution"))
        Assert.Equal("장치 없음", RegValue("AudioOutputDevice"))
    End Sub

End Class
