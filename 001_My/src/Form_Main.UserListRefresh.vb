Imports DirectShowLib

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the server's reply to a full user-list request. On ResultCode "1" it rebuilds the
    ''' department tree and the favourites tree from Data, and for the listed error codes it shows a
    ''' message box. Each section of Data is a flat list of fields separated by Chr(2), read in
    ''' fixed-size records.
    ''' </summary>
    Private Sub ResultRefreshUserList(ByVal ResultCode As String, ByVal Data As String)
        Dim UserData() As String
        Dim GroupNode As TreeNode = Nothing
        Dim TreeData() As String
        ' One record object is reused for every node built below; each pass overwrites its fields
        ' before it is stored in a node's Tag.
        Dim TargetUserInfo As UserInfoType = New UserInfoType
        Dim GroupUserInfo As UserInfoType = New UserInfoType
        Dim TemporaryUserIP() As String
        Dim i As Integer
        ' Holds the status label for a user's node text first, then is rebuilt as that same node's
        ' multi-line tooltip.
        Dim ViewToolTip As String = ""
        Dim TreeNode1 As TreeNode = Nothing

        ' Data is split on Chr(3) into sections 0 to 3, so a successful reply must have at least
        ' four Chr(3)-separated parts: departments, department members, favourite groups and
        ' favourite members.
        UserData = Split(Data, Chr(3))
        Select Case ResultCode
            Case "1"
                Try
                    ' Department records are three fields each: department id, display name and
                    ' parent department id.
                    TreeData = Split(UserData(0), Chr(2))

                    '부서 정보 처리
                    CompanyTree.BeginUpdate()
                    ' Both the key lookup and the visible nodes are cleared, so no node from an
                    ' earlier refresh survives; BeginUpdate keeps the control from repainting
                    ' during the rebuild.
                    CompanyTreeNodeList.Clear()
                    CompanyTree.Nodes.Clear()
                    If UserData(0).Length > 0 Then
                        ' The bound Length - 2 stops before a trailing empty field. For example,
                        ' one record followed by a separator splits into 4 elements, the bound is
                        ' 2, and i runs only for 0; a second record would start at 3.
                        For i = 0 To TreeData.Length - 2 Step 3
                            ' A parent id of "00000" marks a top-level department, which becomes a
                            ' root node.
                            If TreeData(i + 2) = "00000" Then

                                TreeNode1 = CompanyTree.Nodes.Add(TreeData(i + 1))

                                ' Departments are keyed and tagged with a "G" prefix and users
                                ' with a "U" prefix, so both share CompanyTreeNodeList without a
                                ' department id clashing with a user id.
                                TargetUserInfo.LoginID = "G" & TreeData(i + 0)
                                TargetUserInfo.LoginName = TreeData(i + 1)

                                ' The online and total counters start at zero for each root
                                ' department.
                                TargetUserInfo.LoginCount = 0
                                TargetUserInfo.TotalCount = 0

                                With TreeNode1
                                    .Tag = TargetUserInfo
                                    .ImageIndex = 1
                                    .SelectedImageIndex = 1

                                    ' Department and group nodes share one style, blue bold text
                                    ' in the Gulim font at size 9, and image 1, which sets them
                                    ' apart from user nodes.
                                    .ForeColor = Color.FromArgb(0, 128, 200)
                                    .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                                End With

                                ' Registering every department by key is what lets later child
                                ' departments and users find their parent node.
                                CompanyTreeNodeList.Add("G" & TreeData(i + 0), TreeNode1)

                                TreeNode1.Text = TargetUserInfo.LoginName

                            Else
                                ' A sub-department looks up its parent by key, so a parent's
                                ' record must appear earlier in the section than any of its
                                ' children.
                                GroupNode = CompanyTreeNodeList.Item("G" & TreeData(i + 2))
                                ' The child node is appended under its parent and registered below
                                ' under its own key, so deeper levels can attach to it.
                                TreeNode1 = GroupNode.Nodes.Add(TreeData(i + 1))

                                TargetUserInfo.LoginID = "G" & TreeData(i + 0)
                                TargetUserInfo.LoginName = TreeData(i + 1)

                                With TreeNode1
                                    .Tag = TargetUserInfo
                                    .ImageIndex = 1
                                    .SelectedImageIndex = 1

                                    .ForeColor = Color.FromArgb(0, 128, 200)
                                    .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                                End With

                                CompanyTreeNodeList.Add("G" & TreeData(i + 0), TreeNode1)

                                TreeNode1.Text = TargetUserInfo.LoginName
                            End If
                        Next
                    End If

                    ' Member records are ten fields each: department id, user id, name, position,
                    ' nickname, login state, phone, mobile, department name, and a two-part
                    ' address joined by a colon.
                    TreeData = Split(UserData(1), Chr(2))

                    '사용자 정보 처리
                    If UserData(1).Length > 0 Then
                        For i = 0 To TreeData.Length - 2 Step 10
                            ' Each member is placed under the department whose "G" key matches its
                            ' first field, and that department must have been built in the loop
                            ' above.
                            GroupNode = CompanyTreeNodeList.Item("G" & TreeData(i + 0))
                            GroupUserInfo = GroupNode.Tag

                            ' The login state field picks a status label that ends the node text:
                            ' 0 gives no label, and 1 to 6 give the bracketed status words.
                            Select Case TreeData(i + 5)
                                Case 0
                                    ViewToolTip = ""
                                Case 1
                                    ViewToolTip = "[온라인]"
                                Case 2
                                    ViewToolTip = "[자리비움]"
                                Case 3
                                    ViewToolTip = "[다른 작업 중]"
                                Case 4
                                    ViewToolTip = "[통화 중]"
                                Case 5
                                    ViewToolTip = "[회의 중]"
                                Case 6
                                    ViewToolTip = "[외근 중]"
                            End Select

                            TargetUserInfo.LoginID = "U" & TreeData(i + 1)
                            TargetUserInfo.LoginName = Trim(TreeData(i + 2))
                            ' A position made only of spaces becomes empty, while a non-blank
                            ' position is kept as received, without trimming.
                            TargetUserInfo.Position = IIf(Trim(TreeData(i + 3)) = "", "", TreeData(i + 3))
                            TargetUserInfo.NickName = Trim(TreeData(i + 4))
                            ' LoginState keeps the state field as received. It is compared with
                            ' "0" to decide hiding and is added to 2 for the image index.
                            TargetUserInfo.LoginState = TreeData(i + 5)
                            TargetUserInfo.Phone = TreeData(i + 6)
                            TargetUserInfo.HP = TreeData(i + 7)
                            TargetUserInfo.Part = TreeData(i + 8)

                            ' Only a value with exactly one colon fills the private address and
                            ' port; for example, "a:b" splits into two parts and sets both.
                            TemporaryUserIP = Split(TreeData(i + 9), ":")
                            If TemporaryUserIP.Length = 2 Then
                                TargetUserInfo.PrivateUserIP = TemporaryUserIP(0)
                                TargetUserInfo.PrivateUserPort = TemporaryUserIP(1)
                            Else
                                TargetUserInfo.PrivateUserIP = Nothing
                                TargetUserInfo.PrivateUserPort = Nothing
                            End If

                            ' The node text follows the user's view setting, with position, ID or
                            ' name first. A nickname in parentheses is added only when
                            ' CompanyGroupNicknameView is on and the nickname is non-empty, and
                            ' the status label always comes last, e.g. "[Manager] Name (Nick)
                            ' [온라인]".
                            Select Case EnvironmentInfo.UserViewType
                                Case ViewType.POSITION
                                    ' With TreeViewUserType on, every member is inserted into the
                                    ' department, at the index that GetLastUserIndex returns for
                                    ' that department node.
                                    If TreeViewUserType = True Then
                                        TreeNode1 = GroupNode.Nodes.Insert(GetLastUserIndex(GroupNode), "[" & TargetUserInfo.Position & "] " & _
                                                                           TargetUserInfo.LoginName & " " & _
                                                                           IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                               IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                           ViewToolTip)
                                    Else
                                        ' With TreeViewUserType off, an offline member (state "0")
                                        ' gets a node that is never added to the tree, so it is
                                        ' hidden, yet it is still tagged and registered in
                                        ' CompanyTreeNodeList below.
                                        If TargetUserInfo.LoginState = "0" Then
                                            TreeNode1 = New TreeNode("[" & TargetUserInfo.Position & "] " & _
                                                                     TargetUserInfo.LoginName & " " & _
                                                                     IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                         IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                     ViewToolTip)
                                        Else
                                            TreeNode1 = GroupNode.Nodes.Insert(GetLastUserIndex(GroupNode), "[" & TargetUserInfo.Position & "] " & _
                                                                               TargetUserInfo.LoginName & " " & _
                                                                               IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                                   IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                               ViewToolTip)
                                        End If
                                    End If
                                Case ViewType.ID
                                    If TreeViewUserType = True Then
                                        ' Mid(LoginID, 2) drops the "U" prefix, so "Uabc" is shown
                                        ' as "[abc]".
                                        TreeNode1 = GroupNode.Nodes.Insert(GetLastUserIndex(GroupNode), "[" & Mid(TargetUserInfo.LoginID, 2) & "] " & _
                                                                           TargetUserInfo.LoginName & " " & _
                                                                           IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                               IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                           ViewToolTip)
                                    Else
                                        If TargetUserInfo.LoginState = "0" Then
                                            TreeNode1 = New TreeNode("[" & Mid(TargetUserInfo.LoginID, 2) & "] " & _
                                                                     TargetUserInfo.LoginName & " " & _
                                                                     IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                         IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                     ViewToolTip)
                                        Else
                                            TreeNode1 = GroupNode.Nodes.Insert(GetLastUserIndex(GroupNode), "[" & Mid(TargetUserInfo.LoginID, 2) & "] " & _
                                                                               TargetUserInfo.LoginName & " " & _
                                                                               IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                                   IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                               ViewToolTip)
                                        End If
                                    End If
                                Case ViewType.NAME
                                    If TreeViewUserType = True Then
                                        TreeNode1 = GroupNode.Nodes.Insert(GetLastUserIndex(GroupNode), TargetUserInfo.LoginName & " " & _
                                                                           IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                               IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                           ViewToolTip)
                                    Else
                                        If TargetUserInfo.LoginState = "0" Then
                                            TreeNode1 = New TreeNode(TargetUserInfo.LoginName & " " & _
                                                                     IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                         IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                     ViewToolTip)
                                        Else
                                            TreeNode1 = GroupNode.Nodes.Insert(GetLastUserIndex(GroupNode), TargetUserInfo.LoginName & " " & _
                                                                               IIf(EnvironmentInfo.CompanyGroupNicknameView = True, _
                                                                                   IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                               ViewToolTip)
                                        End If
                                    End If
                            End Select

                            ' The department node is kept on the user record so the user's entry
                            ' can be related back to its department later.
                            TargetUserInfo.CompanyGroupNode = GroupNode

                            With TreeNode1
                                .Tag = TargetUserInfo
                                ' Image indices are the login state offset by two, so state 0 uses
                                ' image 2 and state 6 uses image 8, leaving image 1 for department
                                ' and group nodes.
                                .ImageIndex = TargetUserInfo.LoginState + 2
                                .SelectedImageIndex = TargetUserInfo.LoginState + 2

                                ' The tooltip is built only if at least one of the five tooltip
                                ' fields is enabled; otherwise it is set empty.
                                If (EnvironmentInfo.ToolTipViewType_UserPart Or _
                                    EnvironmentInfo.ToolTipViewType_UserID Or _
                                    EnvironmentInfo.ToolTipViewType_UserName Or _
                                    EnvironmentInfo.ToolTipViewType_UserTel Or _
                                    EnvironmentInfo.ToolTipViewType_UserHP) = True Then
                                    ViewToolTip = ""
                                    If EnvironmentInfo.ToolTipViewType_UserPart = True Then
                                        ' Every enabled field adds one line that ends in a space
                                        ' and CR LF.
                                        ViewToolTip = ViewToolTip & " 부서 : " & TargetUserInfo.Part & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserID = True Then
                                        ViewToolTip = ViewToolTip & " 아이디 : " & Mid(TargetUserInfo.LoginID, 2) & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserName = True Then
                                        ViewToolTip = ViewToolTip & " 이름 : " & TargetUserInfo.LoginName & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserTel = True Then
                                        ViewToolTip = ViewToolTip & " 전화 : " & TargetUserInfo.Phone & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserHP = True Then
                                        ViewToolTip = ViewToolTip & " 휴대폰 : " & TargetUserInfo.HP & " " & Chr(13) & Chr(10)
                                    End If

                                    ' Cutting the last two characters removes the final CR LF.
                                    ' With only the ID enabled, the tooltip becomes " 아이디 : abc "
                                    ' with no trailing line break.
                                    .ToolTipText = Mid(ViewToolTip, 1, ViewToolTip.Length - 2)
                                Else
                                    .ToolTipText = ""
                                End If
                            End With

                            ' Users are registered under "U" plus the raw user id, the same key
                            ' that their LoginID carries.
                            CompanyTreeNodeList.Add("U" & TreeData(i + 1), TreeNode1)
                        Next

                        ' DisplayLoginCount runs once, after every member is placed, and only when
                        ' the member section is non-empty.
                        DisplayLoginCount()
                    End If

                    ' With AutoOrgnExpandAll on, the whole company tree opens; otherwise only the
                    ' first root is expanded.
                    If EnvironmentInfo.AutoOrgnExpandAll = True Then
                        CompanyTree.ExpandAll()
                    Else
                        If CompanyTree.Nodes.Count > 0 Then
                            CompanyTree.Nodes.Item(0).Expand()
                        End If
                    End If

                    ' The first root is selected whenever the tree has any node.
                    If CompanyTree.Nodes.Count > 0 Then
                        CompanyTree.SelectedNode = CompanyTree.Nodes(0)
                    End If

                    ' EndUpdate pairs with the BeginUpdate above so the control repaints once with
                    ' the finished tree.
                    CompanyTree.EndUpdate()

                    ' Favourite group records are two fields each, group id and group name, and
                    ' every group becomes a root node.
                    TreeData = Split(UserData(2), Chr(2))

                    '자주 사용하는 사람 정보 처리
                    PrivateTree.BeginUpdate()
                    ' Groups, and later the favourite members, are appended to PrivateTreeNodeList
                    ' without keys.
                    PrivateTreeNodeList.Clear()
                    PrivateTree.Nodes.Clear()
                    If UserData(2).Length > 0 Then
                        ' The same bound rule applies with a step of 2. For example, two records
                        ' plus a trailing separator give 5 elements, the bound is 3, and i takes 0
                        ' and 2.
                        For i = 0 To TreeData.Length - 2 Step 2
                            TreeNode1 = PrivateTree.Nodes.Add(TreeData(i + 1))

                            ' Favourite groups carry the same "G" prefix on LoginID, which the
                            ' member loop below matches against.
                            TargetUserInfo.LoginID = "G" & TreeData(i + 0)
                            TargetUserInfo.LoginName = TreeData(i + 1)

                            ' The counters start at zero for each group, and the member loop below
                            ' increments them.
                            TargetUserInfo.LoginCount = 0
                            TargetUserInfo.TotalCount = 0

                            With TreeNode1
                                .Tag = TargetUserInfo
                                .ImageIndex = 1
                                .SelectedImageIndex = 1

                                .ForeColor = Color.FromArgb(0, 128, 200)
                                .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                            End With

                            PrivateTreeNodeList.Add(TreeNode1)

                            TreeNode1.Text = TargetUserInfo.LoginName
                        Next
                    End If

                    ' ShowFriendAddMenu is called after the group nodes exist and before any
                    ' favourite member is added.
                    ShowFriendAddMenu()

                    ' Favourite member records use the same ten-field layout as department
                    ' members, with the group id first.
                    TreeData = Split(UserData(3), Chr(2))

                    '자주 사용하는 사람 중 사용자 정보 처리
                    If UserData(3).Length > 0 Then
                        For i = 0 To TreeData.Length - 2 Step 10
                            ' The group is found by a linear scan on the "G" key. Member nodes
                            ' also sit in this list, but their LoginID starts with "U", so they
                            ' never match.
                            For Each GroupNode In PrivateTreeNodeList
                                GroupUserInfo = GroupNode.Tag
                                If GroupUserInfo.LoginID = "G" & TreeData(i + 0) Then Exit For
                            Next

                            Select Case TreeData(i + 5)
                                Case 0
                                    ViewToolTip = ""
                                Case 1
                                    ViewToolTip = "[온라인]"
                                Case 2
                                    ViewToolTip = "[자리비움]"
                                Case 3
                                    ViewToolTip = "[다른 작업 중]"
                                Case 4
                                    ViewToolTip = "[통화 중]"
                                Case 5
                                    ViewToolTip = "[회의 중]"
                                Case 6
                                    ViewToolTip = "[외근 중]"
                            End Select

                            TargetUserInfo.LoginID = "U" & TreeData(i + 1)
                            TargetUserInfo.LoginName = Trim(TreeData(i + 2))
                            ' Unlike the department members, the position here is tested by length
                            ' only, so a position of spaces is kept.
                            TargetUserInfo.Position = IIf(TreeData(i + 3).Length = 0, "", TreeData(i + 3))
                            TargetUserInfo.NickName = Trim(TreeData(i + 4))
                            TargetUserInfo.LoginState = TreeData(i + 5)
                            TargetUserInfo.Phone = TreeData(i + 6)
                            TargetUserInfo.HP = TreeData(i + 7)
                            TargetUserInfo.Part = TreeData(i + 8)

                            ' Node text is built as in the department tree, but it uses
                            ' PrivateGroupNicknameView and appends the node at the end of the
                            ' group instead of inserting it at a computed index.
                            Select Case EnvironmentInfo.UserViewType
                                Case ViewType.POSITION
                                    If TreeViewUserType = True Then
                                        TreeNode1 = GroupNode.Nodes.Add("[" & TargetUserInfo.Position & "] " & _
                                                                        TargetUserInfo.LoginName & " " & _
                                                                        IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                            IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                        ViewToolTip)
                                    Else
                                        ' With TreeViewUserType off, an offline favourite gets a
                                        ' detached node that is never shown but is still added to
                                        ' PrivateTreeNodeList below.
                                        If TargetUserInfo.LoginState = "0" Then
                                            TreeNode1 = New TreeNode("[" & TargetUserInfo.Position & "] " & _
                                                                     TargetUserInfo.LoginName & " " & _
                                                                     IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                         IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                     ViewToolTip)
                                        Else
                                            TreeNode1 = GroupNode.Nodes.Add("[" & TargetUserInfo.Position & "] " & _
                                                                            TargetUserInfo.LoginName & " " & _
                                                                            IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                                IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                            ViewToolTip)
                                        End If
                                    End If
                                Case ViewType.ID
                                    If TreeViewUserType = True Then
                                        TreeNode1 = GroupNode.Nodes.Add("[" & Mid(TargetUserInfo.LoginID, 2) & "] " & _
                                                                        TargetUserInfo.LoginName & " " & _
                                                                        IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                            IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                        ViewToolTip)
                                    Else
                                        If TargetUserInfo.LoginState = "0" Then
                                            TreeNode1 = New TreeNode("[" & Mid(TargetUserInfo.LoginID, 2) & "] " & _
                                                                     TargetUserInfo.LoginName & " " & _
                                                                     IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                         IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                     ViewToolTip)
                                        Else
                                            TreeNode1 = GroupNode.Nodes.Add("[" & Mid(TargetUserInfo.LoginID, 2) & "] " & _
                                                                            TargetUserInfo.LoginName & " " & _
                                                                            IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                                IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                            ViewToolTip)
                                        End If
                                    End If
                                Case ViewType.NAME
                                    If TreeViewUserType = True Then
                                        TreeNode1 = GroupNode.Nodes.Add(TargetUserInfo.LoginName & " " & _
                                                                        IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                            IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                        ViewToolTip)
                                    Else
                                        If TargetUserInfo.LoginState = "0" Then
                                            TreeNode1 = New TreeNode(TargetUserInfo.LoginName & " " & _
                                                                     IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                         IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                     ViewToolTip)
                                        Else
                                            TreeNode1 = GroupNode.Nodes.Add(TargetUserInfo.LoginName & " " & _
                                                                            IIf(EnvironmentInfo.PrivateGroupNicknameView = True, _
                                                                                IIf(TargetUserInfo.NickName = "", "", "(" & TargetUserInfo.NickName & ") "), "") & _
                                                                            ViewToolTip)
                                        End If
                                    End If
                            End Select
                            ' The favourite group node is kept on the user record, as
                            ' CompanyGroupNode is for departments.
                            TargetUserInfo.PrivateGroupNode = GroupNode

                            With TreeNode1
                                .Tag = TargetUserInfo
                                .ImageIndex = TargetUserInfo.LoginState + 2
                                .SelectedImageIndex = TargetUserInfo.LoginState + 2
                            End With

                            With TreeNode1
                                .Tag = TargetUserInfo
                                .ImageIndex = TargetUserInfo.LoginState + 2
                                .SelectedImageIndex = TargetUserInfo.LoginState + 2

                                ' The tooltip follows the same rules as in the department tree;
                                ' only the spacing of the department label differs.
                                If (EnvironmentInfo.ToolTipViewType_UserPart Or _
                                    EnvironmentInfo.ToolTipViewType_UserID Or _
                                    EnvironmentInfo.ToolTipViewType_UserName Or _
                                    EnvironmentInfo.ToolTipViewType_UserTel Or _
                                    EnvironmentInfo.ToolTipViewType_UserHP) = True Then
                                    ViewToolTip = ""
                                    If EnvironmentInfo.ToolTipViewType_UserPart = True Then
                                        ViewToolTip = ViewToolTip & " 부서: " & TargetUserInfo.Part & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserID = True Then
                                        ViewToolTip = ViewToolTip & " 아이디 : " & Mid(TargetUserInfo.LoginID, 2) & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserName = True Then
                                        ViewToolTip = ViewToolTip & " 이름 : " & TargetUserInfo.LoginName & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserTel = True Then
                                        ViewToolTip = ViewToolTip & " 전화 : " & TargetUserInfo.Phone & " " & Chr(13) & Chr(10)
                                    End If

                                    If EnvironmentInfo.ToolTipViewType_UserHP = True Then
                                        ViewToolTip = ViewToolTip & " 휴대폰 : " & TargetUserInfo.HP & " " & Chr(13) & Chr(10)
                                    End If

                                    ' As above, the final CR LF is cut from the tooltip.
                                    .ToolTipText = Mid(ViewToolTip, 1, ViewToolTip.Length - 2)
                                Else
                                    .ToolTipText = ""
                                End If
                            End With

                            ' Favourite members join the same list as the groups, which is why the
                            ' group search above must compare on the "G" key.
                            PrivateTreeNodeList.Add(TreeNode1)

                            ' In show-all mode every favourite counts toward the group total; with
                            ' offline members hidden, only online ones count, so the total matches
                            ' the nodes on screen.
                            If TreeViewUserType = True Then
                                GroupUserInfo.TotalCount = GroupUserInfo.TotalCount + 1
                            Else
                                If TargetUserInfo.LoginState > 0 Then GroupUserInfo.TotalCount = GroupUserInfo.TotalCount + 1
                            End If

                            ' Any state above 0 counts as online, so all six non-zero states raise
                            ' the count.
                            If TargetUserInfo.LoginState > 0 Then GroupUserInfo.LoginCount = GroupUserInfo.LoginCount + 1

                            ' The group caption shows online over total. Three members with two
                            ' online give "Name (2/3)" in show-all mode and "Name (2/2)" when
                            ' offline members are hidden; while the total is still 0, the caption
                            ' stays as the plain name.
                            If GroupUserInfo.TotalCount > 0 Then
                                GroupNode.Text = GroupUserInfo.LoginName & " (" & GroupUserInfo.LoginCount & "/" & GroupUserInfo.TotalCount & ")"
                            End If

                            ' The updated counters are written back to the group node's Tag, so
                            ' the next member of the same group continues from them.
                            GroupNode.Tag = GroupUserInfo
                        Next
                    End If

                    ' The favourites tree opens fully only when AutoOrgnExpandAll is on; unlike
                    ' the company tree, no root is expanded otherwise.
                    If EnvironmentInfo.AutoOrgnExpandAll = True Then
                        PrivateTree.ExpandAll()
                    End If

                    If PrivateTree.Nodes.Count > 0 Then
                        PrivateTree.SelectedNode = PrivateTree.Nodes(0)
                    End If

                    PrivateTree.EndUpdate()
                Catch
                    CompanyTree.EndUpdate()
                    PrivateTree.EndUpdate()
                    Call ShowMessageBox("코어 메신저", "전체 사용자 정보 처리를 실패 했습니다.", True)
                End Try
            ' Code 2 means a database query failure, which is shown to the user in a message box.
            Case "2" '데이터베이스 조회 오류
                Call ShowMessageBox("코어 메신저", "전체 사용자 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 조회 오류", True)
            ' Code 3 is reported to the user as an internal server error.
            Case "3" '데이터 전송 오류
                Call ShowMessageBox("코어 메신저", "전체 사용자 정보 처리를 실패 했습니다.\n서버 오류: 서버 내부 오류", True)
            Case "5", "6", "7", "8" '서버 처리 오류
            Case "9" '데이터베이스 접속 오류
                ' Code 9 means a database connection failure, shown with the same title as the
                ' other errors.
                Call ShowMessageBox("코어 메신저", "전체 사용자 정보 처리를 실패 했습니다.\n서버 오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub
End Class
