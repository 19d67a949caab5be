Imports System.Drawing.Text
Imports System.Media
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports DirectShowLib
Imports System.Runtime.InteropServices

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Data carries the group id and the group name, separated by Chr(2). Code "1" builds a new
    ''' root group node, and the other listed codes only show their failure message. For example,
    ''' Data "7" &amp; Chr(2) &amp; "Sales" gives a node labelled "Sales" whose tag has LoginID
    ''' "G7".
    ''' </summary>
    Private Sub ResultPrivateGroupCreate(ByVal ResultCode As String, ByVal Data As String)
        Dim TmpNode As TreeNode
        Dim Temp() As String
        Dim TempUserInfo As UserInfoType = Nothing

        Temp = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    ' A new group starts with no friends, so its label is just the name. The
                    ' "(online/total)" suffix is added only once TotalCount goes above zero.
                    TmpNode = PrivateTree.Nodes.Add(Temp(1))

                    ' The "G" prefix is how the other handlers and ShowFriendAddMenu tell group
                    ' nodes from friend nodes, whose ids start with "U".
                    TempUserInfo.LoginID = "G" + Temp(0)
                    TempUserInfo.LoginName = Temp(1)
                    TempUserInfo.LoginCount = 0
                    TempUserInfo.TotalCount = 0
                    With TmpNode
                        .Tag = TempUserInfo
                        .ImageIndex = 1
                        .SelectedImageIndex = 1
                        .ForeColor = Color.FromArgb(0, 128, 200)
                        .NodeFont = New Font("굴림", 9, FontStyle.Bold)
                    End With

                    ' Group and friend nodes share PrivateTreeNodeList, and every handler here
                    ' searches this list instead of walking the tree.
                    PrivateTreeNodeList.Add(TmpNode)
                    TmpNode.Text = TmpNode.Text
                Catch
                    ShowMessageBox("코어 메신저", "그룹 생성 처리 중 오류가 발생 했습니다.", True)
                Finally
                    ' This runs in Finally, so the add-friend menus are rebuilt even when building
                    ' the node threw.
                    ShowFriendAddMenu()
                End Try
            Case "2"
                ShowMessageBox("코어 메신저", "그룹 생성을 실패 했습니다.\n같은 이름의 그룹이 이미 있습니다.", True)
            Case "3"
                ShowMessageBox("코어 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 데이터베이스 입력 오류", True)
            Case "4"
                ShowMessageBox("코어 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 데이터베이스 조회 오류", True)
            Case "5"
                ShowMessageBox("코어 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 서버 내부 오류", True)
            Case "9"
                ShowMessageBox("코어 메신저", "그룹 생성을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub

    ''' <summary>
    ''' Temp(0) is the group id and Temp(2) is the new name; Temp(1) is not read. On success the
    ''' stored LoginName changes. On every failure code the label is rebuilt from the unchanged
    ''' stored name, so the node always ends up showing the stored name.
    ''' </summary>
    Private Sub ResultPrivateGroupRename(ByVal ResultCode As String, ByVal Data As String)
        Dim Temp() As String
        Dim TmpNode As TreeNode
        Dim TempUserInfo As UserInfoType = Nothing

        Temp = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    For Each TmpNode In PrivateTreeNodeList
                        TempUserInfo = TmpNode.Tag
                        If TempUserInfo.LoginID = "G" + Temp(0) Then
                            TempUserInfo.LoginName = Temp(2)
                            If TempUserInfo.TotalCount > 0 Then
                                ' For example, a group with LoginCount 2 and TotalCount 5 renamed
                                ' to "Team" reads "Team (2/5)".
                                TmpNode.Text = TempUserInfo.LoginName & " (" & TempUserInfo.LoginCount & "/" & TempUserInfo.TotalCount & ")"
                            Else
                                TmpNode.Text = TempUserInfo.LoginName
                            End If
                            ' Writing the info back to Tag keeps the new LoginName for later label
                            ' rebuilds and for the menu entries made by ShowFriendAddMenu.
                            TmpNode.Tag = TempUserInfo
                            Exit For
                        End If
                    Next

                    ' Menu entries show LoginName, so the menus are rebuilt to carry the new name.
                    ShowFriendAddMenu()
                Catch
                    ShowMessageBox("코어 메신저", "그룹 변경 처리 중 오류가 발생 했습니다.", True)
                End Try
            ' This restores the label from the stored name, as every failure code below does, and
            ' then shows the duplicate-name message.
            Case "2"
                For Each TmpNode In PrivateTreeNodeList
                    TempUserInfo = TmpNode.Tag
                    If TempUserInfo.LoginID = "G" + Temp(0) Then
                        If TempUserInfo.TotalCount > 0 Then
                            TmpNode.Text = TempUserInfo.LoginName & " (" & TempUserInfo.LoginCount & "/" & TempUserInfo.TotalCount & ")"
                        Else
                            TmpNode.Text = TempUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox("코어 메신저", "그룹명 변경을 실패 했습니다.\n같은 이름의 그룹이 이미 있습니다.", True)
            Case "3"
                For Each TmpNode In PrivateTreeNodeList
                    TempUserInfo = TmpNode.Tag
                    If TempUserInfo.LoginID = "G" + Temp(0) Then
                        If TempUserInfo.TotalCount > 0 Then
                            TmpNode.Text = TempUserInfo.LoginName & " (" & TempUserInfo.LoginCount & "/" & TempUserInfo.TotalCount & ")"
                        Else
                            TmpNode.Text = TempUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox("코어 메신저", "그룹명 변경을 실패 했습니다.\n서버오류: 데이터베이스 업데이트 오류", True)
            Case "4"
                For Each TmpNode In PrivateTreeNodeList
                    TempUserInfo = TmpNode.Tag
                    If TempUserInfo.LoginID = "G" + Temp(0) Then
                        If TempUserInfo.TotalCount > 0 Then
                            TmpNode.Text = TempUserInfo.LoginName & " (" & TempUserInfo.LoginCount & "/" & TempUserInfo.TotalCount & ")"
                        Else
                            TmpNode.Text = TempUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox("코어 메신저", "그룹명 변경을 실패 했습니다.\n서버오류: 서버 내부 오류", True)
            Case "9"
                For Each TmpNode In PrivateTreeNodeList
                    TempUserInfo = TmpNode.Tag
                    If TempUserInfo.LoginID = "G" + Temp(0) Then
                        If TempUserInfo.TotalCount > 0 Then
                            TmpNode.Text = TempUserInfo.LoginName & " (" & TempUserInfo.LoginCount & "/" & TempUserInfo.TotalCount & ")"
                        Else
                            TmpNode.Text = TempUserInfo.LoginName
                        End If
                        Exit For
                    End If
                Next
                ShowMessageBox("코어 메신저", "그룹명 변경을 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, Data is not split: the whole string is the group id. Code "2"
    ''' reports a group that still holds friends, so on success only the group node itself is looked
    ''' up and removed.
    ''' </summary>
    Private Sub ResultPrivateGroupDelete(ByVal ResultCode As String, ByVal Data As String)
        'Data Field (GroupID) 

        Dim TmpNode As TreeNode = Nothing
        Dim TempUserInfo As UserInfoType = Nothing

        Select Case ResultCode
            Case "1"
                Try
                    For Each TmpNode In PrivateTreeNodeList
                        TempUserInfo = TmpNode.Tag
                        If TempUserInfo.LoginID = "G" + Data Then
                            ' Exit For follows straight after the removals, so the loop never
                            ' advances over the list it has just changed.
                            PrivateTree.Nodes.Remove(TmpNode)
                            PrivateTreeNodeList.Remove(TmpNode)
                            Exit For
                        End If
                    Next
                Catch
                    ShowMessageBox("코어 메신저", "그룹 삭제 처리 중 오류가 발생 했습니다.", True)
                Finally
                    ' This is rebuilt in Finally so that the deleted group disappears from both
                    ' add-friend menus.
                    ShowFriendAddMenu()
                End Try
            Case "2"
                ShowMessageBox("코어 메신저", "그룹 삭제를 실패 했습니다.\n그룹 내에 친구가 있습니다.", True)
            Case "3"
                ShowMessageBox("코어 메신저", "그룹 삭제를 실패 했습니다.\n서버오류: 데이터베이스 삭제 오류", True)
            Case "4"
                ShowMessageBox("코어 메신저", "그룹 삭제를 실패 했습니다.\n서버오류: 서버 내부 오류", True)
            Case "9"
                ShowMessageBox("코어 메신저", "그룹 삭제를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub

    ''' <summary>
    ''' The friend's node is found in CompanyTreeNodeList by key "U" plus the login id. A node with
    ''' its text and tag is then added under the matching group. The group's counts are recomputed
    ''' from its children rather than incremented.
    ''' </summary>
    Private Sub ResultPrivateFriendAdd(ByVal ResultCode As String, ByVal Data As String)
        'Data Field (GroupID + Chr(2) + FriendLoginID)

        Dim TmpNode, TmpPNode, TmpCNode As TreeNode
        Dim Temp() As String
        Dim TempUserInfo As UserInfoType
        Dim TempPUserInfo As UserInfoType
        Dim TempCUserInfo As UserInfoType

        Temp = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                TmpPNode = CompanyTreeNodeList("U" + Temp(1))
                TempPUserInfo = TmpPNode.Tag

                Try
                    For Each TmpNode In PrivateTreeNodeList
                        TempUserInfo = TmpNode.Tag
                        If TempUserInfo.LoginID = "G" + Temp(0) Then
                            TmpCNode = TmpNode.Nodes.Add(TmpPNode.Text)
                            With TmpCNode
                                .Tag = TmpPNode.Tag
                                ' The image follows the friend's LoginState offset by 2, so a
                                ' LoginState of 1 shows image 3.
                                .ImageIndex = TempPUserInfo.LoginState + 2
                                .SelectedImageIndex = TempPUserInfo.LoginState + 2
                            End With
                            ' The friend node joins the same flat list as the groups, so the
                            ' delete handler can find it by its "U" id.
                            PrivateTreeNodeList.Add(TmpCNode)

                            '==========================================================================
                            ' 그룹 로그인수 체크
                            '==========================================================================
                            TempUserInfo.TotalCount = 0
                            TempUserInfo.LoginCount = 0
                            ' Counting every child each time keeps the label right whatever the
                            ' earlier counts were. For example, three friends with one above
                            ' Offline make the group read "Name (1/3)".
                            For Each TmpCNode In TmpNode.Nodes
                                TempCUserInfo = TmpCNode.Tag
                                TempUserInfo.TotalCount = TempUserInfo.TotalCount + 1
                                If TempCUserInfo.LoginState > LoginRange.Offline Then
                                    TempUserInfo.LoginCount = TempUserInfo.LoginCount + 1
                                End If
                            Next
                            If TempUserInfo.TotalCount > 0 Then
                                TmpNode.Text = TempUserInfo.LoginName & " (" & TempUserInfo.LoginCount & "/" & TempUserInfo.TotalCount & ")"
                            Else
                                TmpNode.Text = TempUserInfo.LoginName
                            End If

                            ' Tag is reassigned so the recomputed counts are kept for later label
                            ' rebuilds, such as after a rename.
                            TmpNode.Tag = TempUserInfo
                            Exit For
                        End If
                    Next
                Catch
                    ShowMessageBox("코어 메신저", "친구 추가 처리중 오류가 발생 했습니다.", True)
                Finally
                    ' Expanding in Finally shows the new child even if the recount threw. The
                    ' menus are not rebuilt here because they list only groups.
                    PrivateTree.ExpandAll()
                End Try
            Case "2"
                ShowMessageBox("코어 메신저", "현재 그룹에 친구로 등록된 사원입니다.\n확인 후 다시 해주세요.", True)
            Case "3"
                ShowMessageBox("코어 메신저", "친구 추가를 실패 했습니다.\n서버오류: 데이터베이스 추가 오류", True)
            Case "4"
                ShowMessageBox("코어 메신저", "친구 추가를 실패 했습니다.\n서버오류: 데이터베이스 조회 오류", True)
            Case "5"
                ShowMessageBox("코어 메신저", "친구 추가를 실패 했습니다.\n서버오류: 서버 내부 오류", True)
            Case "9"
                ShowMessageBox("코어 메신저", "친구 추가를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub

    ''' <summary>
    ''' Data has the same group id and friend id layout as the add handler. The failure codes are
    ''' numbered differently from that handler: "2" is a database update error, "3" an internal
    ''' error and "9" a connection error.
    ''' </summary>
    Private Sub ResultPrivateFriendReplace(ByVal ResultCode As String, ByVal Data As String)
        'Data Field (GroupID + chr(2) + FriendLoginID)
        Dim Temp() As String
        Temp = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
            Case "2"
                ShowMessageBox("코어 메신저", "다른 그룹으로 이동 중 오류가 발생했습니다.\n서버 오류: 데이터베이스 수정 오류", True)
            Case "3"
                ShowMessageBox("코어 메신저", "다른 그룹으로 이동 중 오류가 발생했습니다.\n서버 오류: 서버 내부 오류", True)
            Case "9"
                ShowMessageBox("코어 메신저", "다른 그룹으로 이동 중 오류가 발생했습니다.\n서버 오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub

    ''' <summary>
    ''' Data is the group id and the friend's login id, separated by Chr(2). The same friend can sit
    ''' under several groups, so a node is removed only when both its own "U" id and its parent's
    ''' "G" id match.
    ''' </summary>
    Private Sub ResultPrivateFriendDelete(ByVal ResultCode As String, ByVal Data As String)
        'Data Field (GroupID + Chr(2) + FriendLoginID)

        Dim TmpNode As TreeNode = Nothing
        Dim TmpNode2 As TreeNode = Nothing
        Dim TempPUserInfo As UserInfoType = Nothing
        Dim TempCUserInfo As UserInfoType = Nothing
        Dim Temp() As String
        Temp = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1"
                Try
                    For Each TmpNode In PrivateTreeNodeList
                        TempCUserInfo = TmpNode.Tag
                        If TempCUserInfo.LoginID = "U" + Temp(1) Then
                            TmpNode2 = TmpNode.Parent
                            ' Only nodes with a "U" id reach this line. Those are always added as
                            ' children of a group node, so Parent is a group node here.
                            TempPUserInfo = TmpNode2.Tag
                            If TempPUserInfo.LoginID = "G" + Temp(0).ToString Then
                                TmpNode.Remove()
                                PrivateTreeNodeList.Remove(TmpNode)
                                Exit For
                            End If
                        End If
                    Next
                    ' This second search stops with TmpNode on the matching group, and the recount
                    ' below reads its remaining children.
                    For Each TmpNode In PrivateTreeNodeList
                        TempPUserInfo = TmpNode.Tag
                        If TempPUserInfo.LoginID = "G" + Temp(0).ToString Then
                            Exit For
                        End If
                    Next
                    '==========================================================================
                    ' 그룹 로그인수 체크
                    '==========================================================================
                    TempPUserInfo.TotalCount = 0
                    TempPUserInfo.LoginCount = 0
                    ' Recounting after the removal gives the remaining totals. For example, a
                    ' group at "(1/3)" that loses an online friend becomes "(0/2)", and a group
                    ' that loses its only friend shows the bare name.
                    For Each TmpNode2 In TmpNode.Nodes
                        TempCUserInfo = TmpNode2.Tag
                        TempPUserInfo.TotalCount = TempPUserInfo.TotalCount + 1
                        If TempCUserInfo.LoginState > LoginRange.Offline Then
                            TempPUserInfo.LoginCount = TempPUserInfo.LoginCount + 1
                        End If
                    Next
                    If TempPUserInfo.TotalCount > 0 Then
                        TmpNode.Text = TempPUserInfo.LoginName & " (" & TempPUserInfo.LoginCount & "/" & TempPUserInfo.TotalCount & ")"
                    Else
                        TmpNode.Text = TempPUserInfo.LoginName
                    End If
                    TmpNode.Tag = TempPUserInfo
                Catch
                    ShowMessageBox("코어 메신저", "친구 삭제 처리중 오류가 발생 했습니다.", True)
                Finally
                    ' Refresh only repaints the tree. The add-friend menus stay as they are
                    ' because they list groups, not friends.
                    PrivateTree.Refresh()
                End Try
            Case "2"
                ShowMessageBox("코어 메신저", "친구 삭제를 실패 했습니다.\n서버오류: 데이터베이스 삭제 오류", True)
            Case "3"
                ShowMessageBox("코어 메신저", "친구 삭제를 실패 했습니다.\n서버오류: 서버 내부 오류", True)
            Case "9"
                ShowMessageBox("코어 메신저", "친구 삭제를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub

    ''' <summary>
    ''' Both menus are cleared and refilled from PrivateTreeNodeList, taking only nodes whose
    ''' LoginID starts with "G", so friend nodes are never listed. Each entry shows the group name
    ''' and carries the group's info in Tag for MainMenu_친구추가_Click, which both menus share. Any
    ''' exception ends the rebuild silently, so a menu can be left partly filled.
    ''' </summary>
    Private Sub ShowFriendAddMenu()
        Try
            MainMenu_친구추가.DropDownItems.Clear()

            Dim NewToolStripMenuItem As System.Windows.Forms.ToolStripItem
            Dim TmpNode As TreeNode
            Dim TmpUserInfo As UserInfoType
            For Each TmpNode In PrivateTreeNodeList
                TmpUserInfo = TmpNode.Tag
                If Mid(TmpUserInfo.LoginID, 1, 1) = "G" Then
                    NewToolStripMenuItem = MainMenu_친구추가.DropDownItems.Add(TmpUserInfo.LoginName, Nothing, AddressOf MainMenu_친구추가_Click)
                    NewToolStripMenuItem.Tag = TmpNode.Tag
                End If
            Next

            PopupMenu_친구추가.DropDownItems.Clear()

            For Each TmpNode In PrivateTreeNodeList
                TmpUserInfo = TmpNode.Tag
                If Mid(TmpUserInfo.LoginID, 1, 1) = "G" Then
                    NewToolStripMenuItem = PopupMenu_친구추가.DropDownItems.Add(TmpUserInfo.LoginName, Nothing, AddressOf MainMenu_친구추가_Click)
                    NewToolStripMenuItem.Tag = TmpNode.Tag
                End If
            Next
        Catch
        End Try
    End Sub

End Class
