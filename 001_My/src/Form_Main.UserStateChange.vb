Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "<------ [ 로긴 상태 정보 변경 ] ------>"

    ''' <summary>
    ''' Handles a status-change result. Data holds vbStx-separated fields: user ID, new state (0 to
    ''' 6) and, when the state is "1", IP and port. The company tree is updated first, then every
    ''' matching personal tree node, then every open chat window, in that order. Example: "u01"
    ''' &amp; vbStx &amp; "2" marks user u01 as away.
    ''' </summary>
    Private Sub ResultUserStateChange(ByVal ResultCode As String, ByVal Data As String)
        Dim UserNode As TreeNode = Nothing
        Dim Temp As String = Nothing
        Dim MemberInfo As UserInfoType
        Dim UpperGroup As UserInfoType
        Dim Dialog As Form_Dialog
        Dim StateText As String
        Dim StateShown As Boolean

        Dim SplitData() As String = Split(Data, vbStx)

        ' Only result code "1" is acted on; any other code leaves the trees and windows untouched.
        Select Case ResultCode
            Case "1"
                Try
                    ' BeginUpdate suspends repainting while nodes are relabelled, moved or
                    ' removed; EndUpdate below repaints once.
                    CompanyTree.BeginUpdate()

                    ' Company nodes are keyed by "U" plus the ID, while the ID in Data has no
                    ' prefix. An unknown user skips straight to the login count and the personal
                    ' tree.
                    If CompanyTreeNodeList.ContainsKey("U" & SplitData(0)) = True Then
                        UserNode = CompanyTreeNodeList.Item("U" & SplitData(0))
                        MemberInfo = UserNode.Tag

                        ' Address and port are only present, and only stored, when the new state
                        ' is "1"; other states keep the last known values.
                        If SplitData(1) = "1" Then
                            MemberInfo.PrivateUserIP = SplitData(2)
                            MemberInfo.PrivateUserPort = SplitData(3)
                        End If

                        ' The login alert fires only when someone other than the current user goes
                        ' from offline to online. It must run before LoginState is overwritten
                        ' below, because it compares the old state 0 with the new "1". A change
                        ' from away (2) to online raises no alert.
                        If EnvironmentInfo.UserLoginAlarm = True Then
                            If SplitData(1) = "1" And MemberInfo.LoginState = 0 And Mid(MemberInfo.LoginID, 2) <> MyInfo.LoginID Then
                                ' With auto-hide on, the alert is given AlarmWindowHideSecond
                                ' converted to milliseconds, e.g. 5 becomes 5000; otherwise 0 is
                                ' passed in that argument.
                                If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                    ShowDialogBox(Resource_Messenger.알림창_로그인, "로그인", "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " 님이" & vbCrLf & "로그인 했습니다.", Nothing, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 1, Mid(MemberInfo.LoginID, 2))
                                Else
                                    ShowDialogBox(Resource_Messenger.알림창_로그인, "로그인", "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " 님이" & vbCrLf & "로그인 했습니다.", Nothing, False, 0, 1, Mid(MemberInfo.LoginID, 2))
                                End If

                                ' The sound plays in background mode so the handler does not wait
                                ' for it to finish.
                                If EnvironmentInfo.AlarmWaveEffect = True Then My.Computer.Audio.Play(Resource_Messenger.효과음_쪽지, AudioPlayMode.Background)
                            End If
                        End If

                        ' From here on MemberInfo carries the new state; the string field is
                        ' converted implicitly to the numeric state.
                        MemberInfo.LoginState = SplitData(1)

                        ' The icon index is the state plus two, so state 0 uses index 2 and state
                        ' 6 uses index 8.
                        UserNode.ImageIndex = MemberInfo.LoginState + 2
                        UserNode.SelectedImageIndex = MemberInfo.LoginState + 2

                        ' State 0 gets no suffix. Values outside 0 to 6 match no case and leave
                        ' StateText as it was.
                        Select Case MemberInfo.LoginState
                            Case 0
                                StateText = ""
                            Case 1
                                StateText = "[온라인]"
                            Case 2
                                StateText = "[자리비움]"
                            Case 3
                                StateText = "[다른 작업 중]"
                            Case 4
                                StateText = "[통화 중]"
                            Case 5
                                StateText = "[회의 중]"
                            Case 6
                                StateText = "[외근 중]"
                        End Select

                        ' Label example: position "P", name "N", nickname "K" and state 2 give
                        ' "[P] N (K) [자리비움]". A blank or whitespace-only nickname drops the
                        ' parentheses.
                        If Trim(MemberInfo.NickName) <> "" Then
                            UserNode.Text = "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " (" & MemberInfo.NickName & ") " & StateText
                        Else
                            UserNode.Text = "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " " & StateText
                        End If

                        ' Writes MemberInfo back into the node's Tag so that later reads of the
                        ' Tag see the new state and label fields.
                        UserNode.Tag = MemberInfo

                        ' When TreeViewUserType is False, a group lists only online members: a
                        ' user who comes online is re-attached to CompanyGroupNode and the group
                        ' is expanded, and a user who goes offline is detached. When it is True,
                        ' nodes stay where they are and only the icon and text change.
                        If MemberInfo.LoginState <> 0 Then
                            If TreeViewUserType = False Then
                                If MemberInfo.CompanyGroupNode.Nodes.Contains(UserNode) = False Then
                                    MemberInfo.CompanyGroupNode.Nodes.Add(UserNode)
                                    ' Parent is read after Add, so it is the group node the user
                                    ' was just attached to.
                                    UserNode.Parent.ExpandAll()
                                End If
                            End If
                        Else
                            If TreeViewUserType = False Then
                                If MemberInfo.CompanyGroupNode.Nodes.Contains(UserNode) = True Then
                                    MemberInfo.CompanyGroupNode.Nodes.Remove(UserNode)
                                End If
                            End If
                        End If
                    End If

                    ' Refreshes the login count after the company tree is updated and before
                    ' repainting resumes.
                    DisplayLoginCount()
                    CompanyTree.EndUpdate()

                    PrivateTree.BeginUpdate()

                    ' Scans every personal node instead of using a keyed lookup and does not stop
                    ' at the first hit, so each personal node for this user is updated. The ID
                    ' test requires the "U" prefix, so group entries are never matched.
                    For Each UserNode In PrivateTreeNodeList
                        MemberInfo = UserNode.Tag
                        If Mid(MemberInfo.LoginID, 1, 1) = "U" And Mid(MemberInfo.LoginID, 2) = SplitData(0) Then
                            ' Only the state is copied here; IP and port are not updated on
                            ' personal entries.
                            MemberInfo.LoginState = SplitData(1)

                            UserNode.ImageIndex = MemberInfo.LoginState + 2
                            UserNode.SelectedImageIndex = MemberInfo.LoginState + 2

                            Select Case MemberInfo.LoginState
                                Case 0
                                    StateText = ""
                                Case 1
                                    StateText = "[온라인]"
                                Case 2
                                    StateText = "[자리비움]"
                                Case 3
                                    StateText = "[다른 작업 중]"
                                Case 4
                                    StateText = "[통화 중]"
                                Case 5
                                    StateText = "[회의 중]"
                                Case 6
                                    StateText = "[외근 중]"
                            End Select

                            If Trim(MemberInfo.NickName) <> "" Then
                                UserNode.Text = "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " (" & MemberInfo.NickName & ") " & StateText
                            Else
                                UserNode.Text = "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " " & StateText
                            End If

                            UserNode.Tag = MemberInfo

                            ' Online branch: re-attach the node under PrivateGroupNode if needed,
                            ' then recount the node's current parent group.
                            If MemberInfo.LoginState <> 0 Then
                                If TreeViewUserType = False Then
                                    If MemberInfo.PrivateGroupNode.Nodes.Contains(UserNode) = False Then
                                        MemberInfo.PrivateGroupNode.Nodes.Add(UserNode)
                                        UserNode.Parent.ExpandAll()
                                    End If
                                End If

                                ' Recounts the parent group from scratch: TotalCount is the number
                                ' of child nodes and LoginCount the number with a state above 0.
                                ' Five children with two online give "X (2/5)" for a group whose
                                ' LoginName is X. Any exception, such as a node with no Parent, is
                                ' swallowed so the remaining personal nodes are still processed.
                                Try
                                    UpperGroup = UserNode.Parent.Tag
                                    UpperGroup.TotalCount = 0
                                    UpperGroup.LoginCount = 0

                                    Dim ChildNode As TreeNode
                                    Dim ChildInfo As UserInfoType

                                    For Each ChildNode In UserNode.Parent.Nodes
                                        ChildInfo = ChildNode.Tag
                                        UpperGroup.TotalCount += 1

                                        If ChildInfo.LoginState > 0 Then
                                            UpperGroup.LoginCount += 1
                                        End If
                                    Next

                                    ' A group with no children shows its bare name without a
                                    ' count.
                                    If UpperGroup.TotalCount > 0 Then
                                        UserNode.Parent.Text = UpperGroup.LoginName & " (" & UpperGroup.LoginCount & "/" & UpperGroup.TotalCount & ")"
                                    Else
                                        UserNode.Parent.Text = UpperGroup.LoginName
                                    End If

                                    UserNode.Parent.Tag = UpperGroup
                                Catch
                                End Try
                            Else
                                ' Offline branch: the same recount, but the node may first be
                                ' removed from its group.
                                Try
                                    UpperGroup = UserNode.Parent.Tag
                                    UpperGroup.TotalCount = 0
                                    UpperGroup.LoginCount = 0

                                    Dim ChildNode As TreeNode
                                    Dim ChildInfo As UserInfoType

                                    ' The parent is captured before Remove because a removed
                                    ' TreeNode has no Parent. Example: a group of 3 with 1 other
                                    ' member online shows "(1/2)" after removal, or "(1/3)" when
                                    ' TreeViewUserType is True and the node stays.
                                    Dim Folder As TreeNode = UserNode.Parent

                                    If TreeViewUserType = False Then
                                        If MemberInfo.PrivateGroupNode.Nodes.Contains(UserNode) = True Then
                                            MemberInfo.PrivateGroupNode.Nodes.Remove(UserNode)
                                        End If
                                    End If

                                    For Each ChildNode In Folder.Nodes
                                        ChildInfo = ChildNode.Tag
                                        UpperGroup.TotalCount += 1

                                        If ChildInfo.LoginState > 0 Then
                                            UpperGroup.LoginCount += 1
                                        End If
                                    Next

                                    If UpperGroup.TotalCount > 0 Then
                                        Folder.Text = UpperGroup.LoginName & " (" & UpperGroup.LoginCount & "/" & UpperGroup.TotalCount & ")"
                                    Else
                                        Folder.Text = UpperGroup.LoginName
                                    End If

                                    Folder.Tag = UpperGroup
                                Catch
                                End Try
                            End If
                        End If
                    Next

                    PrivateTree.EndUpdate()

                    ' Each open chat window is adjusted next. When the user went offline, file
                    ' sends and downloads involving that user are cancelled in every window,
                    ' whatever its type.
                    For Each Dialog In UserDialogList.Values.ToArray
                        If Dialog.IsDisposed Then Continue For
                        If SplitData(1) = "0" Then
                            Dialog.FileSendCancel("", SplitData(0))
                            Dialog.FileDownloadCancel("", SplitData(0))
                        End If

                        ' Type 0 windows have a single DestinationID; only the window whose
                        ' destination is this user is updated.
                        If Dialog.DialogType = 0 Then
                            If Dialog.DestinationID = SplitData(0) Then
                                ' Re-reads the destination's info, which by now carries the new
                                ' state.
                                MemberInfo = GetUserInfo(Dialog.DestinationID)

                                ' Maps the state to the banner word and status picture. An unknown
                                ' state gets an empty word and keeps the previous image.
                                Select Case MemberInfo.LoginState
                                    Case 0
                                        Temp = "오프라인"
                                        Dialog.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                                    Case 1
                                        Temp = ""
                                        Dialog.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                                    Case 2
                                        Temp = "자리비움"
                                        Dialog.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                                    Case 3
                                        Temp = "다른 작업 중"
                                        Dialog.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                                    Case 4
                                        Temp = "통화 중"
                                        Dialog.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                                    Case 5
                                        Temp = "회의 중"
                                        Dialog.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                                    Case 6
                                        Temp = "외근 중"
                                        Dialog.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                                    Case Else
                                        Temp = ""
                                End Select

                                ' The picture's Region is rebuilt from the image now set, so
                                ' region and image stay in step.
                                Dialog.PictureBox_UserInfo.Region = GetRegion(Dialog.PictureBox_UserInfo.Image, True)

                                ' There are three outcomes: online (1) restores normal input,
                                ' offline (0) blocks input, and any other state only shows a note
                                ' that the other person may not answer.
                                If MemberInfo.LoginState <> UserLoginStateType.LoginState_Online Then
                                    If MemberInfo.LoginState = UserLoginStateType.LoginState_Offline Then
                                        Dialog.UserOtherText.Text = "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " 님은 [" & Temp & "] 상태 입니다."
                                        ' Going offline hides the input box, greys and disables
                                        ' the input panel, and disables the font, invite, file,
                                        ' remote-control and video actions.
                                        Dialog.TextBox.Visible = False

                                        Dialog.Panel3.BackColor = Color.Gainsboro
                                        Dialog.Panel3.Enabled = False

                                        Dialog.PictureBox_글꼴.Enabled = False
                                        Dialog.PictureBox_초대.Enabled = False
                                        Dialog.PictureBox_파일.Enabled = False

                                        Dialog.LinkLabel_글꼴.Enabled = False
                                        Dialog.LinkLabel_초대.Enabled = False
                                        Dialog.LinkLabel_파일.Enabled = False

                                        Dialog.MainMenu_초대하기.Enabled = False
                                        Dialog.MainMenu_파일보내기.Enabled = False

                                        Dialog.LinkLabel_원격제어.Enabled = False
                                        Dialog.Remote_Button.Enabled = False
                                        Dialog.MainMenu_원격제어요청.Enabled = False

                                        Dialog.LinkLabel_화상채팅.Enabled = False
                                        Dialog.Video_Button.Enabled = False
                                        Dialog.MainMenu_화상채팅요청.Enabled = False

                                        ' Pending remote-control and video requests in either
                                        ' direction are rejected or cancelled. An active session
                                        ' is disconnected only when this window's DialogGuid
                                        ' equals ExtendGuID, so sessions belonging to other
                                        ' windows are left running.
                                        If Dialog.IsRemoteControlRequest = True Then
                                            Dialog.RemoteControlReject("")
                                        End If

                                        If Dialog.IsRemoteControlAccept = True Then
                                            Dialog.RemoteControlRequestCancel("")
                                        End If

                                        If IsRemoteControl = True And Dialog.DialogGuid = ExtendGuID Then
                                            Dialog.RemoteControlDisConnect("")
                                        End If

                                        If Dialog.IsVideoAudioRequest = True Then
                                            Dialog.VideoAudioReject("")
                                        End If

                                        If Dialog.IsVideoAudioAccept = True Then
                                            Dialog.VideoAudioRequestCancel("")
                                        End If

                                        If IsVideoAudio = True And Dialog.DialogGuid = ExtendGuID Then
                                            Dialog.VideoAudioDisConnect("")
                                        End If
                                    Else
                                        Dialog.UserOtherText.Text = "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " 님이 [" & Temp & "] 이므로 응답하지 않을 수 있습니다."
                                    End If

                                    Dialog.UserOther.Refresh()
                                    Dialog.UserOtherText.Refresh()

                                    ' StateShown records that a line about the other user was
                                    ' written, so the own-status line below knows whether to start
                                    ' on a new line.
                                    StateShown = True
                                Else
                                    ' Back online: clear the banner text and re-enable everything
                                    ' the offline branch disabled.
                                    StateShown = False

                                    Dialog.UserOtherText.Text = ""
                                    Dialog.TextBox.Visible = True

                                    Dialog.Panel3.BackColor = Color.White
                                    Dialog.Panel3.Enabled = True

                                    Dialog.PictureBox_글꼴.Enabled = True
                                    Dialog.PictureBox_초대.Enabled = True
                                    Dialog.PictureBox_파일.Enabled = True

                                    Dialog.LinkLabel_글꼴.Enabled = True
                                    Dialog.LinkLabel_초대.Enabled = True
                                    Dialog.LinkLabel_파일.Enabled = True

                                    Dialog.MainMenu_초대하기.Enabled = True
                                    Dialog.MainMenu_파일보내기.Enabled = True

                                    Dialog.LinkLabel_원격제어.Enabled = True
                                    Dialog.Remote_Button.Enabled = True
                                    Dialog.MainMenu_원격제어요청.Enabled = True

                                    Dialog.LinkLabel_화상채팅.Enabled = True
                                    Dialog.Video_Button.Enabled = True
                                    Dialog.MainMenu_화상채팅요청.Enabled = True

                                    Dialog.UserOther.Refresh()
                                    Dialog.UserOtherText.Refresh()
                                End If

                                ' The current user's own non-online state is appended to the
                                ' banner even when the other user is online. State 0 or any
                                ' unlisted value puts an empty word in the brackets.
                                If MyInfo.LoginState <> UserLoginStateType.LoginState_Online Then
                                    Select Case MyInfo.LoginState
                                        Case UserLoginStateType.LoginState_Leave
                                            Temp = "자리비움"
                                        Case UserLoginStateType.LoginState_Busy
                                            Temp = "다른 작업 중"
                                        Case UserLoginStateType.LoginState_Calling
                                            Temp = "통화 중"
                                        Case UserLoginStateType.LoginState_Conferencing
                                            Temp = "회의 중"
                                        Case UserLoginStateType.LoginState_Work
                                            Temp = "외근 중"
                                        Case Else
                                            Temp = ""
                                    End Select

                                    If StateShown = True Then
                                        Dialog.UserOtherText.AppendText(vbCrLf)
                                    End If

                                    Dialog.UserOtherText.AppendText("회원님은 현재 [" & Temp & "] 으로 설정되어 있습니다.")

                                    Dialog.UserOther.Visible = True
                                    Dialog.UserOtherText.Visible = True

                                    ' With the banner visible, the chat text starts at 43 and
                                    ' keeps 3 at the bottom, so a CenterPanel 300 high gives a
                                    ' height of 254.
                                    Dialog.RichTextBox.Top = 43
                                    Dialog.RichTextBox.Height = Dialog.CenterPanel.Height - 43 - 3

                                    Dialog.UserOther.Refresh()
                                    Dialog.UserOtherText.Refresh()

                                    Dialog.UserOtherText.BringToFront()
                                Else
                                    If StateShown = True Then
                                        Dialog.UserOther.Visible = True
                                        Dialog.UserOtherText.Visible = True

                                        Dialog.RichTextBox.Top = 43
                                        Dialog.RichTextBox.Height = Dialog.CenterPanel.Height - 43 - 3

                                        Dialog.UserOtherText.BringToFront()
                                    Else
                                        ' With no banner from either side, the banner is hidden
                                        ' and the chat text fills the panel with 3 at the top and
                                        ' bottom, so 300 gives 294.
                                        Dialog.UserOther.Visible = False
                                        Dialog.UserOtherText.Visible = False

                                        Dialog.RichTextBox.Top = 3
                                        Dialog.RichTextBox.Height = Dialog.CenterPanel.Height - 3 - 3
                                    End If
                                End If

                                ' Pending messages are processed so the resized RichTextBox is
                                ' laid out before it scrolls to the caret.
                                Application.DoEvents()
                                Dialog.RichTextBox.ScrollToCaret()
                            End If
                        ElseIf Dialog.DialogType = 1 Then
                            ' Type 1 windows keep a DialogUserList of participants. Only a logout
                            ' (state 0) affects them; other state changes leave them alone.
                            If SplitData(1) = 0 Then
                                If Dialog.DialogUserList.ContainsKey(SplitData(0)) = True Then
                                    With Dialog
                                        MemberInfo = GetUserInfo(SplitData(0))

                                        ' The user is removed from the participant list before any
                                        ' count is reported, so the messages describe the
                                        ' remaining participants.
                                        .DialogUserList.Remove(SplitData(0))

                                        If MemberInfo.NickName.Length > 0 Then
                                            .OutternalDisplayMessage("", "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " (" & MemberInfo.NickName & ") 님이 로그아웃 했습니다.", New Font("굴림", 9), 0, 1, 0)
                                        Else
                                            .OutternalDisplayMessage("", "[" & MemberInfo.Position & "] " & MemberInfo.LoginName & " 님이 로그아웃 했습니다.", New Font("굴림", 9), 0, 1, 0)
                                        End If

                                        ' The count is read after removal, so with 3 entries left
                                        ' it reports 3. When at most one entry remains, it reports
                                        ' that nobody is participating and disables the input box
                                        ' and panel.
                                        If .DialogUserList.Count > 1 Then
                                            .OutternalDisplayMessage("", "현재 " & .DialogUserList.Count & " 명이 대화에 참여중 입니다.", New Font("굴림", 9), 0, 1, 0)
                                        Else
                                            .OutternalDisplayMessage("", "현재 대화에 참여중인 인원이 없습니다.", New Font("굴림", 9), 0, 1, 0)

                                            .TextBox.Visible = False

                                            .Panel3.BackColor = Color.Gainsboro
                                            .Panel3.Enabled = False
                                        End If
                                    End With
                                End If
                            End If
                        End If
                    Next
                Catch
                    ' Any exception in the status handling stops the remaining updates and shows
                    ' one generic error box.
                    CompanyTree.EndUpdate()
                    PrivateTree.EndUpdate()
                    ShowMessageBox("코어 메신저", "상태 변경 처리 중 오류가 발생 했습니다.", True)
                End Try
        End Select
    End Sub

#End Region

#Region "<------ [ 쪽지 보내기 ] ------>"

    ''' <summary>
    ''' Opens memo composition for the current selection in whichever contact tree is visible.
    ''' MenuClick marks a call from a menu, and group nodes are handled only in that case.
    ''' </summary>
    Private Sub ProcessMemoSend(ByVal MenuClick As Boolean)
        Dim Temp As String = ""
        Dim TargetTree As ExtensionTreeview

        Dim CurrentNode As TreeNode

        ' The company tree takes priority whenever it is visible; otherwise the personal tree's
        ' selection is used.
        If CompanyTree.Visible = True Then
            TargetTree = CompanyTree
            CurrentNode = CompanyTree.SelectedNode
        Else
            TargetTree = PrivateTree
            CurrentNode = PrivateTree.SelectedNode
        End If

        ' Without a selected node, nothing happens.
        If CurrentNode Is Nothing = False Then
            Dim MemberInfo As UserInfoType = CurrentNode.Tag

            ' An ID starting with "G" is a group entry, so the memo goes to the list
            ' GetChildrenList returns for that node.
            If Mid(MemberInfo.LoginID, 1, 1) = "G" Then
                If MenuClick = True Then
                    ShowMemoSend(GetChildrenList(CurrentNode, False))
                End If
            Else
                ' For a user node, one selected node sends to that user's ID with its one-letter
                ' prefix removed, unless it is the current user. Several selected nodes send to
                ' the list from GetSelectList. When SelectedNodes is empty, nothing is sent.
                If TargetTree.SelectedNodes.Count = 1 Then
                    If Mid(MemberInfo.LoginID, 2) <> MyInfo.LoginID Then
                        ShowMemoSend(Mid(MemberInfo.LoginID, 2))
                    End If
                ElseIf TargetTree.SelectedNodes.Count > 1 Then
                    Temp = GetSelectList(TargetTree, False)
                    ShowMemoSend(Temp)
                End If
            End If
        End If
    End Sub

#End Region

#Region "<------ [ 쪽지 받기 ] ------>"

    ''' <summary>
    ''' Handles the content of a received memo. Data holds the memo ID and its RTF content,
    ''' separated by vbStx. The content is stored on the matching ReceiveMemoList entry and shown in
    ''' the default Form_MemoBox instance.
    ''' </summary>
    Private Sub ResultGetMemoData(ByVal ResultCode As String, ByVal Data As String)
        Dim SplitData() As String = Split(Data, vbStx)

        Try
            Dim MemoInfo As MemoInfoType
            Dim i As Integer

            Dim MemoBoxDialog As Form_MemoBox = My.Forms.Form_MemoBox

            Select Case ResultCode
                Case "1"
                    ' The loop stops at the first entry with this ID. If none matches, the list is
                    ' unchanged but the content is still displayed.
                    For i = 0 To ReceiveMemoList.Count - 1
                        MemoInfo = ReceiveMemoList(i)

                        If MemoInfo.MemoID = SplitData(0) Then
                            MemoInfo.MemoData = SplitData(1)
                            ' The changed entry is stored back at index i so the list keeps the
                            ' content.
                            ReceiveMemoList(i) = MemoInfo
                            Exit For
                        End If
                    Next

                    ' Text that is not valid RTF throws here and is handled by the Catch below. By
                    ' then the list entry has already been updated.
                    My.Forms.Form_MemoBox.RichTextBox.Rtf = SplitData(1)
            End Select

            MemoBoxDialog = Nothing
        Catch
            ShowMessageBox("코어 메신저", "받은 쪽지 내용 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as received memos, but for SendMemoList. The loop has no early exit,
    ''' so every entry with the matching ID gets the content.
    ''' </summary>
    Private Sub ResultSendMemoData(ByVal ResultCode As String, ByVal Data As String)
        Dim SplitData() As String = Split(Data, vbStx)

        Try
            Dim MemoInfo As MemoInfoType
            Dim i As Integer

            Dim MemoBoxDialog As Form_MemoBox = My.Forms.Form_MemoBox

            Select Case ResultCode
                Case "1"
                    For i = 0 To SendMemoList.Count - 1
                        MemoInfo = SendMemoList(i)

                        If MemoInfo.MemoID = SplitData(0) Then
                            MemoInfo.MemoData = SplitData(1)
                            SendMemoList(i) = MemoInfo
                        End If
                    Next

                    My.Forms.Form_MemoBox.RichTextBox.Rtf = SplitData(1)
            End Select

            MemoBoxDialog = Nothing
        Catch
            ShowMessageBox("코어 메신저", "보낸 쪽지 내용 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub

#End Region

#Region "대화 내용 받기"

    ''' <summary>
    ''' Follows the same flow for saved chat content: the DialogList entry whose DialogID matches
    ''' gets DialogData, and the RTF is shown in the memo box.
    ''' </summary>
    Private Sub ResultDialogData(ByVal ResultCode As String, ByVal Data As String)
        Dim SplitData() As String = Split(Data, vbStx)

        Try
            Dim DialogInfo As DialogBoxType
            Dim i As Integer

            Dim MemoBoxDialog As Form_MemoBox = My.Forms.Form_MemoBox

            Select Case ResultCode
                Case "1"
                    For i = 0 To DialogList.Count - 1
                        DialogInfo = DialogList(i)

                        ' Only the first matching entry is updated.
                        If DialogInfo.DialogID = SplitData(0) Then
                            DialogInfo.DialogData = SplitData(1)
                            DialogList(i) = DialogInfo
                            Exit For
                        End If
                    Next

                    My.Forms.Form_MemoBox.RichTextBox.Rtf = SplitData(1)
            End Select

            MemoBoxDialog = Nothing
        Catch
            ShowMessageBox("코어 메신저", "대화 내용 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub

#End Region

End Class
