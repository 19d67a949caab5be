Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a close the user starts with the title bar or Escape is turned into a hide to the tray;
    ''' Application.Exit from the quit menus and a Windows shutdown arrive with another CloseReason
    ''' and take the Else branch, which really ends the program.
    ''' </summary>
    Private Sub MessengerMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' Cancelling keeps the form and its socket alive, so the user stays logged in while
            ' only the tray icon shows.
            e.Cancel = True
            Me.Hide()

            ReduceMemory() '메모리 줄임
            TrayIcon.Visible = True

        Else
            ' Logout runs before the position is saved and before End, because End stops the
            ' process at once and no later handler would get the chance.
            LogoutProcess() '무조건 로그아웃
            Try
                WriteRegKey("Software\Soltato\Core Messenger", "MessengerMainLeft", Me.Left)
                WriteRegKey("Software\Soltato\Core Messenger", "MessengerMainTop", Me.Top)
                WriteRegKey("Software\Soltato\Core Messenger", "MessengerMainWidth", Me.Width)
                WriteRegKey("Software\Soltato\Core Messenger", "MessengerMainHeight", Me.Height)
                ' Disposing the tray icon removes it from the notification area; without this, a
                ' dead icon can stay there until the mouse passes over it.
                TrayIcon.Dispose()
            Catch
            End Try

            ' Mono's Application.Exit holds its form list locked while it raises FormClosing, and
            ' End waits for finalizers that need that list, so End runs once this close is over.
            BeginInvoke(New MethodInvoker(Sub() End))
        End If

    End Sub

    ''' <summary>
    ''' F9 and the settings menu share the same guard, so pressing it while the settings dialog is
    ''' already open does nothing.
    ''' </summary>
    Private Sub MessengerMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F9 Then
            If Form_Setting.Visible = False Then
                Form_Setting.TabControl1.SelectTab(0)
                Form_Setting.ShowDialog(Me)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape goes through the normal close path, which arrives as UserClosing and
            ' therefore hides to the tray rather than quitting.
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.F Then
            SearchTextBox.Focus()
        ElseIf e.Control And e.KeyCode = Keys.Tab Then
            ' The toggle handler is called with Nothing for both arguments, so it must not read
            ' sender or e.
            Label_GroupToggle_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub MessengerMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Install As String
        Dim ScreenSize As Rectangle

        ' The install stamp is written once, on the first run, as a fixed-width yyyyMMdd string,
        ' and is read back on every later start.
        Install = ReadRegKey("Software\Soltato\Core Messenger", "Install", "")
        If Install = "" Then
            Install = Format(Now(), "yyyyMMdd")
            WriteRegKey("Software\Soltato\Core Messenger", "Install", Install)
        End If
        ' Both sides are yyyyMMdd strings of equal width, so the string comparison orders them
        ' like dates. If the stamp is day D, then on day D+3 the shifted date equals D and the
        ' trial ends, so it runs on days D to D+2.
        If Format(DateAdd(DateInterval.Day, -3, Now()), "yyyyMMdd") >= Install Then
            ShowMessageBox("알림", "체험판 사용기간이 만료되었습니다.", True)
            End
        End If

        ScreenSize = Screen.PrimaryScreen.WorkingArea

        ' The defaults centre the form in the working area using integer division; for example, a
        ' 1920-wide area and a 300-wide form give a left of 960 - 150 = 810.
        Me.Left = ReadRegKey("Software\Soltato\Core Messenger", "MessengerMainLeft", ScreenSize.Width \ 2 - Me.Width \ 2)
        Me.Top = ReadRegKey("Software\Soltato\Core Messenger", "MessengerMainTop", ScreenSize.Height \ 2 - Me.Height \ 2)
        Me.Width = ReadRegKey("Software\Soltato\Core Messenger", "MessengerMainWidth", Me.Width)
        Me.Height = ReadRegKey("Software\Soltato\Core Messenger", "MessengerMainHeight", Me.Height)

        ' Position is clamped before size. A saved width of 2000 on a 1920-wide area first gives a
        ' left of -80, which the next check turns into 0, and only then is the width cut to 1920.
        If Me.Left + Me.Width > ScreenSize.Width Then Me.Left = ScreenSize.Width - Me.Width
        If Me.Top + Me.Height > ScreenSize.Height Then Me.Top = ScreenSize.Height - Me.Height
        If Me.Left < 0 Then Me.Left = 0
        If Me.Top < 0 Then Me.Top = 0
        If Me.Width > ScreenSize.Width Then Me.Width = ScreenSize.Width
        If Me.Height > ScreenSize.Height Then Me.Height = ScreenSize.Height

        Label_Title.Parent = PictureBox_Title '라벨의 부모를 픽처로 바꾸면 배경이 투명하게 이루어진다
        MemoLabel.Top = MemoLabel.Top

        ' Each region is built from the control's image, so clicks and painting follow the image's
        ' shape instead of the rectangular bounds.
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)
        MyImage.SizeMode = PictureBoxSizeMode.Normal
        MyImage.Region = GetRegion(MyImage.Image, False)

        Picture_Memo.Region = GetRegion(Picture_Memo.Image, False)
        Picture_Setting.Region = GetRegion(Picture_Setting.Image, True)

        LoginButton.Region = GetRegion(LoginButton.Image, False)

        ' The tray starts with the offline icon because no login has happened yet at this point.
        TrayIcon.Icon = Resource_Messenger.오프라인아이콘
        '멀티셀렉트트리뷰를 위해 제공되는 멀티셀렉트모드를 끈다
        Try
            ' Each tree's current window value is read, the &H100000 bit is cleared and the &H8000
            ' bit is set; Not binds before And, and And binds before Or. Any failure is ignored,
            ' so the trees keep their old style.
            SetWindowLong(CompanyTree.Handle, -16, GetWindowLong(CompanyTree.Handle, -16) And Not &H100000 Or &H8000)
            SetWindowLong(PrivateTree.Handle, -16, GetWindowLong(PrivateTree.Handle, -16) And Not &H100000 Or &H8000)
            SetWindowLong(FavoriteTree.Handle, -16, GetWindowLong(FavoriteTree.Handle, -16) And Not &H100000 Or &H8000)
        Catch
        End Try

        ' This must run before the checks below, because they all read EnvironmentInfo.
        ReadEnvironmentInfo() '환경설정정보 : EnvironmentInfo 변수에 저장한다

        '아이디 저장 체크
        IDSaveCheckBox.Checked = EnvironmentInfo.LoginIDSaveFlag
        If EnvironmentInfo.LoginIDSaveFlag Then
            LoginID.Text = MyInfo.LoginID
        End If

        '자동로그인 체크
        AutoLoginCheckBox.Checked = EnvironmentInfo.AutoLogin
        If EnvironmentInfo.AutoLogin Then
            ' Auto-login uses the trimmed saved ID and password, and it connects only when both
            ' are non-empty; otherwise the filled-in fields just wait for a manual login.
            LoginID.Text = Trim(MyInfo.LoginID)
            LoginPassword.Text = Trim(MyInfo.LoginPassword)
            If LoginID.Text.Length > 0 And LoginPassword.Text.Length > 0 Then
                ServerConnectProcess() '서버에 연결
            End If
        End If

        '항상위 체크
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        ' The menu check mark, TopMost and SetAlwaysOnTop are kept in step here and in the menu
        ' handler, so the mark always reflects the real window state.
        MainMenu_항상위.Checked = Me.TopMost
        SetAlwaysOnTop(MainMenu_항상위.Checked) '항상위로 설정

    End Sub

    Private Sub MessengerMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '로그인이 되지 않았을 경우 아이디에 포커스 설정
        If MyInfo.LoginFlag = False Then
            ' Focus is set in Shown rather than Load because a control cannot take focus before
            ' its form is visible.
            LoginID.Focus()
        End If
    End Sub

    Private Sub MainMenu_로그아웃_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_로그아웃.Click
        LogoutProcess() '로그아웃
    End Sub

    Private Sub MainMenu_쪽지보관함열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_쪽지보관함열기.Click
        ' MemoIndex is reset only when the memo box is opened fresh; if it is already open, its
        ' current position is kept and the window is just restored and brought forward.
        If Form_MemoBox.Visible = False Then
            Form_MemoBox.MemoIndex = 0
            Form_MemoBox.Show()
        End If
        Form_MemoBox.WindowState = FormWindowState.Normal '원상태로 윈도우상태를 변경한다
        Form_MemoBox.BringToFront() '윈도우를 최상위로 가져온다
        Form_MemoBox.Activate() '윈도우를 활성화로 설정한다
    End Sub

    Private Sub MainMenu_받은파일폴더열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_받은파일폴더열기.Click
        Try
            ' Creating the folder first means Explorer always has an existing path to open, even
            ' on the first use; any error from either call is swallowed.
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
            System.Diagnostics.Process.Start(EnvironmentInfo.FileReceivePath)
        Catch
        End Try
    End Sub

    Private Sub MainMenu_숨기기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_숨기기.Click
        ' This is the same hide-to-tray path as closing the window, so the session stays logged
        ' in.
        Me.Hide()
        TrayIcon.Visible = True
        ReduceMemory()
    End Sub

    Private Sub MainMenu_끝내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_끝내기.Click
        ' Application.Exit raises FormClosing with a non-user reason, so the logout and the
        ' position saving still run.
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The menu item and the settings picture share this handler; the dialog always opens on its
    ''' first tab.
    ''' </summary>
    Private Sub MainMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_환경설정.Click, Picture_Setting.Click
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub TrayPopupMenu_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_홈페이지가기.Click
        System.Diagnostics.Process.Start(CompanyWebSite)
    End Sub

    Private Sub MainMenu_항상위_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_항상위.Click

        ' The click flips the check mark itself, and TopMost follows the new state.
        MainMenu_항상위.Checked = Not (MainMenu_항상위.Checked)

        If MainMenu_항상위.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        SetAlwaysOnTop(MainMenu_항상위.Checked) '항상위로 설정

    End Sub

    Private Sub TrayPopupMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_환경설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub TrayPopupMenu_메신저열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_메신저열기.Click
        ' The window is restored before Show so that a window hidden while minimized comes back at
        ' normal size.
        Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.BringToFront()
        Me.Activate()
        LoginID.Focus()
    End Sub

    Private Sub TrayPopupMenu_끝내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_끝내기.Click
        Application.Exit()
    End Sub

    Private Sub MiniPopupMenu_끝내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_끝내기.Click
        Application.Exit()
    End Sub

    Private Sub MainMenu_그룹추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹추가.Click
        Dim SendData As String, GroupName As String, I As Integer, Cnt As Integer
        Dim NodeObj As TreeNode, BFind As Boolean

        Dim TmpUinfo As New UserInfoType

        Cnt = 0
        Do
            BFind = False
            I += 1
            GroupName = "새 그룹 #" & I.ToString()
            ' Group entries in the private list are recognized by a LoginID starting with "G", and
            ' their display name is in LoginName.
            For Each NodeObj In PrivateTreeNodeList
                TmpUinfo = NodeObj.Tag
                If Mid(TmpUinfo.LoginID, 1, 1) = "G" And TmpUinfo.LoginName = GroupName Then
                    '이름이 같은 그룹을 찾았다
                    BFind = True
                    Exit For
                End If
            Next
            If BFind Then
                Cnt += 1
                If Cnt >= 100 Then
                    ShowMessageBox("코어 메신저", "그룹 생성을 실패 했습니다.\n비슷한 그룹명이 너무 많습니다.", True)
                    Exit Sub
                End If
            Else
                ' The first free name ends the search. For example, if #1 and #2 exist, the loop
                ' stops at I = 3 and sends "AI새 그룹 #3".
                Exit Do
            End If
        Loop
        SendData = "AI" & GroupName
        ' The group is not added to the tree here; only the command is sent to the server.
        Socket.SendData(SendData)
    End Sub

    Private Sub MainMenu_그룹이름변경_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹이름변경.Click
        Dim Uinfo As UserInfoType

        Uinfo = New UserInfoType
        ' Only group nodes (LoginID starting with "G") can be renamed; for friend nodes and when
        ' nothing is selected, the click does nothing.
        If PrivateTree.SelectedNode Is Nothing = False Then
            Uinfo = PrivateTree.SelectedNode.Tag
            If Mid(Uinfo.LoginID, 1, 1) = "G" Then
                PrivateTree.LabelEdit = True
                If PrivateTree.SelectedNode.IsEditing = False Then
                    ' The node text is reset to the stored group name so the edit box starts from
                    ' the bare name.
                    PrivateTree.SelectedNode.Text = Uinfo.LoginName
                    PrivateTree.SelectedNode.BeginEdit()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' On both trees a group node shows image 1 while collapsed and image 0 while expanded, for
    ''' normal and selected states alike.
    ''' </summary>
    Private Sub PrivateTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles PrivateTree.AfterCollapse
        '그룹트리의 그룹에 대한 아이콘을 바꾼다
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub PrivateTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles PrivateTree.AfterExpand
        '그룹트리의 그룹에 대한 아이콘을 바꾼다
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub FavoriteTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FavoriteTree.AfterCollapse
        '- 즐겨찾기트리의 그룹에 대한 아이콘을 바꾼다
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub FavoriteTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FavoriteTree.AfterExpand
        '- 즐겨찾기트리의 그룹에 대한 아이콘을 바꾼다
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    ''' <summary>
    ''' e.Label is Nothing when the edit ends without a change, so nothing is sent in that case.
    ''' </summary>
    Private Sub PrivateTree_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles PrivateTree.AfterLabelEdit
        Dim SendData As String, Uinfo As UserInfoType

        Uinfo = New UserInfoType
        If e.Label Is Nothing = False Then
            If (e.Label.Length > 0) Then
                e.Node.EndEdit(False)
                ' Label editing is switched back off so other nodes cannot be renamed by clicking;
                ' it is only enabled again by the rename menu.
                PrivateTree.LabelEdit = False
                Uinfo = PrivateTree.SelectedNode.Tag

                ' The "G" prefix is stripped with Mid(…, 2). The fields group id, old name and new
                ' name are joined with Chr(2); the node text is accepted locally before the server
                ' replies.
                SendData = "AJ" & Mid(Uinfo.LoginID, 2) & Chr(2) & Uinfo.LoginName & Chr(2) & e.Label
                Socket.SendData(SendData)
            Else
                ' An empty new name is rejected, and the node goes back to its previous text.
                e.CancelEdit = True
                PrivateTree.LabelEdit = False
            End If
        Else
            PrivateTree.LabelEdit = False
        End If
    End Sub

    Private Sub MainMenu_그룹삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_그룹삭제.Click
        Dim Uinfo As UserInfoType, SendData As String
        If PrivateTree.SelectedNode Is Nothing = False Then
            Uinfo = PrivateTree.SelectedNode.Tag
            If Mid(Uinfo.LoginID, 1, 1) = "G" Then
                ' The group is removed only after the user confirms; the command carries just the
                ' group id without its "G" prefix.
                If ShowQuestionBox("코어 메신저", "" & Uinfo.LoginName & "\n그룹을 목록에서 삭제합니다.", False) = True Then
                    SendData = "AK" & Mid(Uinfo.LoginID, 2)
                    Socket.SendData(SendData)
                End If
            End If
        End If
    End Sub

    Private Sub MainMenu_친구삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_친구삭제.Click, PopupMenu_친구삭제.Click
        Dim SendData As String = "", UinfoG As UserInfoType, Name As String = ""
        Dim Cnt As Integer, TmpUinfo As UserInfoType, Node As TreeNode, Element As String

        If PrivateTree.SelectedNode Is Nothing = False Then
            ' With one node selected, only a friend node (prefix "U") is acted on. Its parent node
            ' supplies the group, so the command names both the group and the friend.
            If PrivateTree.SelectedNodes.Count = 1 Then
                TmpUinfo = PrivateTree.SelectedNode.Tag
                If Mid(TmpUinfo.LoginID, 1, 1) = "U" Then
                    If ShowQuestionBox("코어 메신저", "[" & TmpUinfo.Position & "] " & TmpUinfo.LoginName & "\n님을 친구 목록에서 삭제합니다.", False) = True Then
                        UinfoG = PrivateTree.SelectedNode.Parent.Tag
                        SendData = "AO" & Mid(UinfoG.LoginID, 2) & Chr(2) & Mid(TmpUinfo.LoginID, 2)
                        Socket.SendData(SendData)
                    End If
                End If
            ElseIf PrivateTree.SelectedNodes.Count > 1 Then
                ' When several nodes are selected, group nodes and the user's own entry are
                ' skipped. Each removal is queued as its own command, ending in Chr(127).
                For Each Node In PrivateTree.SelectedNodes
                    TmpUinfo = Node.Tag
                    If Mid(TmpUinfo.LoginID, 1, 1) = "U" Then
                        If Mid(TmpUinfo.LoginID, 2) <> MyInfo.LoginID Then
                            Cnt += 1
                            If Cnt = 1 Then
                                Name = "[" & TmpUinfo.Position & "] " & TmpUinfo.LoginName
                            End If

                            UinfoG = Node.Parent.Tag
                            SendData &= "AO" & Mid(UinfoG.LoginID, 2) & Chr(2) & Mid(TmpUinfo.LoginID, 2) & Chr(127)

                        End If
                    End If
                Next
                ' Confirmation and sending happen only when more than one friend qualified; the
                ' dialog names the first one and counts the rest.
                If Cnt > 1 Then
                    If ShowQuestionBox("코어 메신저", Name & " 님 외에 " & Cnt - 1 & " 명을\n친구 목록에서 삭제합니다.", False) = True Then
                        ' The queue ends with Chr(127), so Split gives a trailing empty element,
                        ' which is skipped; each remaining element goes out as a separate send.
                        For Each Element In Split(SendData, Chr(127))
                            If Element <> "" Then
                                Socket.SendData(Element)
                            End If
                        Next
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub MainMenu_친구추가_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_친구추가.Click
        Dim SendData As String = "", UinfoG As UserInfoType, Name As String = ""
        Dim Cnt As Integer, TmpUinfo As UserInfoType, Node As TreeNode, Element As String

        ' The target group comes from the Tag of the menu item that raised the click; an empty
        ' LoginID there means no group, and nothing happens.
        UinfoG = sender.tag '그룹
        If UinfoG.LoginID <> "" Then
            If CompanyTree.SelectedNode Is Nothing = False Then
                If CompanyTree.SelectedNodes.Count = 1 Then
                    TmpUinfo = CompanyTree.SelectedNode.Tag
                    If Mid(TmpUinfo.LoginID, 1, 1) = "U" Then
                        ' Adding yourself is refused with a message in the single-selection case,
                        ' while the multi-selection loop below skips your own entry silently.
                        If Mid(TmpUinfo.LoginID, 2) = MyInfo.LoginID Then
                            ShowMessageBox("코어 메신저", "내 자신은 친구로 추가할 수 없습니다.", True)
                        Else
                            If ShowQuestionBox("코어 메신저", "[" & TmpUinfo.Position & "] " & TmpUinfo.LoginName & " 님을\n" & UinfoG.LoginName & " 그룹에 추가 합니다.", False) = True Then
                                ' The command joins the group id and the user id, both without
                                ' their one-letter prefixes, with Chr(2), the same layout the
                                ' removal command uses.
                                SendData = "AN" & Mid(UinfoG.LoginID, 2) & Chr(2) & Mid(TmpUinfo.LoginID, 2)
                                Socket.SendData(SendData)
                            End If
                        End If
                    End If
                ElseIf CompanyTree.SelectedNodes.Count > 1 Then
                    ' Selected nodes come from the company tree. Only user entries other than your
                    ' own are queued, each as an "AN" command ending in Chr(127).
                    For Each Node In CompanyTree.SelectedNodes
                        TmpUinfo = Node.Tag
                        If Mid(TmpUinfo.LoginID, 1, 1) = "U" Then
                            If Mid(TmpUinfo.LoginID, 2) <> MyInfo.LoginID Then
                                Cnt += 1
                                If Cnt = 1 Then
                                    Name = "[" & TmpUinfo.Position & "] " & TmpUinfo.LoginName
                                End If
                                SendData &= "AN" & Mid(UinfoG.LoginID, 2) & Chr(2) & Mid(TmpUinfo.LoginID, 2) & Chr(127)
                            End If
                        End If
                    Next
                    ' The batch is confirmed and sent when at least one user qualified, one send
                    ' per queued command.
                    If Cnt >= 1 Then
                        If ShowQuestionBox("코어 메신저", Name & " 님 외에 " & Cnt - 1 & " 명을\n" & UinfoG.LoginName & " 그룹에 추가합니다.", False) = True Then
                            For Each Element In Split(SendData, Chr(127))
                                If Element <> "" Then
                                    Socket.SendData(Element)
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Class
