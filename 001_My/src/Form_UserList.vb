''' <summary>
''' Builds a checkable copy of the shared company tree, lets the user search it and tick employees,
''' and writes the chosen IDs into the shared MemoSendUserList string. On load, LoadTreeView walks
''' CompanyTreeNodeList and clones each node under the copy already registered for its parent. Users
''' whose IDs appear in PreUserList start ticked, and DisplayLoginCount then appends online/total
''' counts to group names. TreeNodeList, keyed by LoginID, is the single index that search, counting
''' and confirmation all iterate. Ok sets UserListCloseFlag so FormClosing keeps the new list, while
''' Cancel and Escape clear it so PreUserList is restored.
''' </summary>
Public Class Form_UserList

    ''' <summary>
    ''' Group keys start with "G" and user keys with "U", as the code tests. A child can only be
    ''' added after its parent is here, and a repeated LoginID would make Dictionary.Add throw.
    ''' </summary>
    Dim TreeNodeList As New Dictionary(Of String, TreeNode) '그룹 노드의 키 값을 이용하여 트리노드를 보관하는 리스트
    ''' <summary>
    ''' Chr(3)-separated user IDs without the "U" prefix. The caller must set it before the form
    ''' loads, because Load reads it to pre-tick nodes and FormClosing copies it back on cancel.
    ''' </summary>
    Public PreUserList As String '그룹함수에서 선택한 사용자 리스트
    ''' <summary>
    ''' When False, Ok drops ticked users whose LoginState is 0. When True, every ticked user is
    ''' returned.
    ''' </summary>
    Public IsOffLineFind As Boolean
    ''' <summary>
    ''' Scratch totals shared by DisplayLoginCount and the recursive LoginCounting. They are reset
    ''' before each group is counted.
    ''' </summary>
    Dim LoginCounter As Integer
    Dim UserCounter As Integer


    Private Sub Form_UserList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        SearchText.Focus()
    End Sub

    ''' <summary>
    ''' Focusing the search box also runs SearchText_GotFocus, which empties it, so the placeholder
    ''' disappears whenever the form is shown or reactivated.
    ''' </summary>
    Private Sub UserList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SearchText.Focus()
    End Sub

    ''' <summary>
    ''' Ok sets UserListCloseFlag to True before closing, so the list it built survives. After
    ''' Cancel or Escape the flag is False and MemoSendUserList goes back to the caller's original
    ''' selection.
    ''' </summary>
    Private Sub UserList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If UserListCloseFlag = False Then
            '창을 닫을때는 리턴값을 날라온값으로 되돌림
            MemoSendUserList = PreUserList
        End If
        ReduceMemory()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' This fires even while a child control has focus, because the designer sets KeyPreview to
    ''' True.
    ''' </summary>
    Private Sub UserList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            UserListCloseFlag = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The ImageList must be assigned before LoadTreeView copies ImageIndex values.
    ''' MemoSendUserList is emptied afterwards so Ok_Button_Click appends to a blank string.
    ''' </summary>
    Private Sub UserList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag

        ' A transparent label is drawn against its parent, so moving it onto the title picture
        ' lets that image show behind the text.
        Label_Title.Parent = PictureBox_Title '배경이미지 깨짐 수정
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)

        CompanyTree.ImageList = Form_Main.ImageList
        SearchText.Text = ""
        LoadTreeView()
        MemoSendUserList = ""

        SearchText.Focus()
    End Sub

    ''' <summary>
    ''' Copies CompanyTreeNodeList into CompanyTree. Every non-root node's parent must already be in
    ''' TreeNodeList when the node is reached, or TreeNodeList.Item throws. BeginUpdate and
    ''' EndUpdate keep the view from redrawing during the rebuild.
    ''' </summary>
    Private Sub LoadTreeView()
        Dim strArray() As String
        Dim LoginStateText As String = ""
        Dim NewNode, CompanyNode As TreeNode
        Dim TempTag As UserInfoType

        '저장되어 있던 체크 상태를 참조 명령
        strArray = Split(PreUserList, Chr(3))

        TreeNodeList.Clear()
        CompanyTree.BeginUpdate()
        CompanyTree.Nodes.Clear()

        For Each TempNode As TreeNode In CompanyTreeNodeList.Values
            TempTag = TempNode.Tag
            ' A source root that carries a CompanyGroupNode is hung under that node's copy here,
            ' found by its LoginID. Otherwise it becomes a top-level node.
            If TempNode.Parent Is Nothing Then '최상위 노드 처리
                TempTag = TempNode.Tag
                If Not TempTag.CompanyGroupNode Is Nothing Then
                    CompanyNode = TempTag.CompanyGroupNode
                    TempTag = CompanyNode.Tag
                    CompanyNode = TreeNodeList.Item(TempTag.LoginID)
                    TempTag = TempNode.Tag
                    NewNode = CompanyNode.Nodes.Add(TempNode.Text)

                Else '회사 노드 전체에 대해서 처리
                    NewNode = CompanyTree.Nodes.Add(TempNode.Text)
                End If

                With NewNode
                    .Tag = TempTag
                    .ImageIndex = TempNode.ImageIndex
                    .SelectedImageIndex = TempNode.SelectedImageIndex
                    ' The ID after "U" is matched against the split PreUserList. For example,
                    ' "U1234" starts ticked when PreUserList is "1234" & Chr(3) & "5678".
                    If Mid(TempTag.LoginID, 1, 1) = "U" Then
                        If Array.IndexOf(strArray, Mid(TempTag.LoginID, 2)) > -1 Then
                            .Checked = True
                        End If
                        .ForeColor = Color.Black
                        .NodeFont = New System.Drawing.Font("굴림", 9.0!)
                        ' LoginState 0 adds no label. Any value above 0 also counts as logged in
                        ' for group totals and for Ok.
                        Select Case TempTag.LoginState
                            Case 0
                                LoginStateText = ""
                            Case 1
                                LoginStateText = "[온라인]"
                            Case 2
                                LoginStateText = "[자리비움]"
                            Case 3
                                LoginStateText = "[다른 작업 중]"
                            Case 4
                                LoginStateText = "[통화 중]"
                            Case 5
                                LoginStateText = "[회의 중]"
                            Case 6
                                LoginStateText = "[외근 중]"
                        End Select
                        ' UserViewType picks the prefix: 0 shows the position, 1 the ID without
                        ' "U", 2 nothing. With view 0, position "대리", name "Name", no nickname and
                        ' state 1, the text is "[대리] Name [온라인]".
                        Select Case EnvironmentInfo.UserViewType
                            Case 0
                                .Text = "[" & TempTag.Position & "] " & TempTag.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(TempTag.NickName = "", "", "(" & TempTag.NickName & ") "), "") & LoginStateText
                            Case 1
                                .Text = "[" & Mid(TempTag.LoginID, 2) & "] " & TempTag.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(TempTag.NickName = "", "", "(" & TempTag.NickName & ") "), "") & LoginStateText
                            Case 2
                                .Text = TempTag.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(TempTag.NickName = "", "", "(" & TempTag.NickName & ") "), "") & LoginStateText
                        End Select
                    Else
                        ' Group nodes show only LoginName at this point. DisplayLoginCount later
                        ' rewrites the text with counts.
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
                        .Text = TempTag.LoginName
                    End If
                    TreeNodeList.Add(TempTag.LoginID, NewNode)
                End With

            Else '자식 노드 처리
                '그룹처리
                CompanyNode = TempNode.Parent
                TempTag = CompanyNode.Tag
                ' The parent's copy is found by the source parent's LoginID, so copies and source
                ' nodes stay linked only through these keys.
                CompanyNode = TreeNodeList.Item(TempTag.LoginID)
                TempTag = TempNode.Tag
                ' Groups use Add, whose String-key overload receives the integer as a key and
                ' appends at the end. Users are inserted at the position GetLastUserIndex returns.
                If Mid(TempTag.LoginID, 1, 1) = "G" Then
                    NewNode = CompanyNode.Nodes.Add(GetLastUserIndex(CompanyNode), TempNode.Text)
                Else
                    NewNode = CompanyNode.Nodes.Insert(GetLastUserIndex(CompanyNode), TempNode.Text)
                End If

                With NewNode
                    .Tag = TempTag
                    .ImageIndex = TempNode.ImageIndex
                    .SelectedImageIndex = TempNode.SelectedImageIndex
                    If Mid(TempTag.LoginID, 1, 1) = "U" Then
                        If Array.IndexOf(strArray, Mid(TempTag.LoginID, 2)) > -1 Then
                            .Checked = True
                        End If
                        .ForeColor = Color.Black
                        .NodeFont = New System.Drawing.Font("굴림", 9.0!)
                        Select Case TempTag.LoginState
                            Case 0
                                LoginStateText = ""
                            Case 1
                                LoginStateText = "[온라인]"
                            Case 2
                                LoginStateText = "[자리비움]"
                            Case 3
                                LoginStateText = "[다른 작업 중]"
                            Case 4
                                LoginStateText = "[통화 중]"
                            Case 5
                                LoginStateText = "[회의 중]"
                            Case 6
                                LoginStateText = "[외근 중]"
                        End Select
                        Select Case EnvironmentInfo.UserViewType
                            Case 0
                                .Text = "[" & TempTag.Position & "] " & TempTag.LoginName & " " & _
                                IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(TempTag.NickName = "", "", "(" & TempTag.NickName & ") "), "") & LoginStateText
                            Case 1
                                .Text = "[" & Mid(TempTag.LoginID, 2) & "] " & TempTag.LoginName & " " & _
                                IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(TempTag.NickName = "", "", "(" & TempTag.NickName & ") "), "") & LoginStateText
                            Case 2
                                .Text = TempTag.LoginName & " " & _
                                IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(TempTag.NickName = "", "", "(" & TempTag.NickName & ") "), "") & LoginStateText
                        End Select
                    Else
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
                        .Text = TempTag.LoginName
                    End If
                    TreeNodeList.Add(TempTag.LoginID, NewNode)
                End With

            End If

        Next
        ' Counting runs only after every node exists, since each group total covers its whole
        ' subtree.
        DisplayLoginCount()

        If EnvironmentInfo.AutoOrgnExpandAll Then
            CompanyTree.ExpandAll()
        Else
            ' Without AutoOrgnExpandAll, only the first root is opened and selected, so the
            ' initial view starts at the top.
            If CompanyTree.Nodes.Count > 0 Then CompanyTree.Nodes.Item(0).Expand() '루트 노드 확장
        End If

        If CompanyTree.Nodes.Count > 0 Then
            CompanyTree.SelectedNode = CompanyTree.Nodes.Item(0)
        End If

        CompanyTree.EndUpdate()
    End Sub
    ''' <summary>
    ''' For each group, the counters are zeroed and its subtree is walked. A group with 3 users
    ''' below it, 2 of them with LoginState above 0, becomes "Name (2/3)". Groups with no users
    ''' anywhere beneath keep the bare name.
    ''' </summary>
    Private Sub DisplayLoginCount()
        Dim TempNode As TreeNode
        Dim TempTag As UserInfoType

        For Each TempNode In TreeNodeList.Values

            TempTag = TempNode.Tag
            If Mid(TempTag.LoginID, 1, 1) = "G" Then
                LoginCounter = 0
                UserCounter = 0
                LoginCounting(TempNode)
                If UserCounter > 0 Then
                    TempNode.Text = TempTag.LoginName & " (" & LoginCounter & "/" & UserCounter & ")"
                Else
                    TempNode.Text = TempTag.LoginName
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Recurses into "G" children and counts every other child as a user. It adds to the shared
    ''' fields, so the caller must reset them first.
    ''' </summary>
    Private Sub LoginCounting(ByVal TempNode As TreeNode)
        Dim ChildNode As TreeNode
        Dim TempTag As UserInfoType

        With TempNode
            For Each ChildNode In .Nodes
                TempTag = ChildNode.Tag
                If Mid(TempTag.LoginID, 1, 1) = "G" Then 'GroupNode
                    LoginCounting(ChildNode)
                Else 'User node
                    If TempTag.LoginState > 0 Then
                        LoginCounter += 1
                    End If
                    UserCounter += 1
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Setting a child's Checked raises AfterCheck for that child too, so a tick or untick spreads
    ''' through the whole subtree. ExpandAll then reveals what changed.
    ''' </summary>
    Private Sub CompanyTree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterCheck
        Dim ChildNode As TreeNode
        For Each ChildNode In e.Node.Nodes
            ChildNode.Checked = e.Node.Checked
        Next
        e.Node.ExpandAll()
    End Sub

    ''' <summary>
    ''' Only nodes that can expand raise these events. User nodes keep the image index copied from
    ''' the source tree.
    ''' </summary>
    Private Sub CompanyTree_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterCollapse
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub CompanyTree_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CompanyTree.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    ''' <summary>
    ''' SearchData and SearchIndex persist between presses. Index is a 1-based position in
    ''' TreeNodeList, and only a match after SearchIndex is taken. With matches at positions 3 and
    ''' 7, presses select 3, then 7, then nothing, which resets SearchIndex to 0 so the next press
    ''' returns to 3.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim Index As Integer
        Dim TempNode As TreeNode
        Dim Status As Boolean

        Status = False
        If SearchData <> Me.SearchText.Text Then
            SearchData = Me.SearchText.Text
            SearchIndex = 0
        End If

        For Each TempNode In TreeNodeList.Values
            Index += 1
            ' The match is against the displayed text, which includes group counts and state
            ' labels, so searching "온라인" finds online users.
            If InStr(TempNode.Text, Me.SearchText.Text) > 0 And SearchIndex < Index Then
                SearchIndex = Index
                Me.CompanyTree.SelectedNode = TempNode
                Me.CompanyTree.SelectedNode.EnsureVisible()
                ' Any failure of the window message is ignored, so the selection still stands.
                Try
                    SendMessage(Me.CompanyTree.Handle, 276, 6, 0)
                Catch
                End Try
                Status = True
                Exit For
            End If
        Next
        If Status = False Then
            SearchIndex = 0
        End If

    End Sub
    Private Sub SearchText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchText.GotFocus
        SearchText.Text = ""
    End Sub
    ''' <summary>
    ''' Leaving the box replaces typed text with the placeholder. Searching therefore works through
    ''' Enter, or through the search picture, which does not take focus.
    ''' </summary>
    Private Sub SearchText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchText.LostFocus
        SearchText.Text = "그룹 또는 사원을 검색합니다."
    End Sub
    Private Sub SearchText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchText.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SearchButton_Click(sender, e)
        End If
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        UserListCloseFlag = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each ticked "U" node adds its ID plus a trailing Chr(3). With "U1234" online and "U5678" at
    ''' LoginState 0, and IsOffLineFind False, the result is "1234" &amp; Chr(3). Ticked groups add
    ''' nothing themselves and matter only through the children AfterCheck ticked.
    ''' </summary>
    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click

        Dim TempTag As UserInfoType
        Dim TempNode As TreeNode

        For Each TempNode In TreeNodeList.Values
            TempTag = TempNode.Tag
            If Mid(TempTag.LoginID, 1, 1) = "U" Then
                If TempNode.Checked Then
                    If IsOffLineFind Then
                        MemoSendUserList = MemoSendUserList & Mid(TempTag.LoginID, 2) & Chr(3)
                    Else
                        If TempTag.LoginState > 0 Then '미접속자 미포함
                            MemoSendUserList = MemoSendUserList & Mid(TempTag.LoginID, 2) & Chr(3)
                        End If
                    End If
                End If
            End If
        Next
        ' The flag must be set before Close so FormClosing keeps the new list.
        UserListCloseFlag = True
        Me.Close()
    End Sub

    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' Closes without changing UserListCloseFlag, so FormClosing uses whatever value the flag
    ''' already holds.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form has no border (FormBorderStyle None), so dragging the title label or picture with
    ''' the left button hands the form handle to ControlDrag.
    ''' </summary>
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    ''' <summary>
    ''' The resize grip plays the same role for ControlResize, since there is no window frame to
    ''' drag.
    ''' </summary>
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If
    End Sub

    ''' <summary>
    ''' The hover and leave pairs swap between normal and dimmed images. They only change the
    ''' picture, not the action.
    ''' </summary>
    Private Sub Ok_Button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseHover
        Ok_Button.Image = Resource_Messenger.사원리스트_확인_흐림
    End Sub

    Private Sub Ok_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ok_Button.MouseLeave
        Ok_Button.Image = Resource_Messenger.사원리스트_확인
    End Sub

    Private Sub Cancel_Button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.MouseHover
        Cancel_Button.Image = Resource_Messenger.사원리스트_취소_흐림
    End Sub

    Private Sub Cancel_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.MouseLeave
        Cancel_Button.Image = Resource_Messenger.사원리스트_취소
    End Sub

    ''' <summary>
    ''' The text links reuse the picture-button handlers, so both paths share one exit logic.
    ''' </summary>
    Private Sub LinkLabel_Ok_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Ok.LinkClicked
        Call Ok_Button_Click(sender, e)
    End Sub

    Private Sub LinkLabel_Cancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Cancel.LinkClicked
        Call Cancel_Button_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The search TextBox has no border, so this panel paints white and draws a light border around
    ''' it.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim CtrlG As Graphics

        CtrlG = Panel1.CreateGraphics
        CtrlG.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(CtrlG, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        CtrlG.Dispose()
        CtrlG = Nothing

    End Sub

    ''' <summary>
    ''' Repainted on resize so the border follows the new width when the form is stretched.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Dim CtrlG As Graphics

        CtrlG = Panel1.CreateGraphics
        CtrlG.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(CtrlG, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        CtrlG.Dispose()
        CtrlG = Nothing
    End Sub

    ''' <summary>
    ''' Like the close button, this leaves UserListCloseFlag unchanged.
    ''' </summary>
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

End Class
