Imports Microsoft.Win32

' The main window's jobs against the stand-in server: log in and its errors, the login check boxes,
' log out, logging back in after a server restart, duplicate login, my state, idle, nickname, the
' login alert, profiles and my picture, password, the list and its search, the tray, the receive
' folder and the update path; then the server's rules they rest on.
Public Class MainWindowTests

    ' Waits for the program's message box, closes it and gives back its two lines.
    Public Shared Function CloseMessageBox() As String
        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing)
        Dim Box As Form_MessageBox = OpenForm("Form_MessageBox")
        Dim Text As String = UI(Function() Box.Description_Label1.Text & "\n" & Box.Description_Label2.Text)
        UI(Sub() Box.Close())
        WaitFor(Function() OpenForm("Form_MessageBox") Is Nothing)
        Return Text
    End Function

    ' Opens the settings window through this menu item and waits until it has loaded.
    Public Shared Function OpenSetting(ByVal Item As ToolStripMenuItem) As Form_Setting
        UILater(Sub() Item.PerformClick())
        WaitFor(Function() UI(Function() OpenForm("Form_Setting") IsNot Nothing AndAlso OpenForm("Form_Setting").Visible AndAlso CType(OpenForm("Form_Setting"), Form_Setting).MessengerServerPortNoText.Text <> ""))
        Return OpenForm("Form_Setting")
    End Function

    ' Waits for the program's question box and answers it with its first button (예).
    Public Shared Sub AnswerYes()
        WaitFor(Function() OpenForm("Form_QuestionBox") IsNot Nothing)
        Dim Box As Form_QuetionBox = OpenForm("Form_QuestionBox")
        UI(Sub() Box.Ok_Button.PerformClick())
        WaitFor(Function() OpenForm("Form_QuestionBox") Is Nothing)
    End Sub

    ' A click on a tree node as the mouse gives it (the right button also opens the tree's menu).
    Public Shared Sub ClickNode(ByVal Tree As ExtensionTreeview, ByVal Node As TreeNode, Optional ByVal Button As MouseButtons = MouseButtons.Left)
        UI(Sub()
               Node.EnsureVisible()
               Dim Args As New MouseEventArgs(Button, 1, Node.Bounds.X + 5, Node.Bounds.Y + Node.Bounds.Height \ 2, 0)
               Raise(Tree, "OnMouseDown", Args)
               Raise(Tree, "OnMouseUp", Args)
           End Sub)
    End Sub

    ' Picks an item of the tree's right-click menu and closes the menu.
    Public Shared Sub PopupMenuClick(ByVal Item As ToolStripMenuItem)
        UI(Sub()
               Item.PerformClick()
               Main.PopupMenu.Close()
           End Sub)
    End Sub

    Private Shared Function RegistryValue(ByVal Name As String) As String
        Using Key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryPath)
            Return CStr(Key.GetValue(Name, ""))
        End Using
    End Function

    Private Shared Function CompanyNodeText(ByVal UserID As String) As String
        Return UI(Function() CompanyTreeNodeList("U" & UserID).Text)
    End Function

    Private Shared Sub TryLogin(ByVal UserID As String, ByVal Password As String)
        Logout()
        UI(Sub()
               Main.LoginID.Text = UserID
               Main.LoginPassword.Text = Password
           End Sub)
        UILater(Sub() Press(Main.LoginButton))
    End Sub

    <Fact>
    Public Sub Login_ShowsMyNameAndTheCompanyTree()
        Logout()
        Dim Lee As New Peer("lee")

        Login("kim")

        Assert.Equal("[부장] 김철수 (온라인)", UI(Function() Main.MyName.Text))
        Assert.False(UI(Function() Main.LoginPanel.Visible))
        Assert.Contains("[온라인]", CompanyNodeText("lee"))
        Assert.Equal("1", Lee.WaitFrame("AE", Function(F) F(2) = "kim" And F(3) = "1")(3))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub Login_UnknownID_SaysSo()
        TryLogin("nobody", "1234")

        Assert.Equal("로그인을 실패 했습니다.\n아이디가 존재하지 않습니다.", CloseMessageBox())
        Assert.False(UI(Function() MyInfo.LoginFlag))
    End Sub

    <Fact>
    Public Sub Login_WrongPassword_SaysSo()
        TryLogin("kim", "4321")

        Assert.Equal("로그인을 실패 했습니다.\n비밀번호가 틀립니다.", CloseMessageBox())
        Assert.False(UI(Function() MyInfo.LoginFlag))
    End Sub

    <Fact>
    Public Sub Login_ServerDown_SaysSo()
        Logout()
        Dim PortNo As Integer = UI(Function() MessengerServerPortNo)
        UI(Sub() MessengerServerPortNo = FreePort())
        Try
            TryLogin("kim", "1234")
            Assert.Equal("서버에 접속할 수 없습니다.\n잠시 후 다시 시도해 주세요.", CloseMessageBox())
            Assert.True(UI(Function() Main.LoginPanel.Visible))
        Finally
            UI(Sub() MessengerServerPortNo = PortNo)
        End Try
    End Sub

    <Fact>
    Public Sub LoginCheckBoxes_SaveTheIDAndThePassword()
        Logout()
        UI(Sub() Raise(Main.AutoLoginCheckBox, "OnClick", EventArgs.Empty))
        Try
            Assert.Equal("True", RegistryValue("AutoLogin"))
            Assert.True(UI(Function() Main.IDSaveCheckBox.Checked))

            Login("kim")

            Assert.Equal("kim", RegistryValue("LoginID"))
            Assert.Equal("1234", UI(Function() DecryptData(RegistryValue("LoginPassword"))))
        Finally
            Logout()
            UI(Sub() Raise(Main.AutoLoginCheckBox, "OnClick", EventArgs.Empty))
        End Try
        Assert.Equal("False", RegistryValue("AutoLogin"))
        Assert.Equal("", RegistryValue("LoginPassword"))
    End Sub

    <Fact>
    Public Sub AutoLogin_LogsInAtTheStart()
        Messenger.Start()
        Dim Park As New Peer("park")

        Dim Home As String = Path.Combine(Path.GetTempPath(), "auto" & Guid.NewGuid.ToString("N"))

        StartChild(ChildValues("choi"), Home)

        Park.WaitFrame("AE", Function(F) F(2) = "choi" And F(3) = "1", 60)
        KillUnder(Home)
        Park.Close()
    End Sub

    <Fact>
    Public Sub Logout_ShowsTheLoginPanelAndTellsTheOthers()
        Login("kim")
        Dim Lee As New Peer("lee")

        UI(Sub() Main.MainMenu_로그아웃.PerformClick())

        Lee.WaitFrame("AE", Function(F) F(2) = "kim" And F(3) = "0")
        Assert.True(UI(Function() Main.LoginPanel.Visible))
        Assert.Equal(0, UI(Function() Main.CompanyTree.Nodes.Count))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub ServerRestart_TheClientLogsBackInByItself()
        Login("kim")
        Dim OldServer As Class_Server = Server
        Dim Interval As Integer = UI(Function() Main.ReLoginTimer.Interval)
        UI(Sub() Main.ReLoginTimer.Interval = 1000)
        Try
            OldServer.Stop()
            WaitFor(Function() UI(Function() Main.Label_Relogin1.Visible))

            Server = New Class_Server
            Server.Start(OldServer.PortNo, Path.Combine(Path.GetTempPath(), "Company.txt"), OldServer.FileFolder)

            WaitFor(Function() UI(Function() MyInfo.LoginFlag AndAlso Main.CompanyTree.Nodes.Count > 0), 20)
        Finally
            UI(Sub() Main.ReLoginTimer.Interval = Interval)
        End Try
        Assert.False(UI(Function() Main.LoggingPanel.Visible))
    End Sub

    <Fact>
    Public Sub DuplicateLogin_LogsTheFirstOneOut()
        Login("kim")

        Dim Kim As New Peer("kim")

        Assert.Equal("강제 로그 아웃 되었습니다.\n동일한 아이디로 현재 로그인 중입니다.", CloseMessageBox())
        Assert.True(UI(Function() Main.LoginPanel.Visible))
        Kim.Close()
    End Sub

    <Fact>
    Public Sub MyState_FromTheMenus_ReachesTheOthers()
        Login("kim")
        Dim Lee As New Peer("lee")

        UI(Sub() Main.MainMenu_자리비움.PerformClick())
        Lee.WaitFrame("AE", Function(F) F(2) = "kim" And F(3) = "2")
        WaitFor(Function() UI(Function() Main.MyName.Text) = "[부장] 김철수 (자리비움)")

        UI(Sub() Main.TrayPopupMenu_회의중.PerformClick())
        Lee.WaitFrame("AE", Function(F) F(2) = "kim" And F(3) = "5")

        UI(Sub() Main.MiniPopupMenu_온라인.PerformClick())
        Lee.WaitFrame("AE", Function(F) F(2) = "kim" And F(3) = "1" And F.Length = 6)
        Assert.True(UI(Function() Main.TrayPopupMenu_온라인.Checked))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub Idle_GoesAwayAndBack()
        Login("kim")
        Dim Lee As New Peer("lee")
        UI(Sub() Cursor.Position = New Point(5, 5))

        ' The wait timer counts WaitFlagMinute ticks of a minute; here its ticks come faster.
        WaitFor(Function() UI(Function() PrevMouseX = 5 AndAlso Main.WaitTimer.Enabled))
        UI(Sub() Main.WaitTimer.Interval = 100)
        Lee.WaitFrame("AE", Function(F) F(2) = "kim" And F(3) = "2", 20)
        Assert.Equal("[부장] 김철수 (자리비움)", UI(Function() Main.MyName.Text))

        UI(Sub() Cursor.Position = New Point(50, 50))
        Lee.WaitFrame("AE", Function(F) F(2) = "kim" And F(3) = "1")
        Lee.Close()
    End Sub

    <Fact>
    Public Sub LoginAlert_ShowsWhenAnotherUserLogsIn()
        Login("kim")

        Dim Jung As New Peer("jung")

        Dim Popup As Form_Popup = Nothing
        WaitFor(Function() UI(Function()
                                  For Each Form As Form In Application.OpenForms
                                      If TypeOf Form Is Form_Popup AndAlso CType(Form, Form_Popup).PromptLabel.Text.StartsWith("[사장] 정대표 님이") Then Popup = Form
                                  Next
                                  Return Popup IsNot Nothing
                              End Function))
        Assert.Equal("로그인", UI(Function() Popup.TitleLabel.Text))
        UI(Sub() Popup.Close())
        Jung.Close()
    End Sub

    <Fact>
    Public Sub Profile_FromTheTreeMenu_ShowsTheUser()
        Login("kim")
        ClickNode(Main.CompanyTree, UI(Function() CompanyTreeNodeList("Upark")), MouseButtons.Right)
        PopupMenuClick(Main.PopupMenu_프로필)

        WaitFor(Function() OpenForm("Form_UserProfile") IsNot Nothing)
        Dim Profile As Form_Profile = OpenForm("Form_UserProfile")
        Assert.Equal("박민수 님의 프로필", UI(Function() Profile.Label_Title.Text))
        Assert.Equal("영업팀", UI(Function() Profile.Label5.Text))
        Assert.Equal("02-555-0121", UI(Function() Profile.Label14.Text))
        UI(Sub() Profile.Close())
    End Sub

    <Fact>
    Public Sub Nickname_FromTheMenu_ReachesEveryone()
        Login("kim")
        Dim Lee As New Peer("lee")

        Dim Setting As Form_Setting = OpenSetting(Main.MainMenu_내대화명설정)
        UI(Sub()
               Setting.MyNickNameText.Text = "회의 준비 중"
               Press(Setting.Ok_Button3)
           End Sub)

        Lee.WaitFrame("AD", Function(F) F(2) = "kim" And F(3) = "회의 준비 중")
        WaitFor(Function() UI(Function() Main.MyNickNameLabel.Text) = "회의 준비 중")
        Assert.Contains("(회의 준비 중)", CompanyNodeText("kim"))
        WaitFor(Function() OpenForm("Form_Setting") Is Nothing)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub MyPicture_ChosenInMyProfile_ShowsAtTheNextLoginAndToOthers()
        Dim Picture As String = Path.Combine(Path.GetTempPath(), "picture.png")
        Using Source As New Bitmap(200, 240)
            Graphics.FromImage(Source).Clear(Color.Red)
            Source.Save(Picture, Imaging.ImageFormat.Png)
        End Using
        Login("kim")

        UI(Sub() Press(Main.MyImage))
        WaitFor(Function() OpenForm("Form_UserProfile") IsNot Nothing)
        Dim Profile As Form_Profile = OpenForm("Form_UserProfile")
        Assert.Equal("프로필 이미지를 변경합니다.", UI(Function() Profile.ToolTip1.GetToolTip(Profile.ProfileImage)))
        UILater(Sub() Press(Profile.ProfileImage))
        ' Mono's file dialog: its window, the file name box and the Open button.
        Dim Dialog As FileDialog = Profile.OpenFileDialog
        Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Dialog)
        WaitFor(Function() UI(Function() CType(Field("form"), Form).Visible))
        UI(Sub()
               CType(Field("fileNameComboBox"), ComboBox).Text = Picture
               CType(Field("openSaveButton"), Button).PerformClick()
           End Sub)
        WaitFor(Function() UI(Function() CType(Profile.ProfileImage.Image, Bitmap).GetPixel(50, 60).ToArgb = Color.Red.ToArgb))
        UI(Sub() Profile.Close())

        Dim Lee As New Peer("lee")
        Lee.Send("ATkim")
        Dim Photo() As Byte = Convert.FromBase64String(Lee.WaitFrame("AT")(9))
        Using Image As Image = Image.FromStream(New MemoryStream(Photo))
            Assert.Equal(New Size(100, 120), Image.Size)
        End Using
        Lee.Close()

        Logout()
        Login("kim")
        Assert.Equal(PictureBoxSizeMode.StretchImage, UI(Function() Main.MyImage.SizeMode))
        Dim Pixel As Color = UI(Function() CType(Main.MyImage.Image, Bitmap).GetPixel(20, 20))
        Assert.True(Pixel.R > 200 And Pixel.G < 50 And Pixel.B < 50)
    End Sub

    <Fact>
    Public Sub Password_ChangedInSettings_IsTheNewLoginPassword()
        Login("jung")

        Dim Setting As Form_Setting = OpenSetting(Main.MainMenu_환경설정)
        ' The old password is checked before anything is sent.
        UILater(Sub()
                    Setting.TabControl1.SelectTab(5)
                    Setting.TextBox_PrevPassword.Text = "0000"
                    Setting.TextBox_ChangePassword.Text = "5678"
                    Press(Setting.Ok_Button6)
                End Sub)
        Assert.Equal("비밀번호가 틀립니다.\n비밀번호를 확인해 주세요.", CloseMessageBox())
        UILater(Sub()
                    Setting.TextBox_PrevPassword.Text = "1234"
                    Press(Setting.Ok_Button6)
                End Sub)
        Assert.Equal("비밀번호를 변경했습니다.\n", CloseMessageBox())

        Logout()
        Login("jung", "5678")
        Assert.True(UI(Function() MyInfo.LoginFlag))
        Logout()
        Dim Jung As New Peer("jung", "5678")
        Jung.Send("CC" & MD5Encode("5678") & Chr(3) & MD5Encode("1234"))
        Assert.Equal("1", Jung.WaitFrame("CC")(1))
        Jung.Close()
    End Sub

    <Fact>
    Public Sub RefreshList_RebuildsTheTrees()
        Login("kim")
        UI(Sub() Main.CompanyTree.Nodes(0).Nodes.Clear())

        ClickNode(Main.CompanyTree, UI(Function() Main.CompanyTree.Nodes(0)), MouseButtons.Right)
        PopupMenuClick(Main.PopupMenu_목록새로고침)

        WaitFor(Function() UI(Function() Main.CompanyTree.Nodes(0).Nodes.Count) = 4)
        Assert.Contains("[온라인]", CompanyNodeText("kim"))
    End Sub

    <Fact>
    Public Sub GroupsCloseAndOpenAll()
        Login("kim")
        Dim Team As TreeNode = UI(Function() Main.CompanyTree.Nodes(0).Nodes(1))

        PopupMenuClick(Main.PopupMenu_그룹전체닫기)
        Assert.False(UI(Function() Team.IsExpanded))
        Assert.True(UI(Function() Main.CompanyTree.Nodes(0).IsExpanded))

        PopupMenuClick(Main.PopupMenu_그룹전체열기)
        Assert.True(UI(Function() Team.IsExpanded))
    End Sub

    <Fact>
    Public Sub Search_SelectsTheUserAndThenTheNext()
        Login("kim")

        UI(Sub()
               Main.SearchTextBox.Focus()
               Main.SearchTextBox.Text = "박민수"
               PressKey(Main.SearchTextBox, Keys.Enter)
           End Sub)
        Assert.Same(UI(Function() CompanyTreeNodeList("Upark")), UI(Function() Main.CompanyTree.SelectedNode))

        UI(Sub()
               Main.SearchTextBox.Text = "팀"
               Press(Main.SearchButton)
               Press(Main.SearchButton)
           End Sub)
        Assert.Equal("영업팀", UI(Function() CType(Main.CompanyTree.SelectedNode.Tag, UserInfoType).LoginName))
    End Sub

    <Fact>
    Public Sub Tray_HidesAndBringsBackTheWindow()
        Login("kim")

        UI(Sub() Main.MainMenu_숨기기.PerformClick())
        Assert.False(UI(Function() Main.Visible))
        Assert.True(UI(Function() Main.TrayIcon.Visible))
        UI(Sub() Raise(Main.TrayIcon, "OnDoubleClick", EventArgs.Empty))
        Assert.True(UI(Function() Main.Visible))

        UI(Sub() Press(Main.PictureBox_Close))
        WaitFor(Function() Not UI(Function() Main.Visible))
        Assert.True(UI(Function() MyInfo.LoginFlag))
        UI(Sub() Main.TrayPopupMenu_메신저열기.PerformClick())
        Assert.True(UI(Function() Main.Visible))
    End Sub

    <Fact>
    Public Sub TrayLogin_ShowsTheLoginPanel()
        Logout()
        UI(Sub() Main.Close())
        WaitFor(Function() Not UI(Function() Main.Visible))
        Assert.False(UI(Function() Main.TrayPopupMenu_로그아웃.Enabled))

        UI(Sub() Main.TrayPopupMenu_로그인.PerformClick())

        Assert.True(UI(Function() Main.Visible AndAlso Main.LoginPanel.Visible))
        Assert.Same(UI(Function() Main.LoginID), UI(Function() Main.ActiveControl))
    End Sub

    <Fact>
    Public Sub ReceiveFolder_IsCreatedAndOpened()
        Messenger.Start()
        Dim Folder As String = UI(Function() EnvironmentInfo.FileReceivePath).Replace("\", "/")
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)

        UI(Sub() Main.MainMenu_받은파일폴더열기.PerformClick())

        Assert.True(Directory.Exists(Folder))
    End Sub

    ' Ends the processes (updater, relaunched messenger) started under this HOME.
    Private Shared Sub KillUnder(ByVal Home As String)
        For Each Folder As String In Directory.GetDirectories("/proc")
            Try
                If File.ReadAllText(Folder & "/environ").Contains("HOME=" & Home & Chr(0)) Then Process.GetProcessById(CInt(Path.GetFileName(Folder))).Kill()
            Catch
            End Try
        Next
    End Sub

    ' Whether a process runs under this HOME whose command line holds this text.
    Private Shared Function RunningUnder(ByVal Home As String, ByVal CommandLine As String) As Boolean
        For Each Folder As String In Directory.GetDirectories("/proc")
            Try
                If File.ReadAllText(Folder & "/environ").Contains("HOME=" & Home & Chr(0)) AndAlso File.ReadAllText(Folder & "/cmdline").Contains(CommandLine) Then Return True
            Catch
            End Try
        Next
        Return False
    End Function

    Private Shared Function ChildValues(ByVal UserID As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"MessengerServerPortNo", Server.PortNo.ToString}, {"AutoLogin", "True"}, {"LoginID", UserID},
            {"LoginPassword", UI(Function() EncryptData("1234"))}}
    End Function

    <Fact>
    Public Sub Update_NewerVersion_StartsTheUpdaterWhichRestartsTheClientWithNoUpdate()
        Messenger.Start()
        Dim Home As String = Path.Combine(Path.GetTempPath(), "update" & Guid.NewGuid.ToString("N"))
        Dim Park As New Peer("park")
        Dim Version As String = Server.LatestVersion
        Server.LatestVersion = "9.0.0.0"
        Try
            Dim Child As Process = StartChild(ChildValues("choi"), Home)

            Park.WaitFrame("AE", Function(F) F(2) = "choi" And F(3) = "1", 60)
            Assert.True(Child.WaitForExit(60000))
            Park.WaitFrame("AE", Function(F) F(2) = "choi" And F(3) = "0")

            ' The updater starts the client again with NoUpdate: it logs in and stays.
            Park.WaitFrame("AE", Function(F) F(2) = "choi" And F(3) = "1", 60)
            Thread.Sleep(3000)
            Assert.True(RunningUnder(Home, "Core Messenger.exe" & Chr(0) & "NoUpdate"))
            SyncLock Park.Frames
                Assert.Null(Park.Frames.Find(Function(F) F(0) = "AE" AndAlso F(2) = "choi" AndAlso F(3) = "0"))
            End SyncLock
        Finally
            Server.LatestVersion = Version
            KillUnder(Home)
            Park.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Exit_FromTheMenu_EndsTheProgram()
        Messenger.Start()
        Dim Home As String = Path.Combine(Path.GetTempPath(), "exit" & Guid.NewGuid.ToString("N"))
        Dim Values As Dictionary(Of String, String) = ChildValues("choi")
        Values("MessengerMainLeft") = "700"
        Values("MessengerMainTop") = "0"
        Dim Park As New Peer("park")
        Dim Child As Process = StartChild(Values, Home)
        Park.WaitFrame("AE", Function(F) F(2) = "choi" And F(3) = "1", 60)
        Thread.Sleep(1000)

        ' The 파일 menu, then its last item 끝내기, clicked with the mouse.
        Process.Start("xdotool", "mousemove 737 40 click 1").WaitForExit()
        Thread.Sleep(1000)
        Process.Start("xdotool", "mousemove 780 169").WaitForExit()
        Thread.Sleep(500)
        Process.Start("xdotool", "click 1 mousemove 1279 0").WaitForExit()

        Assert.True(Child.WaitForExit(30000))
        Park.WaitFrame("AE", Function(F) F(2) = "choi" And F(3) = "0")
        Assert.Contains("MessengerMainWidth", File.ReadAllText(Path.Combine(Home, ".mono/registry/CurrentUser/software/soltato/core messenger/values.xml")))
        Park.Close()
    End Sub

    ' The server's rules: a state goes to everyone, the sender too, with IP and port when online;
    ' a dropped connection goes offline; the password changes only with the right old one.
    <Fact>
    Public Sub Server_BroadcastsStatesAndDrops()
        Messenger.Start()
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")

        Lee.Send("AE4")
        Assert.Equal(4, Park.WaitFrame("AE", Function(F) F(2) = "lee" And F(3) = "4").Length)
        Lee.WaitFrame("AE", Function(F) F(2) = "lee" And F(3) = "4")
        Lee.Send("AE1")
        Assert.Equal(6, Park.WaitFrame("AE", Function(F) F(2) = "lee" And F(3) = "1").Length)

        Lee.Close()
        Park.WaitFrame("AE", Function(F) F(2) = "lee" And F(3) = "0")
        Park.Close()
    End Sub

    <Fact>
    Public Sub Server_RefusesAPasswordChangeWithTheWrongOldOne()
        Messenger.Start()
        Dim Choi As New Peer("choi")

        Choi.Send("CC" & MD5Encode("0000") & Chr(3) & MD5Encode("5678"))

        Assert.Equal("2", Choi.WaitFrame("CC")(1))
        Choi.Close()
    End Sub

End Class
