' The user's own tree: private groups with friends from the company tree, and the favourites tree of
' links saved from the settings window; the server keeps them across logins.
Public Class FriendTests

    Private Shared Sub ShowPrivateTree()
        UI(Sub() Press(Main.Picture_Private))
    End Sub

    Private Shared Function GroupNode(ByVal Name As String) As TreeNode
        Return UI(Function()
                      For Each Node As TreeNode In Main.PrivateTree.Nodes
                          If CType(Node.Tag, UserInfoType).LoginName = Name Then Return Node
                      Next
                      Return Nothing
                  End Function)
    End Function

    Private Shared Function FriendNode(ByVal Group As String, ByVal UserID As String) As TreeNode
        Return UI(Function()
                      Dim Node As TreeNode = GroupNode(Group)
                      If Node IsNot Nothing Then
                          For Each Child As TreeNode In Node.Nodes
                              If CType(Child.Tag, UserInfoType).LoginID = "U" & UserID Then Return Child
                          Next
                      End If
                      Return Nothing
                  End Function)
    End Function

    ' Makes a group with the 그룹 추가 menu and names it, as the user does with the label edit.
    Private Shared Sub CreateGroup(ByVal Name As String)
        ShowPrivateTree()
        Dim Count As Integer = UI(Function() Main.PrivateTree.Nodes.Count)
        UI(Sub() Main.MainMenu_그룹추가.PerformClick())
        WaitFor(Function() UI(Function() Main.PrivateTree.Nodes.Count) = Count + 1)
        Dim Node As TreeNode = UI(Function() Main.PrivateTree.Nodes(Count))

        MainWindowTests.ClickNode(Main.PrivateTree, Node)
        UI(Sub() Main.MainMenu_그룹이름변경.PerformClick())
        UI(Sub()
               Dim Editor As TextBox = GetType(TreeView).GetField("edit_text_box", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Main.PrivateTree)
               Editor.Text = Name
               Node.EndEdit(False)
           End Sub)
        WaitFor(Function() UI(Function() CType(Node.Tag, UserInfoType).LoginName = Name))
    End Sub

    ' Adds a company user to a group through the company tree's right-click menu.
    Private Shared Sub AddFriend(ByVal Group As String, ByVal UserID As String)
        UI(Sub() Press(Main.Picture_Company))
        MainWindowTests.ClickNode(Main.CompanyTree, UI(Function() CompanyTreeNodeList("U" & UserID)), MouseButtons.Right)
        UILater(Sub()
                    For Each Item As ToolStripItem In Main.PopupMenu_친구추가.DropDownItems
                        If Item.Text = Group Then Item.PerformClick()
                    Next
                    Main.PopupMenu.Close()
                End Sub)
        MainWindowTests.AnswerYes()
    End Sub

    <Fact>
    Public Sub Group_CreateAndRename()
        Login("kim")
        ShowPrivateTree()
        Dim Count As Integer = UI(Function() Main.PrivateTree.Nodes.Count)

        UI(Sub() Main.MainMenu_그룹추가.PerformClick())

        WaitFor(Function() UI(Function() Main.PrivateTree.Nodes.Count) = Count + 1)
        Dim Node As TreeNode = UI(Function() Main.PrivateTree.Nodes(Count))
        Assert.StartsWith("새 그룹 #", UI(Function() Node.Text))

        MainWindowTests.ClickNode(Main.PrivateTree, Node)
        UI(Sub() Main.MainMenu_그룹이름변경.PerformClick())
        Assert.True(UI(Function() Node.IsEditing))
        UI(Sub()
               Dim Editor As TextBox = GetType(TreeView).GetField("edit_text_box", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Main.PrivateTree)
               Editor.Text = "거래처"
               Node.EndEdit(False)
           End Sub)

        WaitFor(Function() UI(Function() CType(Node.Tag, UserInfoType).LoginName) = "거래처")
        Assert.Equal("거래처", UI(Function() Node.Text))
        Assert.Contains("거래처", UI(Function() Main.MainMenu_친구추가.DropDownItems.Cast(Of ToolStripItem).Select(Function(Item) Item.Text).ToArray))
    End Sub

    <Fact>
    Public Sub Group_Delete_AndTheRefusalWhileItHasFriends()
        Login("kim")
        CreateGroup("삭제할 그룹")
        AddFriend("삭제할 그룹", "choi")
        ShowPrivateTree()

        MainWindowTests.ClickNode(Main.PrivateTree, GroupNode("삭제할 그룹"))
        UILater(Sub() Main.MainMenu_그룹삭제.PerformClick())
        MainWindowTests.AnswerYes()
        Assert.Equal("그룹 삭제를 실패 했습니다.\n그룹 내에 친구가 있습니다.", MainWindowTests.CloseMessageBox())

        MainWindowTests.ClickNode(Main.PrivateTree, FriendNode("삭제할 그룹", "choi"))
        UILater(Sub() Main.MainMenu_친구삭제.PerformClick())
        MainWindowTests.AnswerYes()
        WaitFor(Function() FriendNode("삭제할 그룹", "choi") Is Nothing)

        MainWindowTests.ClickNode(Main.PrivateTree, GroupNode("삭제할 그룹"))
        UILater(Sub() Main.MainMenu_그룹삭제.PerformClick())
        MainWindowTests.AnswerYes()
        WaitFor(Function() GroupNode("삭제할 그룹") Is Nothing)
    End Sub

    <Fact>
    Public Sub Friend_AddedFromTheCompanyTree_AndNotTwice()
        Login("kim")
        CreateGroup("동기")

        AddFriend("동기", "park")

        WaitFor(Function() FriendNode("동기", "park") IsNot Nothing)
        Assert.StartsWith("[대리] 박민수 (영업왕)", UI(Function() FriendNode("동기", "park").Text))
        Assert.Equal("동기 (0/1)", UI(Function() GroupNode("동기").Text))

        AddFriend("동기", "park")
        Assert.Equal("현재 그룹에 친구로 등록된 사원입니다.\n확인 후 다시 해주세요.", MainWindowTests.CloseMessageBox())
    End Sub

    <Fact>
    Public Sub Friend_MovedByDragAndDrop_ThenRemoved()
        Login("kim")
        CreateGroup("팀 A")
        CreateGroup("팀 B")
        AddFriend("팀 A", "jung")
        WaitFor(Function() FriendNode("팀 A", "jung") IsNot Nothing)
        ShowPrivateTree()

        ' The drag starts on the friend (ItemDrag keeps it as the dragged node) and ends on 팀 B.
        Dim Dragged As TreeNode = FriendNode("팀 A", "jung")
        MainWindowTests.ClickNode(Main.PrivateTree, Dragged)
        UI(Sub()
               GetType(Form_Main).GetField("DragTreeNode", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Main, Dragged)
               Dim Target As TreeNode = GroupNode("팀 B")
               Dim Point As Point = Main.PrivateTree.PointToScreen(New Point(Target.Bounds.X + 5, Target.Bounds.Y + 3))
               Raise(Main.PrivateTree, "OnDragDrop", New DragEventArgs(New DataObject("jung" & Chr(3)), 0, Point.X, Point.Y, DragDropEffects.Move, DragDropEffects.Move))
           End Sub)

        Assert.Null(FriendNode("팀 A", "jung"))
        Assert.Equal("팀 B (0/1)", UI(Function() GroupNode("팀 B").Text))

        MainWindowTests.ClickNode(Main.PrivateTree, FriendNode("팀 B", "jung"))
        UILater(Sub() Main.MainMenu_친구삭제.PerformClick())
        MainWindowTests.AnswerYes()
        WaitFor(Function() FriendNode("팀 B", "jung") Is Nothing)
        Assert.Equal("팀 B", UI(Function() GroupNode("팀 B").Text))

        ' The server moved the friend (AP) before it removed it from 팀 B (AO).
        Logout()
        Login("kim")
        Assert.Null(FriendNode("팀 A", "jung"))
        Assert.Null(FriendNode("팀 B", "jung"))
    End Sub

    <Fact>
    Public Sub Friend_FollowsTheStateAndNicknameOfTheUser()
        Login("kim")
        CreateGroup("개발 동료")
        AddFriend("개발 동료", "lee")
        WaitFor(Function() FriendNode("개발 동료", "lee") IsNot Nothing)

        Dim Lee As New Peer("lee")
        WaitFor(Function() UI(Function() FriendNode("개발 동료", "lee").Text).Contains("[온라인]"))
        Lee.Send("AE5")
        WaitFor(Function() UI(Function() FriendNode("개발 동료", "lee").Text).Contains("[회의 중]"))
        Lee.Send("AD바쁨")
        WaitFor(Function() UI(Function() FriendNode("개발 동료", "lee").Text).Contains("(바쁨)"))
        Assert.Contains("(바쁨)", UI(Function() CompanyTreeNodeList("Ulee").Text))
        Lee.Send("AD")
        Lee.Close()
        WaitFor(Function() UI(Function() FriendNode("개발 동료", "lee").Text).TrimEnd() = "[과장] 이영희")
    End Sub

    <Fact>
    Public Sub Links_EditedInSettings_FillTheFavouritesTreeAndOpen()
        Dim Marker As String = Path.Combine(Path.GetTempPath(), "link-opened")
        Dim Program As String = Path.Combine(Path.GetTempPath(), "link.sh")
        File.WriteAllText(Program, "#!/bin/sh" & vbLf & "touch '" & Marker & "'" & vbLf)
        Process.Start("chmod", "+x " & Program).WaitForExit()
        File.Delete(Marker)
        Login("kim")

        Dim Setting As Form_Setting = MainWindowTests.OpenSetting(Main.MainMenu_환경설정)
        UI(Sub() Setting.TabControl1.SelectTab(3))
        WaitFor(Function() UI(Function() Setting.DataGridView1.IsHandleCreated AndAlso Setting.DataGridView1.Visible))
        UI(Sub()
               Press(Setting.Button2)
               Setting.LinkText.Text = "사내 도구"
               Setting.LinkURLText.Text = "http://127.0.0.1/tool"
               Press(Setting.Button5)
           End Sub)
        UI(Sub()
               Setting.LinkText.Text = "지울 링크"
               Setting.LinkURLText.Text = "http://127.0.0.1/old"
               Press(Setting.Button5)
           End Sub)
        Assert.Equal(2, UI(Function() Setting.DataGridView1.Rows.Count))
        ' A link typed after removing the second row is added, and the first row stays as it was.
        UI(Sub()
               Setting.DataGridView1.CurrentCell = Setting.DataGridView1.Rows(1).Cells(0)
               Press(Setting.Button7)
               Setting.LinkText.Text = "지울 링크"
               Setting.LinkURLText.Text = "http://127.0.0.1/old"
               Press(Setting.Button5)
           End Sub)
        Assert.Equal(New String() {"사내 도구", "지울 링크"}, UI(Function() TempLinkList.Select(Function(Item) Item.Name).ToArray))
        ' Edit the first row, remove the second, as clicks on the rows select them.
        UI(Sub()
               Setting.DataGridView1.CurrentCell = Setting.DataGridView1.Rows(0).Cells(0)
               Setting.LinkURLText.Text = Program
               Press(Setting.Button5)
           End Sub)
        UI(Sub()
               Setting.DataGridView1.CurrentCell = Setting.DataGridView1.Rows(1).Cells(0)
               Press(Setting.Button7)
           End Sub)
        UI(Sub() Press(Setting.Ok_Button4))

        UI(Sub() Press(Main.Picture_Favorite))
        WaitFor(Function() UI(Function() Main.FavoriteTree.Nodes(1).Nodes.Count = 1 AndAlso Main.FavoriteTree.Nodes(1).Nodes(0).Text = "사내 도구"))
        Dim Link As TreeNode = UI(Function() Main.FavoriteTree.Nodes(1).Nodes(0))
        MainWindowTests.ClickNode(Main.FavoriteTree, Link)
        UI(Sub() Raise(Main.FavoriteTree, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, Link.Bounds.X + 5, Link.Bounds.Y + 3, 0)))
        WaitFor(Function() File.Exists(Marker))

        Logout()
        Login("kim")
        Assert.Equal("사내 도구", UI(Function() Main.FavoriteTree.Nodes(1).Nodes(0).Text))
        Assert.Equal(Program, UI(Function() LinkList(0).URL))
    End Sub

    ' The server's rules: no two private groups of one name, no deleting a group with friends, no
    ' friend twice in one group; links come back as type/name/url triples.
    <Fact>
    Public Sub Server_RefusesDuplicatesAndNonEmptyGroups()
        Messenger.Start()
        Dim Choi As New Peer("choi")

        Choi.Send("AI가족")
        Dim GroupID As String = Choi.WaitFrame("AI", Function(F) F(1) = "1")(2)
        Choi.Send("AI가족")
        Assert.Equal("2", Choi.WaitFrame("AI")(1))
        Choi.Send("AI친척")
        Dim OtherID As String = Choi.WaitFrame("AI", Function(F) F(1) = "1")(2)
        Choi.Send("AJ" & OtherID & Chr(2) & "친척" & Chr(2) & "가족")
        Assert.Equal("2", Choi.WaitFrame("AJ")(1))

        Choi.Send("AN" & GroupID & Chr(2) & "kim")
        Assert.Equal("1", Choi.WaitFrame("AN")(1))
        Choi.Send("AN" & GroupID & Chr(2) & "kim")
        Assert.Equal("2", Choi.WaitFrame("AN")(1))
        Choi.Send("AK" & GroupID)
        Assert.Equal("2", Choi.WaitFrame("AK")(1))

        Choi.Send("CA구글" & Chr(3) & "http://127.0.0.1/" & Chr(3))
        Assert.Equal(New String() {"CA", "1", "1" & Chr(3) & "구글" & Chr(3) & "http://127.0.0.1/" & Chr(3)}, Choi.WaitFrame("CA"))
        Choi.Send("CA")
        Choi.WaitFrame("CA")
        Choi.Close()
    End Sub

End Class
