Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub ResultLogin(ByVal ResultCode As String, ByVal Data As String)

        ' Data = [로그인 정보] 0x03 [회사 그룹 정보] 0x03 [회사 사원 정보] 0x03 [개인 그룹 정보] 0x03 
        '        [개인 사원 정보] 0x03 [즐겨찾기 정보] 0x03 [안읽은 쪽지 수]

        'ResultCode
        '   0 : 접속 실패(서버 내부 오류)
        '   1 : 접속 성공
        '   2 : 접속 실패(사용자 정보 조회 오류)
        '   3 : 접속 실패(사용자 정보 업데이트 오류)
        '   4 : 접속 실패(회사 그룹 정보 조회 오류)
        '   5 : 접속 실패(회사 사원 정보 조회 오류)
        '   6 : 접속 실패(개인 그룹 정보 조회 오류)
        '   7 : 접속 실패(개인 사원 정보 조회 오류)
        '   8 : 접속 실패(즐겨찾기 정보 조회 오류)
        '   9 : 접속 실패(데이터베이스 접속 오류)

        '[로그인 정보]
        '   0 : 접속한 사용자, 존재하지 않음(로그인 실패)
        '   1 : 접속한 사용자, 사용가능(로그인 성공)
        '   2 : 접속한 사용자, 비밀번호 오류(로그인 실패)
        '   3 : 접속한 사용자, 사용블럭(로그인 실패)
        '0x02(Field Split)
        '[로그인 아이디]
        '0x02(Field Split)
        '[로그인 이름(한글)]
        '0x02(Field Split)
        '[로그인 직위]
        '0x02(Field Split)
        '[로그인 별명]
        '0x02(Field Split)
        '[증명 사진 이름]
        '0x02(Field Split)
        '[전화 번호]
        '0x02(Field Split)
        '[핸드폰 번호]
        '0x02(Field Split)
        '[갱신된 버전]
        '0x02(Field Split)
        '[갱신 필요]
        '0x02(Field Split)
        '[개인 트레이 포트 번호]


        '[회사 그룹 정보]
        '[그룹 번호]
        '0x02(Field Split)
        '[그룹 이름]
        '0x02(Field Split)
        '[상위 그룹 번호]


        '[회사 사원 정보]
        '[그룹 번호]
        '0x02(Field Split)
        '[아이디]
        '0x02(Field Split)
        '[이름]
        '0x02(Field Split)
        '[직위]
        '0x02(Field Split)
        '[별명]
        '0x02(Field Split)
        '[사원 상태 정보]
        '0x02(Field Split)
        '[전화]
        '0x02(Field Split)
        '[휴대폰]
        '0x02(Field Split)
        '[부서]
        '0x02(Field Split)
        '[IP:포트]


        '[개인 그룹 정보]
        '[그룹 번호]
        '0x02(Field Split)
        '[그룹 이름]

        '[개인 사원 정보]
        '[그룹 번호]
        '0x02(Field Split)
        '[아이디]
        '0x02(Field Split)
        '[이름]
        '0x02(Field Split)
        '[직위]
        '0x02(Field Split)
        '[별명]
        '0x02(Field Split)
        '[사원 상태 정보]
        '0x02(Field Split)
        '[전화]
        '0x02(Field Split)
        '[휴대폰]
        '0x02(Field Split)
        '[부서]

        '[즐겨찾기 정보]
        '[구분(0: 바로가기, 1: 즐겨찾기)]
        '0x02(Field Split)
        '[이름]
        '0x02(Field Split)
        '[주소]


        Dim InputData() As String
        Dim UserNode As TreeNode = Nothing
        Dim GroupNode As TreeNode = Nothing
        Dim CompanyGroupNode As TreeNode = Nothing
        Dim PrivateGroupNode As TreeNode = Nothing
        Dim UserInfo As New UserInfoType
        Dim PrivateUserInfo As New UserInfoType
        Dim FieldData() As String
        Dim ToolTipValue As String = ""


        If ResultCode = "0" Then

            Socket.Close()

            ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 서버 내부 오류", True)
            LoggingPanel.Visible = False

        ElseIf ResultCode = "1" Then

            InputData = Split(Data, Chr(3))
            FieldData = Split(InputData(0), Chr(2))


            Select Case FieldData(0)

                Case "0"

                    Socket.Close()

                    ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n아이디가 존재하지 않습니다.", True)
                    LoggingPanel.Visible = False

                Case "1"

                    Dim UpdateMessengerVersion As String
                    Dim UpdateClientVersion As String


                    Try

                        Try

                            UpdateMessengerVersion = FieldData(8)
                            UpdateClientVersion = FieldData(9)

                            If UpdateMessengerVersion > MessengerVersion And UpdateFlag = True Then

                                Process.Start((Application.StartupPath & "\" & "Core Messenger Update.exe").Replace("\", IO.Path.DirectorySeparatorChar), Chr(34) & "Update:" & Replace(UpdateClientVersion, Chr(34), "") & Chr(34))

                                Application.Exit()

                            End If


                        Catch

                        End Try


                        MyInfo.LoginFlag = True
                        MyInfo.LoginState = 1
                        MyInfo.LoginName = FieldData(2)
                        MyInfo.Position = IIf(FieldData(3).Length = 0, "", FieldData(3))
                        MyInfo.NickName = FieldData(4)
                        MyInfo.PhotoImage = FieldData(5)
                        MyInfo.Phone = FieldData(6)
                        MyInfo.HP = FieldData(7)


                        LogInProcess()


                        ExtraServicePortNo = FieldData(10)


                        FieldData = Split(InputData(1), Chr(2))


                        CompanyTree.BeginUpdate()


                        CompanyTreeNodeList.Clear()
                        CompanyTree.Nodes.Clear()


                        If InputData(1).Length > 0 Then

                            Dim I As Integer

                            For I = 0 To FieldData.Length - 2 Step 3

                                If FieldData(I + 2) = "00000" Then

                                    GroupNode = CompanyTree.Nodes.Add(FieldData(I + 1))

                                    UserInfo.LoginID = "G" & FieldData(I + 0)
                                    UserInfo.LoginName = FieldData(I + 1)

                                    UserInfo.LoginCount = 0
                                    UserInfo.TotalCount = 0

                                    With GroupNode
                                        .Tag = UserInfo
                                        .ImageIndex = 1
                                        .SelectedImageIndex = 1
                                        .ForeColor = Color.FromArgb(0, 128, 200)
                                        .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                                    End With

                                    CompanyTreeNodeList.Add("G" & FieldData(I + 0), GroupNode)

                                    GroupNode.Text = UserInfo.LoginName

                                Else

                                    CompanyGroupNode = CompanyTreeNodeList.Item("G" & FieldData(I + 2))

                                    GroupNode = CompanyGroupNode.Nodes.Add(FieldData(I + 1))

                                    UserInfo.LoginID = "G" & FieldData(I + 0)
                                    UserInfo.LoginName = FieldData(I + 1)

                                    With GroupNode
                                        .Tag = UserInfo
                                        .ImageIndex = 1
                                        .SelectedImageIndex = 1
                                        .ForeColor = Color.FromArgb(0, 128, 200)
                                        .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                                    End With

                                    CompanyTreeNodeList.Add("G" & FieldData(I + 0), GroupNode)

                                    GroupNode.Text = UserInfo.LoginName

                                End If

                            Next

                        End If


                        FieldData = Split(InputData(2), Chr(2))

                        If InputData(2).Length > 0 Then

                            Dim I As Integer

                            For I = 0 To FieldData.Length - 2 Step 10

                                CompanyGroupNode = CompanyTreeNodeList.Item("G" & FieldData(I + 0))

                                PrivateUserInfo = CType(CompanyGroupNode.Tag, UserInfoType)

                                Select Case FieldData(I + 5)

                                    Case 0

                                        ToolTipValue = ""

                                    Case 1

                                        ToolTipValue = "[온라인]"

                                    Case 2

                                        ToolTipValue = "[자리비움]"

                                    Case 3

                                        ToolTipValue = "[다른 작업 중]"

                                    Case 4

                                        ToolTipValue = "[통화 중]"

                                    Case 5

                                        ToolTipValue = "[회의 중]"

                                    Case 6

                                        ToolTipValue = "[외근 중]"

                                End Select

                                UserInfo.LoginID = "U" & FieldData(I + 1)
                                UserInfo.LoginName = Trim(FieldData(I + 2))
                                UserInfo.Position = IIf(Trim(FieldData(I + 3)) = "", "", FieldData(I + 3))
                                UserInfo.NickName = Trim(FieldData(I + 4))
                                UserInfo.LoginState = CInt(FieldData(I + 5))
                                UserInfo.Phone = FieldData(I + 6)
                                UserInfo.HP = FieldData(I + 7)
                                UserInfo.Part = FieldData(I + 8)


                                Dim arrLocalIP = Split(FieldData(I + 9), ":")
                                If arrLocalIP.Length = 2 Then
                                    UserInfo.PrivateUserIP = arrLocalIP(0)
                                    UserInfo.PrivateUserPort = arrLocalIP(1)
                                Else
                                    UserInfo.PrivateUserIP = Nothing
                                    UserInfo.PrivateUserPort = Nothing
                                End If

                                Select Case EnvironmentInfo.UserViewType

                                    Case 0  '직위, 이름 보기

                                        If TreeViewUserType = True Then

                                            UserNode = CompanyGroupNode.Nodes.Insert(GetLastUserIndex(CompanyGroupNode), "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                        Else

                                            If UserInfo.LoginState = "0" Then

                                                UserNode = New TreeNode("[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            Else

                                                UserNode = CompanyGroupNode.Nodes.Insert(GetLastUserIndex(CompanyGroupNode), "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            End If

                                        End If

                                    Case 1  'ID, 이름 보기

                                        If TreeViewUserType = True Then

                                            UserNode = CompanyGroupNode.Nodes.Insert(GetLastUserIndex(CompanyGroupNode), "[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                        Else

                                            If UserInfo.LoginState = "0" Then

                                                UserNode = New TreeNode("[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            Else

                                                UserNode = CompanyGroupNode.Nodes.Insert(GetLastUserIndex(CompanyGroupNode), "[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            End If

                                        End If

                                    Case 2  '이름 보기

                                        If TreeViewUserType = True Then

                                            UserNode = CompanyGroupNode.Nodes.Insert(GetLastUserIndex(CompanyGroupNode), UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                        Else

                                            If UserInfo.LoginState = "0" Then

                                                UserNode = New TreeNode(UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            Else

                                                UserNode = CompanyGroupNode.Nodes.Insert(GetLastUserIndex(CompanyGroupNode), UserInfo.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            End If

                                        End If

                                End Select

                                UserInfo.CompanyGroupNode = CompanyGroupNode

                                With UserNode
                                    .Tag = UserInfo
                                    .ImageIndex = CInt(UserInfo.LoginState) + 2
                                    .SelectedImageIndex = CInt(UserInfo.LoginState) + 2
                                    If EnvironmentInfo.ToolTipViewType_UserPart = True Or EnvironmentInfo.ToolTipViewType_UserID = True Or EnvironmentInfo.ToolTipViewType_UserName = True Or EnvironmentInfo.ToolTipViewType_UserTel = True Or EnvironmentInfo.ToolTipViewType_UserHP = True Then
                                        ToolTipValue = ""
                                        If EnvironmentInfo.ToolTipViewType_UserPart = True Then ToolTipValue = ToolTipValue & " 부서 : " & UserInfo.Part & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserID = True Then ToolTipValue = ToolTipValue & " 아이디 : " & Mid(UserInfo.LoginID, 2) & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserName = True Then ToolTipValue = ToolTipValue & " 이름 : " & UserInfo.LoginName & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserTel = True Then ToolTipValue = ToolTipValue & " 전화 : " & UserInfo.Phone & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserHP = True Then ToolTipValue = ToolTipValue & " 휴대폰 : " & UserInfo.HP & " " & vbCrLf
                                        .ToolTipText = Mid(ToolTipValue, 1, ToolTipValue.Length - 2)
                                    Else
                                        .ToolTipText = ""
                                    End If
                                End With

                                CompanyTreeNodeList.Add("U" & FieldData(I + 1), UserNode)

                            Next


                            DisplayLoginCount()

                        End If

                        If EnvironmentInfo.AutoOrgnExpandAll = True Then

                            CompanyTree.ExpandAll()

                        Else

                            If CompanyTree.Nodes.Count > 0 Then CompanyTree.Nodes(0).Expand()

                        End If

                        If CompanyTree.Nodes.Count > 0 Then CompanyTree.SelectedNode = CompanyTree.Nodes(0)

                        CompanyTree.EndUpdate()


                        FieldData = Split(InputData(3), Chr(2))

                        PrivateTree.BeginUpdate()


                        PrivateTreeNodeList.Clear()
                        PrivateTree.Nodes.Clear()


                        If InputData(3).Length > 0 Then

                            Dim I As Integer

                            For I = 0 To FieldData.Length - 2 Step 2

                                GroupNode = PrivateTree.Nodes.Add(FieldData(I + 1))

                                UserInfo.LoginID = "G" & FieldData(I + 0)
                                UserInfo.LoginName = FieldData(I + 1)

                                UserInfo.LoginCount = 0
                                UserInfo.TotalCount = 0

                                With GroupNode
                                    .Tag = UserInfo
                                    .ImageIndex = 1
                                    .SelectedImageIndex = 1
                                    .ForeColor = Color.FromArgb(0, 128, 200)
                                    .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                                End With

                                PrivateTreeNodeList.Add(GroupNode)

                                GroupNode.Text = UserInfo.LoginName


                            Next

                        End If

                        ShowFriendAddMenu()

                        FieldData = Split(InputData(4), Chr(2))

                        If InputData(4).Length > 0 Then


                            Dim I As Integer

                            For I = 0 To FieldData.Length - 2 Step 10

                                For Each PrivateGroupNode In PrivateTreeNodeList

                                    PrivateUserInfo = CType(PrivateGroupNode.Tag, UserInfoType)

                                    If PrivateUserInfo.LoginID = "G" & FieldData(I + 0) Then Exit For

                                Next

                                Select Case FieldData(I + 5)

                                    Case 0

                                        ToolTipValue = ""

                                    Case 1

                                        ToolTipValue = "[온라인]"

                                    Case 2

                                        ToolTipValue = "[자리비움]"

                                    Case 3

                                        ToolTipValue = "[다른 작업 중]"

                                    Case 4

                                        ToolTipValue = "[통화 중]"

                                    Case 5

                                        ToolTipValue = "[회의 중]"

                                    Case 6

                                        ToolTipValue = "[외근 중]"

                                End Select

                                UserInfo.LoginID = "U" & FieldData(I + 1)
                                UserInfo.LoginName = Trim(FieldData(I + 2))
                                UserInfo.Position = IIf(FieldData(I + 3).Length = 0, "", FieldData(I + 3))
                                UserInfo.NickName = Trim(FieldData(I + 4))
                                UserInfo.LoginState = CInt(FieldData(I + 5))
                                UserInfo.Phone = FieldData(I + 6)
                                UserInfo.HP = FieldData(I + 7)
                                UserInfo.Part = FieldData(I + 8)



                                Select Case EnvironmentInfo.UserViewType

                                    Case 0

                                        If TreeViewUserType = True Then

                                            UserNode = PrivateGroupNode.Nodes.Add("[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                        Else

                                            If UserInfo.LoginState = "0" Then

                                                UserNode = New TreeNode("[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            Else

                                                UserNode = PrivateGroupNode.Nodes.Add("[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            End If

                                        End If

                                    Case 1

                                        If TreeViewUserType = True Then

                                            UserNode = PrivateGroupNode.Nodes.Add("[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                        Else

                                            If UserInfo.LoginState = "0" Then

                                                UserNode = New TreeNode("[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            Else

                                                UserNode = PrivateGroupNode.Nodes.Add("[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            End If

                                        End If

                                    Case 2

                                        If TreeViewUserType = True Then

                                            UserNode = PrivateGroupNode.Nodes.Add(UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                        Else

                                            If UserInfo.LoginState = "0" Then

                                                UserNode = New TreeNode(UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            Else

                                                UserNode = PrivateGroupNode.Nodes.Add(UserInfo.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "") & ToolTipValue)

                                            End If

                                        End If

                                End Select


                                UserInfo.PrivateGroupNode = PrivateGroupNode


                                With UserNode
                                    .Tag = UserInfo
                                    .ImageIndex = CInt(UserInfo.LoginState) + 2
                                    .SelectedImageIndex = CInt(UserInfo.LoginState) + 2
                                End With

                                With UserNode
                                    .Tag = UserInfo
                                    .ImageIndex = CInt(UserInfo.LoginState) + 2
                                    .SelectedImageIndex = CInt(UserInfo.LoginState) + 2
                                    If EnvironmentInfo.ToolTipViewType_UserPart = True Or EnvironmentInfo.ToolTipViewType_UserID = True Or EnvironmentInfo.ToolTipViewType_UserName = True Or EnvironmentInfo.ToolTipViewType_UserTel = True Or EnvironmentInfo.ToolTipViewType_UserHP = True Then
                                        ToolTipValue = ""
                                        If EnvironmentInfo.ToolTipViewType_UserPart = True Then ToolTipValue = ToolTipValue & " 부서: " & UserInfo.Part & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserID = True Then ToolTipValue = ToolTipValue & " 아이디 : " & Mid(UserInfo.LoginID, 2) & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserName = True Then ToolTipValue = ToolTipValue & " 이름 : " & UserInfo.LoginName & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserTel = True Then ToolTipValue = ToolTipValue & " 전화 : " & UserInfo.Phone & " " & vbCrLf
                                        If EnvironmentInfo.ToolTipViewType_UserHP = True Then ToolTipValue = ToolTipValue & " 휴대폰 : " & UserInfo.HP & " " & vbCrLf
                                        .ToolTipText = Mid(ToolTipValue, 1, ToolTipValue.Length - 2)
                                    Else
                                        .ToolTipText = ""
                                    End If
                                End With

                                PrivateTreeNodeList.Add(UserNode)


                                If TreeViewUserType = True Then

                                    PrivateUserInfo.TotalCount += 1

                                Else

                                    If UserInfo.LoginState > 0 Then PrivateUserInfo.TotalCount += 1

                                End If

                                If UserInfo.LoginState > 0 Then PrivateUserInfo.LoginCount += 1

                                If PrivateUserInfo.TotalCount > 0 Then PrivateGroupNode.Text = PrivateUserInfo.LoginName & " (" & PrivateUserInfo.LoginCount & "/" & PrivateUserInfo.TotalCount & ")"

                                PrivateGroupNode.Tag = PrivateUserInfo

                            Next

                        End If

                        If EnvironmentInfo.AutoOrgnExpandAll = True Then PrivateTree.ExpandAll()


                        If PrivateTree.Nodes.Count > 0 Then PrivateTree.SelectedNode = PrivateTree.Nodes(0)

                        PrivateTree.EndUpdate()


                        FieldData = Split(InputData(5), Chr(2))


                        LinkList.Clear()
                        FavoriteTreeNodeList.Clear()


                        FavoriteTree.BeginUpdate()

                        FavoriteTree.Nodes.Clear()

                        GroupNode = FavoriteTree.Nodes.Add("바로가기")

                        UserInfo.LoginID = "G00000"
                        UserInfo.LoginName = "바로가기"
                        UserInfo.LoginCount = 0
                        UserInfo.TotalCount = 0

                        With GroupNode
                            .Tag = UserInfo
                            .ImageIndex = 1
                            .SelectedImageIndex = 1
                            .ForeColor = Color.FromArgb(0, 128, 200)
                            .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                        End With

                        GroupNode.Text = UserInfo.LoginName

                        FavoriteTreeNodeList.Add(GroupNode)

                        Dim GroupNode1 As TreeNode = FavoriteTree.Nodes.Add("즐겨찾기")

                        UserInfo.LoginID = "G00001"
                        UserInfo.LoginName = "즐겨찾기"
                        UserInfo.LoginCount = 0
                        UserInfo.TotalCount = 0

                        With GroupNode1
                            .Tag = UserInfo
                            .ImageIndex = 1
                            .SelectedImageIndex = 1
                            .ForeColor = Color.FromArgb(0, 128, 200)
                            .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                        End With

                        GroupNode1.Text = UserInfo.LoginName

                        FavoriteTreeNodeList.Add(GroupNode1)

                        Dim I1 As Integer

                        For I1 = 0 To FieldData.Length - 2 Step 3

                            UserNode = New TreeNode(FieldData(I1 + 1), 0, 0)

                            Select Case FieldData(I1 + 0)

                                Case "0"

                                    GroupNode.Nodes.Add(UserNode)

                                Case "1"

                                    GroupNode1.Nodes.Add(UserNode)
                                    Dim Link As LinkInfoType
                                    Link.Name = FieldData(I1 + 1)
                                    Link.URL = FieldData(I1 + 2)
                                    LinkList.Add(Link)

                            End Select

                            UserInfo.LoginID = "U" & FieldData(I1 + 1)
                            UserInfo.LoginName = FieldData(I1 + 2)
                            UserInfo.Position = ""
                            UserInfo.NickName = ""
                            UserInfo.LoginState = "0"
                            UserInfo.Phone = ""
                            UserInfo.HP = ""
                            UserInfo.Part = ""

                            With UserNode
                                .Tag = UserInfo
                                .ImageIndex = 9
                                .SelectedImageIndex = 9
                            End With

                            FavoriteTreeNodeList.Add(UserNode)

                        Next

                        FavoriteTree.ExpandAll()

                        If FavoriteTree.Nodes.Count > 0 Then FavoriteTree.SelectedNode = FavoriteTree.Nodes(0)

                        FavoriteTree.EndUpdate()


                        Try

                            SetWindowLong(CompanyTree.Handle, -16, GetWindowLong(CompanyTree.Handle, -16) And (Not &H100000) Or &H8000)

                            SetWindowLong(PrivateTree.Handle, -16, GetWindowLong(PrivateTree.Handle, -16) And (Not &H100000) Or &H8000)

                            SetWindowLong(FavoriteTree.Handle, -16, GetWindowLong(FavoriteTree.Handle, -16) And (Not &H100000) Or &H8000)

                        Catch
                        End Try


                        Dim MemoCount As Integer

                        MemoCount = Val(InputData(6))

                        MemoLabel.Text = "(" & Format(MemoCount, "#,##0") & ")"

                        MemoLabel.Left = Panel_Main.Width - MemoLabel.Width - 3

                        Picture_Memo.Left = MemoLabel.Left - 18

                        MyName.Width = Picture_Memo.Left - 63

                        LoginPanel.Visible = False


                        Socket.Listen()


                        If MemoCount > 0 Then

                            ShowDialogBox(Resource_Messenger.알림창_로그인, "코어 메신저", "받은 쪽지함에 " & Format(MemoCount, "#,##0") & "개의" & vbCrLf & "읽지않은 쪽지가 있습니다.", Form_MemoBox, False, EnvironmentInfo.MemoReceiveHideSecond * 1000, 0, "")

                        End If


                    Catch

                        CompanyTree.EndUpdate()

                        LogoutProcess()

                        ShowMessageBox("코어 메신저", "로그인 중 오류가 발생 했습니다.", True)

                    End Try

                Case "2"


                    Socket.Close()

                    ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n비밀번호가 틀립니다.", True)
                    LoggingPanel.Visible = False


                Case "3"


                    Socket.Close()

                    ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n사용이 제한된 사용자 입니다.", True)
                    LoggingPanel.Visible = False

            End Select

        Else

            If ResultCode = "2" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 사용자 정보 조회 오류", True)
                LoggingPanel.Visible = False

            ElseIf ResultCode = "3" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 사용자 정보 업데이트 오류", True)
                LoggingPanel.Visible = False

            ElseIf ResultCode = "4" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 회사 그룹 정보 조회 오류", True)
                LoggingPanel.Visible = False

            ElseIf ResultCode = "5" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 회사 사원 정보 조회 오류", True)
                LoggingPanel.Visible = False

            ElseIf ResultCode = "6" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 개인 그룹 정보 조회 오류", True)
                LoggingPanel.Visible = False

            ElseIf ResultCode = "7" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 개인 사원 정보 조회 오류", True)
                LoggingPanel.Visible = False

            ElseIf ResultCode = "8" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 즐겨찾기 정보 조회 오류", True)
                LoggingPanel.Visible = False

            ElseIf ResultCode = "9" Then

                Socket.Close()

                ShowMessageBox("코어 메신저", "로그인을 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", True)
                LoggingPanel.Visible = False

            End If

        End If

    End Sub

End Class
