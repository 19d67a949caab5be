Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub PrivateTree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragDrop
        ' 트리내 드레그 앤 드롭 (그룹 이동용)
        Dim MyStateMessage As String = ""
        Dim NodeInfo As UserInfoType
        Dim TargetNode As TreeNode
        Dim MoveInfo As UserInfoType
        Dim NewNode As TreeNode
        Dim GroupInfo As UserInfoType
        Dim SourceInfo As UserInfoType
        Dim DragInfo As UserInfoType
        Dim SourceGroupNode As TreeNode
        Dim UserInfo As UserInfoType
        Dim DraggedNode As TreeNode
        Dim TargetPoint As Point
        Dim TargetInfo As UserInfoType
        Dim ChildNode As TreeNode

        If e.Data.GetDataPresent("System.String", True) = True Then
            TargetPoint = PrivateTree.PointToClient(New Point(e.X, e.Y))
            TargetNode = PrivateTree.GetNodeAt(TargetPoint)
            If TargetNode Is Nothing Then Exit Sub
            If DragTreeNode Is Nothing Then Exit Sub
            TargetInfo = CType(TargetNode.Tag, UserInfoType)
            If (Mid(TargetInfo.LoginID, 1, 1) <> "G") Then Exit Sub
            DraggedNode = DragTreeNode
            DragInfo = CType(DraggedNode.Tag, UserInfoType)

            ' 대상그룹에 같은 사용자가 있는지 체크한다.
            For Each ChildNode In TargetNode.Nodes
                UserInfo = CType(ChildNode.Tag, UserInfoType)
                If (UserInfo.LoginID = DragInfo.LoginID) Then Exit Sub
            Next

            '드레그 앤 드롭으로 이동
            SourceGroupNode = DraggedNode.Parent
            UserInfo = CType(DraggedNode.Tag, UserInfoType)
            Select Case UserInfo.LoginState
                Case 0
                    MyStateMessage = ""
                Case 1
                    MyStateMessage = "[온라인]"
                Case 2
                    MyStateMessage = "[자리비움]"
                Case 3
                    MyStateMessage = "[다른 작업 중]"
                Case 4
                    MyStateMessage = "[통화 중]"
                Case 5
                    MyStateMessage = "[회의 중]"
                Case 6
                    MyStateMessage = "[외근 중]"
            End Select
            If (UserInfo.NickName = "") Then
                NewNode = TargetNode.Nodes.Add("[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & MyStateMessage)
            Else
                NewNode = TargetNode.Nodes.Add("[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") " & MyStateMessage)
            End If
            With NewNode
                .Tag = UserInfo
                .ImageIndex = UserInfo.LoginState + 2
                .SelectedImageIndex = UserInfo.LoginState + 2
            End With
            ' 기존그룹에서 이동할 사용자를 삭제하고
            DraggedNode.Remove()
            ' 대상그룹에 추가
            PrivateTreeNodeList.Remove(DraggedNode)
            PrivateTreeNodeList.Add(NewNode)
            SourceInfo = CType(SourceGroupNode.Tag, UserInfoType)
            MoveInfo = CType(NewNode.Tag, UserInfoType)

            TargetNode.ExpandAll()
            ' 이전그룹의 사용자인원을 체크해서 타이틀을 바꾸어준다
            GroupInfo = CType(SourceGroupNode.Tag, UserInfoType)
            GroupInfo.TotalCount = 0
            GroupInfo.LoginCount = 0
            For Each ChildNode In SourceGroupNode.Nodes
                NodeInfo = CType(ChildNode.Tag, UserInfoType)
                GroupInfo.TotalCount = GroupInfo.TotalCount + 1
                If (NodeInfo.LoginState > 0) Then GroupInfo.LoginCount = GroupInfo.LoginCount + 1
            Next
            If (GroupInfo.TotalCount > 0) Then
                SourceGroupNode.Text = GroupInfo.LoginName & " (" & GroupInfo.LoginCount & "/" & GroupInfo.TotalCount & ")"
            Else
                SourceGroupNode.Text = GroupInfo.LoginName
            End If
            SourceGroupNode.Tag = GroupInfo
            GroupInfo = CType(TargetNode.Tag, UserInfoType)
            GroupInfo.TotalCount = 0
            GroupInfo.LoginCount = 0
            For Each ChildNode In TargetNode.Nodes
                NodeInfo = CType(ChildNode.Tag, UserInfoType)
                GroupInfo.TotalCount = GroupInfo.TotalCount + 1
                If (NodeInfo.LoginState > 0) Then GroupInfo.LoginCount = GroupInfo.LoginCount + 1
            Next
            If (GroupInfo.TotalCount > 0) Then
                TargetNode.Text = GroupInfo.LoginName & " (" & GroupInfo.LoginCount & "/" & GroupInfo.TotalCount & ")"
            Else
                TargetNode.Text = GroupInfo.LoginName
            End If
            TargetNode.Tag = GroupInfo

            ' 서버에 이동을 알린다.
            MyStateMessage = "AP" & Mid(SourceInfo.LoginID, 2) & Chr(2) & Mid(MoveInfo.LoginID, 2) & Chr(2) & Mid(TargetInfo.LoginID, 2)
            Socket.SendData(MyStateMessage)
        End If
    End Sub

    Private Sub PrivateTree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragEnter
        If (DragTreeNode Is Nothing) Then
            e.Effect = DragDropEffects.None
        Else
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Private Sub PrivateTree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PrivateTree.DragOver
        ' 트리내 드레그 앤 드롭 (그룹 이동용)
        Dim TargetPoint As Point
        Dim TargetNode As TreeNode
        Dim TargetInfo As UserInfoType

        TargetPoint = PrivateTree.PointToClient(New Point(e.X, e.Y))
        TargetNode = PrivateTree.GetNodeAt(TargetPoint)
        If TargetNode Is Nothing Then Exit Sub
        If DragTreeNode Is Nothing Then Exit Sub
        TargetInfo = CType(TargetNode.Tag, UserInfoType)
        If (Mid(TargetInfo.LoginID, 1, 1) = "G") Then
            If PrivateTree.SelectedNode IsNot PrivateTree.GetNodeAt(TargetPoint) Then PrivateTree.SelectedNode = PrivateTree.GetNodeAt(TargetPoint)
        End If
    End Sub

    Private Sub CompanyTree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles CompanyTree.ItemDrag
        '드레그 시작
        Dim NodeInfo As UserInfoType
        Dim TreeNode As TreeNode
        If CompanyTree.SelectedNodes.Count > 0 Then
            UserinGroup = ""
            DragTreeNode = Nothing
            For Each TreeNode In CompanyTree.SelectedNodes
                NodeInfo = CType(TreeNode.Tag, UserInfoType)
                Select Case Mid(NodeInfo.LoginID, 1, 1)
                    Case "G"
                        UserListInGroup(TreeNode)
                    Case "U"
                        UserinGroup = UserinGroup & Mid(NodeInfo.LoginID, 2) & Chr(3)
                End Select
            Next
            DoDragDrop(UserinGroup, DragDropEffects.Move)
        End If
    End Sub

    Private Sub PrivateTree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles PrivateTree.ItemDrag
        '드레그 시작
        Dim NodeInfo As UserInfoType
        Dim TreeNode As TreeNode
        If PrivateTree.SelectedNodes.Count > 0 Then
            UserinGroup = ""
            For Each TreeNode In PrivateTree.SelectedNodes
                NodeInfo = CType(TreeNode.Tag, UserInfoType)
                Select Case Mid(NodeInfo.LoginID, 1, 1)
                    Case "G"
                        UserListInGroup(TreeNode)
                        DragTreeNode = Nothing
                    Case "U"
                        UserinGroup = UserinGroup & Mid(NodeInfo.LoginID, 2) & Chr(3)
                        If PrivateTree.SelectedNodes.Count = 1 Then
                            DragTreeNode = CType(e.Item, TreeNode)
                        Else
                            DragTreeNode = Nothing
                        End If
                End Select
            Next
            DoDragDrop(UserinGroup, DragDropEffects.Move)
        Else
            DragTreeNode = Nothing
        End If
    End Sub

    Private Sub PopupMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_환경설정.Click
        ' 환경설정 보여주기
        If Not Form_Setting.Visible Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub PopupMenu_그룹추가_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹추가.Click
        ' 그룹추가
        Call MainMenu_그룹추가_Click(sender, e)
    End Sub

    Private Sub PopupMenu_그룹이름변경_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹이름변경.Click
        ' 그룹이름 변경
        Dim NodeInfo As UserInfoType
        If PrivateTree.SelectedNode IsNot Nothing Then
            NodeInfo = CType(PrivateTree.SelectedNode.Tag, UserInfoType)
            If (Mid(NodeInfo.LoginID, 1, 1) = "G") Then
                PrivateTree.LabelEdit = True
                If (Not PrivateTree.SelectedNode.IsEditing) Then
                    PrivateTree.SelectedNode.Text = NodeInfo.LoginName
                    PrivateTree.SelectedNode.BeginEdit()
                End If
            End If
        End If
    End Sub

    Private Sub PopupMenu_그룹삭제_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹삭제.Click
        ' 그룹 삭제
        Dim NodeInfo As UserInfoType
        Dim MyStateMessage As String
        If PrivateTree.SelectedNode IsNot Nothing Then
            NodeInfo = CType(PrivateTree.SelectedNode.Tag, UserInfoType)
            If (Mid(NodeInfo.LoginID, 1, 1) = "G") Then
                If ShowQuestionBox("코어 메신저", "" & NodeInfo.LoginName & "\n그룹을 목록에서 삭제합니다.", False) = True Then
                    MyStateMessage = "AK" & Mid(NodeInfo.LoginID, 2)
                    Socket.SendData(MyStateMessage)
                End If
            End If
        End If
    End Sub

    Private Sub PopupMenu_목록새로고침_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_목록새로고침.Click
        ' 목록 새로고침
        Dim MyStateMessage As String = "AG"
        Socket.SendData(MyStateMessage)
    End Sub

    Private Sub MainMenu_온라인_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_온라인.Click, MiniPopupMenu_온라인.Click, TrayPopupMenu_온라인.Click
        MyStateProcess(1, False)
    End Sub

    Private Sub MainMenu_자리비움_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_자리비움.Click, MiniPopupMenu_자리비움.Click, TrayPopupMenu_자리비움.Click
        MyStateProcess(2, False)
    End Sub

    Private Sub MainMenu_다른작업중_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_다른작업중.Click, MiniPopupMenu_다른작업중.Click, TrayPopupMenu_다른작업중.Click
        MyStateProcess(3, False)
    End Sub

    Private Sub MainMenu_통화중_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_통화중.Click, MiniPopupMenu_통화중.Click, TrayPopupMenu_통화중.Click
        MyStateProcess(4, False)
    End Sub

    Private Sub MainMenu_회의중_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_회의중.Click, MiniPopupMenu_회의중.Click, TrayPopupMenu_회의중.Click
        MyStateProcess(5, False)
    End Sub

    Private Sub MainMenu_외근중_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_외근중.Click, MiniPopupMenu_외근중.Click, TrayPopupMenu_외근중.Click
        MyStateProcess(6, False)
    End Sub

    Private Sub CompanyTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterCollapse
        ' 트리창의 축소 (회사조직도)
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub CompanyTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterExpand
        ' 트리창의 전개 (회사조직도)
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub SearchTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchTextBox.GotFocus
        ' 검색
        SearchTextBox.Text = ""
    End Sub

    Private Sub SearchTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchTextBox.KeyDown
        ' 사원을 검색
        If e.KeyCode = Keys.Enter Then SearchButton_Click(sender, e)
    End Sub

    Private Sub SearchTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchTextBox.LostFocus
        ' 아무 것도 검색하지 않았을 때는 원위치로
        If CompanyTree.Visible Then
            SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
        ElseIf PrivateTree.Visible Then
            SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
        ElseIf FavoriteTree.Visible Then
            SearchTextBox.Text = "바로가기 또는 즐겨찾기를 검색합니다."
        End If
        SearchIndex = 0
    End Sub

    Private Sub Picture_Company_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_Company.Click
        ' 회사조직도 보기
        Label_GroupToggle.Text = "개인그룹을 표시하려면 여기를 클릭하세요."
        Me.Picture_Company.Image = Resource_Messenger.메인화면_조직도활성화버튼
        Me.Picture_Private.Image = Resource_Messenger.메인화면_그룹비활성화버튼
        Me.Picture_Favorite.Image = Resource_Messenger.메인화면_즐겨찾기비활성화버튼
        CompanyTree.Visible = True
        PrivateTree.Visible = False
        FavoriteTree.Visible = False
        MainMenu_친구추가.Enabled = False
        MainMenu_친구삭제.Enabled = False
        MainMenu_그룹추가.Enabled = False
        MainMenu_그룹이름변경.Enabled = False
        MainMenu_그룹삭제.Enabled = False
        PopupMenu_친구추가.Enabled = False
        PopupMenu_친구삭제.Enabled = False
        PopupMenu_그룹추가.Enabled = False
        PopupMenu_그룹이름변경.Enabled = False
        PopupMenu_그룹삭제.Enabled = False
        CompanyTree.Focus()
        SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
    End Sub

    Private Sub Picture_Private_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_Private.Click
        ' 개인 그룹 보기
        Label_GroupToggle.Text = "즐겨찾기를 표시하려면 여기를 클릭하세요."
        Me.Picture_Company.Image = Resource_Messenger.메인화면_조직도비활성화버튼
        Me.Picture_Private.Image = Resource_Messenger.메인화면_그룹활성화버튼
        Me.Picture_Favorite.Image = Resource_Messenger.메인화면_즐겨찾기비활성화버튼
        PrivateTree.Visible = True
        CompanyTree.Visible = False
        FavoriteTree.Visible = False
        MainMenu_친구추가.Enabled = False
        MainMenu_친구삭제.Enabled = False
        MainMenu_그룹추가.Enabled = True
        MainMenu_그룹이름변경.Enabled = False
        MainMenu_그룹삭제.Enabled = False
        PopupMenu_친구추가.Enabled = False
        PopupMenu_친구삭제.Enabled = False
        PopupMenu_그룹추가.Enabled = True
        PopupMenu_그룹이름변경.Enabled = False
        PopupMenu_그룹삭제.Enabled = False
        PrivateTree.Focus()
        SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
    End Sub

    Private Sub Picture_Favorite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_Favorite.Click
        ' 즐겨찾기 보기
        Label_GroupToggle.Text = "회사그룹을 표시하려면 여기를 클릭하세요."
        Me.Picture_Company.Image = Resource_Messenger.메인화면_조직도비활성화버튼
        Me.Picture_Private.Image = Resource_Messenger.메인화면_그룹비활성화버튼
        Me.Picture_Favorite.Image = Resource_Messenger.메인화면_즐겨찾기활성화버튼
        FavoriteTree.Visible = True
        PrivateTree.Visible = False
        CompanyTree.Visible = False
        FavoriteTree.Focus()
        SearchTextBox.Text = "바로가기 또는 즐겨찾기를 검색합니다."
    End Sub

    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        ' 검색
        Dim I As Integer
        Dim SearchFound As Boolean = False
        Dim TreeNode As TreeNode
        Dim TargetString As String
        If TreePanel.Visible Then
            TargetString = SearchTextBox.Text
            If SearchData <> TargetString Then
                SearchData = TargetString
                SearchIndex = 0
            End If
            If CompanyTree.Visible Then
                For Each TreeNode In CompanyTreeNodeList.Values
                    I = I + 1
                    If InStr(TreeNode.Text, TargetString) > 0 And SearchIndex < I Then
                        SearchIndex = I
                        CompanyTree.SelectedNode = TreeNode
                        CompanyTree.SelectedNode.EnsureVisible()
                        SearchFound = True
                        Exit For
                    End If
                Next
            ElseIf PrivateTree.Visible Then
                For Each TreeNode In PrivateTreeNodeList
                    I = I + 1
                    If InStr(TreeNode.Text, TargetString) > 0 And SearchIndex < I Then
                        SearchIndex = I
                        PrivateTree.SelectedNode = TreeNode
                        PrivateTree.SelectedNode.EnsureVisible()
                        SearchFound = True
                        Exit For
                    End If
                Next
            ElseIf FavoriteTree.Visible Then
                For Each TreeNode In FavoriteTreeNodeList
                    I = I + 1
                    If InStr(TreeNode.Text, TargetString) > 0 And SearchIndex < I Then
                        SearchIndex = I
                        FavoriteTree.SelectedNode = TreeNode
                        FavoriteTree.SelectedNode.EnsureVisible()
                        SearchFound = True
                        Exit For
                    End If
                Next
            End If
            If SearchFound = False Then
                SearchIndex = 0
            End If
        End If
    End Sub

    Private Sub MiniPopupMenu_로그아웃_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_로그아웃.Click, TrayPopupMenu_로그아웃.Click
        ' 로그아웃 처리
        LogoutProcess()
    End Sub

    Private Sub MainMenu_홈페이지가기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
        ' 홈페이지로 이동
        Try
            System.Diagnostics.Process.Start(CompanyWebSite)
        Catch
            ' 오류가 발생해도 무시하기
        End Try
    End Sub

    Private Sub PopupMenu_프로필_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_프로필.Click
        '프로필 보기
        Dim NodeInfo As UserInfoType
        Dim MyStateMessage As String
        Dim TreeNode As TreeNode
        Dim Etv As ExtensionTreeview
        If CompanyTree.Visible Then
            TreeNode = CompanyTree.SelectedNode
            Etv = CompanyTree
        Else
            TreeNode = PrivateTree.SelectedNode
            Etv = PrivateTree
        End If
        If TreeNode IsNot Nothing Then
            If Etv.SelectedNodes.Count = 1 Then
                NodeInfo = CType(TreeNode.Tag, UserInfoType)
                If (Mid(NodeInfo.LoginID, 1, 1) = "U") Then
                    MyStateMessage = "AT" & Mid(NodeInfo.LoginID, 2)
                    Socket.SendData(MyStateMessage)
                End If
            ElseIf Etv.SelectedNodes.Count > 1 Then
                For Each TreeNode In Etv.SelectedNodes
                    NodeInfo = CType(TreeNode.Tag, UserInfoType)
                    MyStateMessage = "AT" & Mid(NodeInfo.LoginID, 2)
                    Socket.SendData(MyStateMessage)
                Next
            End If
        End If
    End Sub

    Private Sub CompanyTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CompanyTree.MouseDoubleClick
        ' 대화창을 보여주기

        Dim Node As TreeNode
        Dim Rect As Rectangle
        Node = CompanyTree.GetNodeAt(e.X, e.Y)
        If Node IsNot Nothing Then
            Rect = Node.Bounds
            If e.X >= Rect.Left And e.X <= Rect.Right Then
                If EnvironmentInfo.DoubleClickProcess = 0 Then
                    ShowDialogWindow(False, False)
                Else
                    ProcessMemoSend(False)
                End If
            End If
        End If
    End Sub

    Private Sub PrivateTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivateTree.MouseDoubleClick
        ' 대화창을 보여주기
        Dim Node As TreeNode
        Dim Rect As Rectangle
        Node = PrivateTree.GetNodeAt(e.X, e.Y)
        If Node IsNot Nothing Then
            Rect = Node.Bounds
            If e.X >= Rect.Left And e.X <= Rect.Right Then
                If EnvironmentInfo.DoubleClickProcess = 0 Then
                    ShowDialogWindow(False, False)
                Else
                    ProcessMemoSend(False)
                End If
            End If
        End If
    End Sub

    Private Sub PopupMenu_대화하기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_대화하기.Click
        ' 대화창을 보여주기
        ShowDialogWindow(True, False)
    End Sub

    Private Sub TrayIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayIcon.DoubleClick
        ' 메인창 보여주기
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Show()
        Me.BringToFront()
        Me.Activate()
        LoginID.Focus()
    End Sub

    Private Sub PopupMenu_쪽지보내기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenu_쪽지보내기.Click
        ' 쪽지 보냄
        ProcessMemoSend(True)
    End Sub

    Private Sub Socket_SocketConnect() Handles Socket.SocketConnect
        '로그인 처리
        ReLoginTimer.Enabled = False
        ReLoginFlag = False
        Dim SendString As String = "AB" & MyInfo.LoginID & Chr(2) & MD5Encode(MyInfo.LoginPassword) & Chr(2) & Socket.LocalEP.Address.ToString & Chr(2) & Socket.LocalEP.Port.ToString
        Socket.SendData(SendString)
    End Sub

    Private Sub Socket_SocketDataArrival(ByVal WorkClass As Object, ByVal Data As String) Handles Socket.SocketDataArrival
        Try
            Me.BeginInvoke(SocketDataProcessDelegate, WorkClass, Data)
        Catch
        End Try
    End Sub

    Private Sub Socket_SocketClose(ByVal CloseCode As Integer) Handles Socket.SocketClose
        Try
            Me.BeginInvoke(SocketErrorProcessDelegate, CloseCode)
        Catch
        End Try
    End Sub

    Private Sub MainMenu_내대화명설정_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_내대화명설정.Click, MiniPopupMenu_내대화명설정.Click
        If Not Form_Setting.Visible Then
            Form_Setting.TabControl1.SelectTab(2)
            Form_Setting.ActiveControl = Form_Setting.MyNickNameText
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub IDSaveCheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IDSaveCheckBox.Click
        '아이디 저장
        EnvironmentInfo.LoginIDSaveFlag = IDSaveCheckBox.Checked
        If EnvironmentInfo.AutoLogin Then
            IDSaveCheckBox.Checked = True
            EnvironmentInfo.LoginIDSaveFlag = True
        End If
        WriteRegKey("Software\Soltato\Core Messenger", "LoginIDSaveFlag", EnvironmentInfo.LoginIDSaveFlag)
        If Not EnvironmentInfo.LoginIDSaveFlag Then WriteRegKey("Software\Soltato\Core Messenger", "LoginID", "")
    End Sub

    Private Sub AutoLoginCheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoLoginCheckBox.Click
        ' 자동로그인
        EnvironmentInfo.AutoLogin = AutoLoginCheckBox.Checked
        If AutoLoginCheckBox.Checked Then
            IDSaveCheckBox.Checked = True
            EnvironmentInfo.LoginIDSaveFlag = True
            WriteRegKey("Software\Soltato\Core Messenger", "LoginIDSaveFlag", EnvironmentInfo.LoginIDSaveFlag)
        End If
        WriteRegKey("Software\Soltato\Core Messenger", "AutoLogin", EnvironmentInfo.AutoLogin)
        If Not EnvironmentInfo.AutoLogin Then WriteRegKey("Software\Soltato\Core Messenger", "LoginPassword", "")
    End Sub

End Class
