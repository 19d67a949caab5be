Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a status code from 0 to 6 to every status display, sends it to the server and
    ''' redraws the banner of each open chat window. State 0 is shown as online (1) but is not sent.
    ''' Unless Wait is True, TimerWaitFlag is cleared. The whole body runs inside a Try with an
    ''' empty Catch, so any exception silently ends the update and skips the remaining steps.
    ''' </summary>
    Public Sub MyStateProcess(ByVal State As Integer, Optional ByVal Wait As Boolean = False)
        ' This runs before the Try, so the tray icon becomes visible even if a later step throws.
        TrayIcon.Visible = True
        Try
            ' A State of 0 is stored as 1. For example, LogInProcess calls MyStateProcess(0), so
            ' LoginState becomes 1 and the online items are checked. Values outside 0 to 6 are
            ' stored unchanged and match no Case below, which leaves every status item unchecked.
            MyInfo.LoginState = IIf(State = 0, 1, State)
            If Not Wait Then
                ' Callers that pass Wait = True leave TimerWaitFlag as it was.
                TimerWaitFlag = False
            End If

            '우리의 상태
            '   0 = 오프라인(공개되지 않음)
            '   1 = 온라인(정상)
            '   2 = 자리비움(정상)
            '   3 = 다른 작업 중(정상)
            '   4 = 통화 중(전체메세지 가능, 일부메세지 불가, 메세지전송은 가능, 메세지수신은 불가능)
            '   5 = 회의 중(전체메세지 가능, 일부메세지 불가, 메세지전송은 가능, 메세지수신은 불가능)
            '   6 = 외근 중(전체메세지 가능, 일부메세지 불가, 메세지전송은 가능, 메세지수신은 불가능)
            '우리의 상태 변경 명령때문에 대화창이 그 상태에 대한 무응답 경고창이 자동 출력되지는 않는다.

            '나의 상태를 변경

            Dim StateData As String
            ' FlagText is reused in each personal chat: first it holds the partner's status text,
            ' then it is overwritten with the user's own status text.
            Dim FlagText As String

            '메뉴 e 트레이 아이콘 및 상태표시창의 내상태를 변경해서 표시하는 부분
            MainMenu_온라인.Checked = False
            ' All eighteen items are cleared before the Select below sets one, so for states 1 to
            ' 6 exactly one item per menu ends up checked.
            MainMenu_자리비움.Checked = False
            MainMenu_다른작업중.Checked = False
            MainMenu_통화중.Checked = False
            MainMenu_회의중.Checked = False
            MainMenu_외근중.Checked = False
            MiniPopupMenu_온라인.Checked = False
            MiniPopupMenu_자리비움.Checked = False
            MiniPopupMenu_다른작업중.Checked = False
            MiniPopupMenu_통화중.Checked = False
            MiniPopupMenu_회의중.Checked = False
            MiniPopupMenu_외근중.Checked = False
            TrayPopupMenu_온라인.Checked = False
            TrayPopupMenu_자리비움.Checked = False
            TrayPopupMenu_다른작업중.Checked = False
            TrayPopupMenu_통화중.Checked = False
            TrayPopupMenu_회의중.Checked = False
            TrayPopupMenu_외근중.Checked = False

            ' The branch is chosen by the stored LoginState, not by State, so a call with 0 takes
            ' the online branch.
            Select Case MyInfo.LoginState
                Case 1
                    MainMenu_온라인.Checked = True
                    MiniPopupMenu_온라인.Checked = True
                    TrayPopupMenu_온라인.Checked = True
                    ' The label reads "[Position] Name (status)", and each branch writes its own
                    ' status word.
                    MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (온라인)"
                    TrayIcon.Icon = Resource_Messenger.온라인아이콘
                    TrayIcon.Text = "코어 메신저 - 온라인 상태입니다."

                    ' Only the six status items in each open chat window's MainMenu are
                    ' synchronised here. Every one of them is set explicitly, so no earlier check
                    ' survives.
                    For Each UserDialog As Form_Dialog In UserDialogList.Values
                        With UserDialog
                            .MainMenu_온라인.Checked = True
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next

                Case 2
                    MainMenu_자리비움.Checked = True
                    MiniPopupMenu_자리비움.Checked = True
                    TrayPopupMenu_자리비움.Checked = True
                    MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (자리비움)"
                    TrayIcon.Icon = Resource_Messenger.자리비움아이콘
                    TrayIcon.Text = "코어 메신저 - 자리비움 상태입니다."

                    For Each UserDialog As Form_Dialog In UserDialogList.Values
                        With UserDialog
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = True
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next

                Case 3
                    MainMenu_다른작업중.Checked = True
                    MiniPopupMenu_다른작업중.Checked = True
                    TrayPopupMenu_다른작업중.Checked = True
                    MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (다른 작업 중)"
                    TrayIcon.Icon = Resource_Messenger.다른작업중아이콘
                    TrayIcon.Text = "코어 메신저 - 다른 작업 중 상태입니다."

                    For Each UserDialog As Form_Dialog In UserDialogList.Values
                        With UserDialog
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = True
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next

                Case 4
                    MainMenu_통화중.Checked = True
                    MiniPopupMenu_통화중.Checked = True
                    TrayPopupMenu_통화중.Checked = True
                    MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (통화 중)"
                    TrayIcon.Icon = Resource_Messenger.통화중아이콘
                    TrayIcon.Text = "코어 메신저 - 통화 중 상태입니다."

                    For Each UserDialog As Form_Dialog In UserDialogList.Values
                        With UserDialog
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = True
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = False
                        End With
                    Next

                Case 5
                    MainMenu_회의중.Checked = True
                    MiniPopupMenu_회의중.Checked = True
                    TrayPopupMenu_회의중.Checked = True
                    MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (회의 중)"
                    TrayIcon.Icon = Resource_Messenger.회의중아이콘
                    TrayIcon.Text = "코어 메신저 - 회의 중 상태입니다."

                    For Each UserDialog As Form_Dialog In UserDialogList.Values
                        With UserDialog
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = True
                            .MainMenu_외근중.Checked = False
                        End With
                    Next

                Case 6
                    MainMenu_외근중.Checked = True
                    MiniPopupMenu_외근중.Checked = True
                    TrayPopupMenu_외근중.Checked = True
                    MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (외근 중)"
                    TrayIcon.Icon = Resource_Messenger.외근중아이콘
                    TrayIcon.Text = "코어 메신저 - 외근 중 상태입니다."

                    For Each UserDialog As Form_Dialog In UserDialogList.Values
                        With UserDialog
                            .MainMenu_온라인.Checked = False
                            .MainMenu_자리비움.Checked = False
                            .MainMenu_다른작업중.Checked = False
                            .MainMenu_통화중.Checked = False
                            .MainMenu_회의중.Checked = False
                            .MainMenu_외근중.Checked = True
                        End With
                    Next
            End Select

            '상태를 서버에 전송
            If State <> 0 Then
                ' Sending happens after the local menus and icon have changed. If SendData throws,
                ' the displays already show the new state, but the chat windows below are not
                ' updated. For example, State 5 sends "AE5".
                StateData = "AE" & State.ToString
                Socket.SendData(StateData)
            End If

            '모든 대화창에 대한 처리(나의 상태변경으로 인한 대화창 경고문 출력처리 및 그외 처리)
            For Each UserDialog As Form_Dialog In UserDialogList.Values.ToArray
                If UserDialog.IsDisposed Then Continue For
                With UserDialog
                    ' DialogType 0 is handled as a personal chat and 1 as a group chat. Windows
                    ' with any other DialogType are left untouched by this loop.
                    If .DialogType = 0 Then
                        '개인대화창인 경우
                        Dim UserInfo As UserInfoType

                        ' The partner's record is looked up by the window's DestinationID, and its
                        ' LoginState decides both the status picture and the banner text.
                        UserInfo = GetUserInfo(.DestinationID)

                        ' Each case sets the banner text and the status picture together. In Case
                        ' Else the picture keeps its previous image and the text is empty.
                        Select Case UserInfo.LoginState
                            Case 0
                                FlagText = "오프라인"
                                .PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                            Case 1
                                FlagText = ""
                                .PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                            Case 2
                                FlagText = "자리비움"
                                .PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                            Case 3
                                FlagText = "다른 작업 중"
                                .PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                            Case 4
                                FlagText = "통화 중"
                                .PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                            Case 5
                                FlagText = "회의 중"
                                .PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                            Case 6
                                FlagText = "외근 중"
                                .PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                            Case Else
                                FlagText = ""
                        End Select

                        ' The window region is rebuilt from whatever image the picture box now
                        ' holds, so its visible shape follows the status picture.
                        .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)

                        ' flag records whether the partner banner already holds a line. The user's
                        ' own status line is then appended below it instead of replacing it.
                        Dim flag As Boolean

                        ' Only an offline partner (0) hides the input TextBox and greys out and
                        ' disables Panel3. Other non-online partner states only show a warning.
                        ' Only the online branch below shows the box again and re-enables the
                        ' panel.
                        If UserInfo.LoginState <> 1 Then
                            '오프라인 또는 상대가 상태변경 상태인 경우
                            If UserInfo.LoginState = 0 Then
                                '오프라인
                                .UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님은 [" & FlagText & "] 상태 입니다."
                                .TextBox.Visible = False
                                .Panel3.BackColor = Color.Gainsboro
                                .Panel3.Enabled = False
                            Else
                                ' This message is used for partner states 2 to 6 and for any
                                ' unknown state, which gives empty brackets.
                                .UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 [" & FlagText & "] 이므로 응답하지 않을 수 있습니다."
                            End If
                            flag = True
                        Else
                            '온라인인 경우
                            .UserOtherText.Text = ""
                            .TextBox.Visible = True
                            .Panel3.BackColor = Color.White
                            .Panel3.Enabled = True
                            flag = False
                        End If

                        ' Refresh repaints the banner at once, without waiting for the message
                        ' loop.
                        .UserOther.Refresh()
                        .UserOtherText.Refresh()

                        '나의 상태가 온라인이 아닌 경우
                        If MyInfo.LoginState <> 1 Then

                            ' State 0 cannot reach this point because it is stored as 1. Values
                            ' outside 2 to 6 produce empty brackets in the message.
                            Select Case MyInfo.LoginState
                                Case 2
                                    FlagText = "자리비움"
                                Case 3
                                    FlagText = "다른 작업 중"
                                Case 4
                                    FlagText = "통화 중"
                                Case 5
                                    FlagText = "회의 중"
                                Case 6
                                    FlagText = "외근 중"
                                Case Else
                                    FlagText = ""
                            End Select

                            If flag Then
                                ' Example: the partner is away and the user is in a meeting. The
                                ' banner then shows the partner warning, a line break, and then
                                ' the user's own status line.
                                .UserOtherText.AppendText(vbCrLf)
                            End If

                            .UserOtherText.AppendText("회원님은 현재 [" & FlagText & "] 으로 설정되어 있습니다.")
                            .UserOther.Visible = True
                            .UserOtherText.Visible = True
                            ' While the banner is shown, the chat text box starts at 43 and is 46
                            ' shorter than CenterPanel. Without the banner it starts at 3 and is 6
                            ' shorter. With a panel height of 300, the heights are 254 and 294.
                            .RichTextBox.Top = 43
                            .RichTextBox.Height = .CenterPanel.Height - 46
                            .UserOther.Refresh()
                            .UserOtherText.Refresh()
                            .UserOtherText.BringToFront()

                        Else
                            '나의 상태가 온라인 인 경우
                            If flag Then
                                ' Here the banner is shown only because of the partner's state.
                                ' Its text was already set by the partner branch above.
                                .UserOther.Visible = True
                                .UserOtherText.Visible = True
                                .RichTextBox.Top = 43
                                .RichTextBox.Height = .CenterPanel.Height - 46
                                .UserOtherText.BringToFront()
                            Else
                                ' Both sides are online, so the banner is hidden and the chat text
                                ' box takes back the full panel height.
                                .UserOther.Visible = False
                                .UserOtherText.Visible = False
                                .RichTextBox.Top = 3
                                .RichTextBox.Height = .CenterPanel.Height - 6
                            End If

                        End If
                        ' DoEvents lets the pending resize and repaint run before ScrollToCaret,
                        ' so the view scrolls against the new height. It also lets other queued
                        ' event handlers run at this point.
                        System.Windows.Forms.Application.DoEvents()
                        .RichTextBox.ScrollToCaret()

                    ' Group chats have no single partner, so the banner carries only the user's
                    ' own status. Its Text is replaced here, not appended.
                    ElseIf .DialogType = 1 Then
                        '그룹대화창인 경우
                        If MyInfo.LoginState <> 1 Then

                            Select Case MyInfo.LoginState
                                Case 2
                                    FlagText = "자리비움"
                                Case 3
                                    FlagText = "다른 작업 중"
                                Case 4
                                    FlagText = "통화 중"
                                Case 5
                                    FlagText = "회의 중"
                                Case 6
                                    FlagText = "외근 중"
                                Case Else
                                    FlagText = ""
                            End Select

                            ' State 0 never appears here because it is stored as 1. An unknown
                            ' state gives empty brackets.
                            .UserOtherText.Text = "회원님은 현재 [" & FlagText & "] 으로 설정되어 있습니다."
                            .UserOther.Visible = True
                            .UserOtherText.Visible = True
                            .RichTextBox.Top = 43
                            .RichTextBox.Height = .CenterPanel.Height - 46
                            .UserOther.Refresh()
                            .UserOtherText.Refresh()
                            .UserOtherText.BringToFront()
                        Else
                            '나의 상태가 온라인 인 경우
                            .UserOther.Visible = False
                            .UserOtherText.Visible = False
                            .RichTextBox.Top = 3
                            .RichTextBox.Height = .CenterPanel.Height - 6

                        End If
                        System.Windows.Forms.Application.DoEvents()
                        .RichTextBox.ScrollToCaret()

                    End If

                End With
            Next

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Handles the server reply for shortcut and favorite links. Data is a flat list of fields
    ''' separated by Chr(3), read in groups of three: type, name, third field. Code "1" rebuilds the
    ''' tree, and codes 2, 3 and 9 show error messages. Any other code leaves the tree unchanged.
    ''' </summary>
    Private Sub ResultLinkUpdate(ByVal ResultCode As String, ByVal Data As String)

        Dim Token() As String
        Dim LinkNode As TreeNode
        Dim theUserInfo As Module_Main.UserInfoType
        Dim Index As Integer
        Dim theLinkInfo As Module_Main.LinkInfoType
        Dim Flag As String = Nothing

        ' If Data is empty, Split gives one empty element with upper bound 0. The loop below then
        ' runs from 0 to -1 and adds nothing, so only the two root nodes are created.
        Token = Split(Data, Chr(3))

        Select Case ResultCode
            Case "1"
                '성공
                Try
                    ' Both lists and the tree are emptied first, so a repeated reply replaces the
                    ' previous links instead of adding to them.
                    LinkList.Clear()
                    FavoriteTreeNodeList.Clear()
                    ' BeginUpdate is paired with EndUpdate in the Finally block, so the tree
                    ' resumes drawing even when parsing throws part-way.
                    FavoriteTree.BeginUpdate()
                    FavoriteTree.Nodes.Clear()

                    Dim LinkBar As TreeNode
                    Dim Favorite As TreeNode

                    ' Two fixed root nodes are always created, tagged with the IDs G00000 and
                    ' G00001 and zero counts.
                    LinkBar = FavoriteTree.Nodes.Add("바로가기")
                    theUserInfo.LoginID = "G00000"
                    theUserInfo.LoginName = "바로가기"

                    theUserInfo.LoginCount = 0
                    theUserInfo.TotalCount = 0

                    With LinkBar
                        .Tag = theUserInfo
                        .ImageIndex = 1
                        .SelectedImageIndex = 1
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                    End With

                    LinkBar.Text = theUserInfo.LoginName
                    ' FavoriteTreeNodeList receives the roots first and then every link node in
                    ' reply order.
                    FavoriteTreeNodeList.Add(LinkBar)


                    Favorite = FavoriteTree.Nodes.Add("즐겨찾기")
                    theUserInfo.LoginID = "G00001"
                    theUserInfo.LoginName = "즐겨찾기"

                    theUserInfo.LoginCount = 0
                    theUserInfo.TotalCount = 0

                    With Favorite
                        .Tag = theUserInfo
                        .ImageIndex = 1
                        .SelectedImageIndex = 1
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                    End With

                    Favorite.Text = theUserInfo.LoginName
                    FavoriteTreeNodeList.Add(Favorite)

                    ' The upper bound is the last index minus one, stepping by 3. With a trailing
                    ' separator, six fields give seven tokens and upper bound 6, so the loop
                    ' visits Index 0 and 3. Without it, the upper bound is 5 and the loop still
                    ' visits 0 and 3. With five tokens, the upper bound is 4, Index 3 reads
                    ' Token(5), and the exception jumps to the Catch. The nodes added so far are
                    ' kept.
                    For Index = 0 To Token.GetUpperBound(0) - 1 Step 3
                        ' The node text is the name field. Its image indices are replaced further
                        ' down.
                        LinkNode = New TreeNode(Token(Index + 1), 0, 0)

                        ' Type "0" goes under the shortcut root and type "1" under the favorites
                        ' root. A node of any other type is attached to no parent but is still
                        ' added to FavoriteTreeNodeList.
                        Select Case Token(Index + 0)
                            Case "0"
                                '바로가기 사이트

                                LinkBar.Nodes.Add(LinkNode)

                            Case "1"
                                '즐겨찾기 그룹

                                Favorite.Nodes.Add(LinkNode)

                                ' LinkList receives only type "1" entries, as name and third-field
                                ' pairs. Shortcut entries keep their third field only in the
                                ' node's Tag.
                                theLinkInfo.Name = Token(Index + 1)
                                theLinkInfo.URL = Token(Index + 2)
                                LinkList.Add(theLinkInfo)

                        End Select

                        ' The Tag reuses the user record layout: LoginID is "U" plus the name and
                        ' LoginName is the third field. For example, the record "0", "Mail", x
                        ' gives LoginID "UMail" and LoginName x. The remaining fields are reset
                        ' because the same variable carries values over from the previous node.
                        theUserInfo.LoginID = "U" & Token(Index + 1)
                        theUserInfo.LoginName = Token(Index + 2)
                        theUserInfo.Position = ""
                        theUserInfo.NickName = ""
                        theUserInfo.LoginState = "0"
                        theUserInfo.Phone = ""
                        theUserInfo.HP = ""
                        theUserInfo.Part = ""

                        With LinkNode
                            .Tag = theUserInfo
                            .ImageIndex = 9
                            .SelectedImageIndex = 9
                        End With

                        FavoriteTreeNodeList.Add(LinkNode)
                    Next

                Catch
                Finally
                    ' The Finally block runs after success and after a parse failure alike. It
                    ' expands every node and selects the shortcut root when one exists.
                    FavoriteTree.ExpandAll()
                    If FavoriteTree.Nodes.Count > 0 Then
                        FavoriteTree.SelectedNode = FavoriteTree.Nodes(0)
                    End If
                    FavoriteTree.EndUpdate()
                End Try

            ' Code "3" is reported as an internal error and "9" as a database connection failure.
            Case "2"
                '서버오류
                ShowMessageBox("코어 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", True)

            Case "3"
                '서버오류
                ShowMessageBox("코어 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", True)

            Case "9"
                '서버오류
                ShowMessageBox("코어 메신저", "즐겨찾기 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", True)

        End Select

    End Sub

    ''' <summary>
    ''' A successful profile image change is silent. Here "2" means an internal error, unlike in the
    ''' link reply, where "2" is a query error. Any other code is ignored.
    ''' </summary>
    Private Sub ResultProfileImage(ByVal ResultCode As String)

        Select Case ResultCode
            Case "1"
                '성공
            Case "2"
                '서버오류
                ShowMessageBox("코어 메신저", "프로필 이미지 변경을 실패 했습니다.\n서버오류: 서버 내부 오류", True)

            Case "9"
                '서버오류
                ShowMessageBox("코어 메신저", "프로필 이미지 변경을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)

        End Select

    End Sub

    ''' <summary>
    ''' Code "2" means the current password did not match. Codes 3 and 9 are server faults, and
    ''' unknown codes show nothing.
    ''' </summary>
    Private Sub ResultPasswordChange(ByVal ResultCode As String)

        Select Case ResultCode
            Case "1"
                '비밀번호 변경 성공
                ShowMessageBox("코어 메신저", "비밀번호를 변경했습니다.", True)
            Case "2"
                '비밀번호 변경 실패\n현재 비밀번호가 아닙니다.
                ShowMessageBox("코어 메신저", "비밀번호 변경을 실패 했습니다.\n현재 비밀번호가 틀립니다.", True)
            Case "3"
                '서버오류
                ShowMessageBox("코어 메신저", "비밀번호 변경을 실패 했습니다.\n서버오류: 서버 내부 오류", True)
            Case "9"
                '서버오류
                ShowMessageBox("코어 메신저", "비밀번호 변경을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)
        End Select

    End Sub

    ''' <summary>
    ''' Runs the steps that follow a successful login: it saves the login settings, enables the
    ''' menus, sets the online state, shows the name and photo, starts the timers and plays the
    ''' login sound. Everything sits in one Try with an empty Catch, so an exception at any step
    ''' silently skips all later steps, including the timers. A bad photo string skips only the photo.
    ''' </summary>
    Private Sub LogInProcess()
        Try
            '로그인 성공후 필요해지는 프로세스들....

            If EnvironmentInfo.LoginIDSaveFlag Then
                ' Only the ID is saved here, and only when LoginIDSaveFlag is set.
                WriteRegKey("Software\Soltato\Core Messenger", "LoginID", MyInfo.LoginID)
            End If

            If EnvironmentInfo.AutoLogin Then
                Dim PasswordEncrypt As String

                PasswordEncrypt = EncryptData(MyInfo.LoginPassword)
                ' Auto login writes the ID again with the encrypted password, so the ID is stored
                ' even when LoginIDSaveFlag is off.
                WriteRegKey("Software\Soltato\Core Messenger", "LoginID", MyInfo.LoginID)
                WriteRegKey("Software\Soltato\Core Messenger", "LoginPassword", PasswordEncrypt)
            End If

            '메뉴, 툴바, 트레이 아이콘 활성화
            MainMenu_로그아웃.Enabled = True
            MainMenu_쪽지보관함열기.Enabled = True
            MainMenu_내상태설정.Enabled = True
            MainMenu_내대화명설정.Enabled = True
            MiniPopupMenu_내대화명설정.Enabled = True
            MiniPopupMenu_내상태설정.Enabled = True
            MiniPopupMenu_로그아웃.Enabled = True
            TrayPopupMenu_내상태설정.Enabled = True
            ' Login and logout in the tray menu are kept mutually exclusive: login is disabled
            ' while logged in.
            TrayPopupMenu_로그인.Enabled = False
            TrayPopupMenu_로그아웃.Enabled = True
            ' MyStateProcess(0), called next, sets the same online icon and text again. It stores
            ' state 1, checks the online items and refreshes open chats, but sends nothing to the
            ' server because State is 0.
            TrayIcon.Icon = Resource_Messenger.온라인아이콘
            TrayIcon.Text = "코어 메신저 - 온라인 상태입니다."

            '대화창 나의 상태를 변경시킴(온라인으로)
            MyStateProcess(0)

            '나의 대화명
            MyNickNameLabel.Text = MyInfo.NickName
            ' This repeats the online label that MyStateProcess set in its state 1 branch.
            MyName.Text = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (온라인)"

            '나의 사진
            If MyInfo.PhotoImage <> "" Then
                Try

                    Dim UserImage As Bitmap
                    Dim bytes As Byte()
                    Dim Canvas As Graphics
                    Dim MemoryImage As System.Drawing.Image
                    Dim Memory As System.IO.MemoryStream

                    ' Stretch mode is set and any earlier region is removed before the new photo is
                    ' drawn.
                    MyImage.SizeMode = PictureBoxSizeMode.StretchImage
                    MyImage.Region = Nothing

                    ' PhotoImage holds Base64 text. Invalid text throws a FormatException, which the
                    ' Catch around the photo swallows, so only the photo is skipped.
                    bytes = System.Convert.FromBase64String(MyInfo.PhotoImage)

                    'MemoryStream에 복호화된 바이트 배열 불러오기
                    Memory = New System.IO.MemoryStream(bytes)
                    '복호화된  Image불러오기 
                    MemoryImage = System.Drawing.Image.FromStream(Memory)

                    ' The bitmap matches the picture box size and starts with a white background, so
                    ' any area the photo does not cover stays white.
                    UserImage = New Bitmap(MyImage.Width, MyImage.Height)

                    Canvas = Graphics.FromImage(UserImage)
                    Canvas.Clear(Color.White)
                    Canvas.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    ' The destination starts at (-1,-1) and is one pixel larger, while the source
                    ' starts at (1,1) with the photo's full size. For a 64x64 box and a 100x100 photo,
                    ' source pixels from (1,1), 100 wide and high, are scaled into a 65x65 area, and
                    ' one output row and column fall off the top-left edge.
                    Canvas.DrawImage(MemoryImage, New Rectangle(-1, -1, MyImage.Width + 1, MyImage.Height + 1), New Rectangle(1, 1, MemoryImage.Width, MemoryImage.Height), GraphicsUnit.Pixel)
                    MyImage.Image = UserImage
                    Canvas.Dispose()
                    MemoryImage.Dispose()
                    Memory.Dispose()
                Catch
                End Try

            End If

            'Genernal 그룹 리스트뷰 사용유무 셋팅
            TreeViewUserType = True
            ' ActionTimer starts on every login. Stopping StateTimer before starting it restarts
            ' its countdown from the full interval.
            ActionTimer.Start()
            If EnvironmentInfo.WaitFlag Then
                StateTimer.Stop()
                StateTimer.Start()
            Else
                StateTimer.Stop()
            End If

            If EnvironmentInfo.AlarmWaveEffect Then
                ' With Background play mode the call returns at once and the sound plays while the
                ' form continues.
                My.Computer.Audio.Play(Resource_Messenger.효과음_로그인, AudioPlayMode.Background)
            End If

        Catch
        End Try
    End Sub

End Class
