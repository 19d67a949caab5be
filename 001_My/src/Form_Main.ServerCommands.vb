Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Delegate type for a handler that takes a worker object and the received text.
    ''' </summary>
    Private Delegate Sub SocketDataArrival(ByVal WorkClass As Object, ByVal Data As String)
    ''' <summary>
    ''' Delegate type for a handler that takes only an integer close code.
    ''' </summary>
    Private Delegate Sub SocketError(ByVal CloseCode As Integer)

#Region "  SERVER->APP COMMAND  "

    ''' <summary>
    ''' Builds the received-memo list from a stream of replies. Code "0" clears the view and
    ''' ReceiveMemoList, and each "1" appends one memo. Codes "2" and "3" bind the list and show the
    ''' empty-box notice, and "4" binds the list and shows its count. Data is a Chr(2)-separated
    ''' record that must hold at least seven fields. Any failure, such as a short record or a bad
    ''' font field, is caught and reported in a message box.
    ''' </summary>
    Private Sub ResultGetMemoBox(ByVal ResultCode As String, ByVal Data As String)
        Dim TempData() As String
        Dim MsgInfo As MemoInfoType
        Dim TempStr() As String
        Dim UserInfo As UserInfoType
        Dim TempMemoBox As Form_MemoBox
        TempData = Split(Data, Chr(2))
        Try
            ' Refers to the project's default Form_MemoBox instance, so every reply updates the
            ' same window.
            TempMemoBox = Form_MemoBox

            Select Case ResultCode
                Case "0"
                    With TempMemoBox
                        .LabelInfo.Text = "받은 쪽지함 정보를 가져오고 있습니다. 잠시만 기다려 주세요."
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""
                        ' The grid is unbound before Rows.Clear, because WinForms throws if you
                        ' clear the rows of a grid that still has a DataSource.
                        .DataGridView2.DataSource = Nothing
                        .DataGridView2.Rows.Clear()
                        ' Emptying the list here means the "1" records that follow rebuild it from
                        ' scratch.
                        ReceiveMemoList.Clear()
                    End With
                Case "1"
                    ' Field 4 is a Chr(3)-separated font spec: face name, point size, numeric
                    ' FontStyle flags and an ARGB integer. For example, a spec with face name,
                    ' size "9", style "1" and colour "-16777216" gives a 9-point bold font in
                    ' opaque black.
                    TempStr = Split(TempData(4), Chr(3))
                    With MsgInfo
                        .MemoID = TempData(0)
                        .SenderID = TempData(1)
                        .ReceiveTime = TempData(2)
                        .ReadCheck = TempData(6)
                        .MemoData = ""
                        ' A lone Chr(3) in field 5 marks a memo with no attached file, and it is
                        ' stored as an empty file name.
                        If TempData(5) = Chr(3) Then
                            .FileName = ""
                        Else
                            .FileName = TempData(5)
                        End If
                        ' Val parses the size leniently: "9pt" gives 9 and unparsable text gives
                        ' 0. CInt on the style field throws on non-numeric text, and the Catch
                        ' below handles that.
                        .FontInfo = New Font(TempStr(0), CSng(Val(TempStr(1))), CType(CInt(TempStr(2)), FontStyle))
                        .FontColor = Color.FromArgb(CInt(Val(TempStr(3))))
                        ' The sender's display text has the form "[Position] LoginName", taken
                        ' from the user info looked up for field 1.
                        UserInfo = GetUserInfo(TempData(1))
                        .Sender = "[" & UserInfo.Position & "] " & UserInfo.LoginName
                        .MemoTitle = TempData(3)

                    End With
                    ' MsgInfo is a value-type structure, so each Add stores the fields just set.
                    ReceiveMemoList.Add(MsgInfo)
                ' Codes "2" and "3" end the load with the empty-box notice. The list is bound as
                ' it stands and is not cleared first, unlike the sent-box handler. Enabling the
                ' TreeView lets the user switch boxes again.
                Case "2", "3"
                    With TempMemoBox
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""
                        .LabelInfo.Text = "받은 쪽지함에 쪽지가 없습니다."
                        .DataGridView2.DataSource = ReceiveMemoList
                        .TreeView.Enabled = True
                    End With

                ' Final reply of a load. The notice shows the count, for example "3 memos" when
                ' three "1" records arrived, or the empty notice when there were none.
                Case "4"
                    If ReceiveMemoList.Count > 0 Then
                        TempMemoBox.LabelInfo.Text = "받은 쪽지함에 " & ReceiveMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                    Else
                        TempMemoBox.LabelInfo.Text = "받은 쪽지함에 쪽지가 없습니다."
                    End If
                    TempMemoBox.DataGridView2.DataSource = ReceiveMemoList
                    TempMemoBox.TreeView.Enabled = True
            End Select

            ' This only drops the local reference; the default form instance stays alive.
            TempMemoBox = Nothing
        Catch ex As Exception
            ShowMessageBox("코어 메신저", "받은 쪽지함 정보 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub

    ''' <summary>
    ''' Sent-box counterpart of ResultGetMemoBox. It follows the same code sequence and record
    ''' layout, but fills SendMemoList and DataGridView3.
    ''' </summary>
    Private Sub ResultSendMemoBox(ByVal ResultCode As String, ByVal Data As String)
        Dim TempData() As String
        Dim MsgInfo As MemoInfoType
        Dim TempStr() As String
        Dim UserInfo As UserInfoType
        Dim TempMemoBox As Form_MemoBox
        TempData = Split(Data, Chr(2))
        Try
            TempMemoBox = Form_MemoBox

            Select Case ResultCode
                Case "0"
                    With TempMemoBox
                        .LabelInfo.Text = "보낸 쪽지함 정보를 가져오고 있습니다. 잠시만 기다려 주세요."
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""
                        .DataGridView3.DataSource = Nothing
                        .DataGridView3.Rows.Clear()
                        SendMemoList.Clear()
                    End With
                Case "1"
                    TempStr = Split(TempData(4), Chr(3))
                    With MsgInfo
                        .MemoID = TempData(0)
                        .SenderID = TempData(1)
                        .ReceiveTime = TempData(2)
                        .ReadCheck = TempData(6)
                        .MemoData = ""
                        If TempData(5) = Chr(3) Then
                            .FileName = ""
                        Else
                            .FileName = TempData(5)
                        End If
                        .FontInfo = New Font(TempStr(0), CSng(Val(TempStr(1))), CType(CInt(TempStr(2)), FontStyle))
                        .FontColor = Color.FromArgb(CInt(Val(TempStr(3))))
                        UserInfo = GetUserInfo(TempData(1))
                        .Sender = "[" & UserInfo.Position & "] " & UserInfo.LoginName
                        .MemoTitle = TempData(3)

                    End With
                    SendMemoList.Add(MsgInfo)
                ' Unlike the received-box handler, this path clears SendMemoList before binding,
                ' so the grid is always empty after code "2" or "3".
                Case "2", "3"
                    With TempMemoBox
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""
                        SendMemoList.Clear()
                        .LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                        .DataGridView3.DataSource = SendMemoList
                        .TreeView.Enabled = True
                    End With
                Case "4"
                    If SendMemoList.Count > 0 Then
                        TempMemoBox.LabelInfo.Text = "보낸 쪽지함에 " & SendMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                    Else
                        TempMemoBox.LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                    End If

                    TempMemoBox.DataGridView3.DataSource = SendMemoList
                    TempMemoBox.TreeView.Enabled = True
            End Select

            TempMemoBox = Nothing
        Catch ex As Exception
            ShowMessageBox("코어 메신저", "보낸 쪽지함 정보 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub


    ''' <summary>
    ''' Handles the signal that a member has left a group chat. Field 0 is the departing user's ID
    ''' and field 1 is the chat's GUID. Only multi-user dialogs with that GUID that still list the
    ''' user are affected. The loop stops after the first match.
    ''' </summary>
    Private Sub ResultMultiDialogExit(ByVal ResultCode As String, ByVal Data As String)
        Dim TempNode As TreeNode = Nothing
        Dim TempIcon As String = Nothing
        Dim TempData() As String
        Dim TempStr() As String
        Dim TempDialog As Form_Dialog
        Dim TempUserInfo As UserInfoType
        TempData = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1" '대화방 나감
                Try
                    ' The first local variables declared above are not read here.
                    For Each TempDialog In UserDialogList.Values()
                        If TempDialog.DialogType = DialogTypeCode.MultiDialog Then
                            If TempDialog.DialogGuid = TempData(1) Then
                                If TempDialog.DialogUserList.ContainsKey(TempData(0)) Then
                                    With TempDialog
                                        TempUserInfo = GetUserInfo(TempData(0))
                                        ' The user is removed before the count is shown, so the
                                        ' count already excludes the person who left.
                                        .DialogUserList.Remove(TempData(0))
                                        ' The nickname is added in parentheses only when it is
                                        ' non-empty.
                                        If TempUserInfo.NickName.Length > 0 Then
                                            .OutternalDisplayMessage("", "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " (" & TempUserInfo.NickName & ") 님이 대화방을 나갔습니다.", New Font("굴림", 9), DialogDisplayType.NoticeMessage, DialogMsgPosition.MyLeft, DialogInputType.None)
                                        Else
                                            .OutternalDisplayMessage("", "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " 님이 대화방을 나갔습니다.", New Font("굴림", 9), DialogDisplayType.NoticeMessage, DialogMsgPosition.MyLeft, DialogInputType.None)

                                        End If
                                        ' With two or more entries left, the remaining count is
                                        ' shown. With one or none, the chat announces that nobody
                                        ' is taking part and disables typing, font, invite, file,
                                        ' remote-control and video-call controls. For example,
                                        ' three members with one leaving shows "2"; two members
                                        ' with one leaving shows the empty notice and locks the
                                        ' window.
                                        If .DialogUserList.Count > 1 Then
                                            .OutternalDisplayMessage("", "현재 " & .DialogUserList.Count & " 명이 대화에 참여중 입니다.", New Font("굴림", 9), DialogDisplayType.NoticeMessage, DialogMsgPosition.MyLeft, DialogInputType.None)
                                        Else
                                            .OutternalDisplayMessage("", "현재 대화에 참여중인 인원이 없습니다.", New Font("굴림", 9), DialogDisplayType.NoticeMessage, DialogMsgPosition.MyLeft, DialogInputType.None)
                                            .TextBox.Visible = False
                                            .Panel3.BackColor = Color.Gainsboro
                                            .Panel3.Enabled = False
                                            .PictureBox_글꼴.Enabled = False
                                            .PictureBox_초대.Enabled = False
                                            .PictureBox_파일.Enabled = False
                                            .LinkLabel_글꼴.Enabled = False
                                            .LinkLabel_초대.Enabled = False
                                            .LinkLabel_파일.Enabled = False
                                            .MainMenu_초대하기.Enabled = False
                                            .MainMenu_파일보내기.Enabled = False
                                            .LinkLabel_원격제어.Enabled = False
                                            .Remote_Button.Enabled = False
                                            .MainMenu_원격제어요청.Enabled = False

                                            .LinkLabel_화상채팅.Enabled = False
                                            .Video_Button.Enabled = False
                                            .MainMenu_화상채팅요청.Enabled = False
                                        End If
                                    End With
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                Catch ex As Exception
                    ' A failure anywhere in the loop, including a short Data record, is reported
                    ' once and stops processing this signal.
                    ShowMessageBox("코어 메신저", "다중 대화방 나감 처리 중 오류가 발생 했습니다.", True)
                End Try

        End Select
    End Sub
    ''' <summary>
    ''' Updates the status line of the chat whose GUID is in field 1 with the typing state of the
    ''' user in field 0. State "1" shows "…is typing" and "0" shows the time the last message
    ''' arrived. Other state values leave the label unchanged. Unlike the exit handler, this does
    ''' not check the dialog type.
    ''' </summary>
    Private Sub ResultMessageInput(ByVal ResultCode As String, ByVal Data As String)
        Dim TempNode As TreeNode = Nothing
        Dim TempIcon As String = Nothing
        Dim TempData() As String
        Dim TempStr() As String
        Dim TempDialog As Form_Dialog
        Dim TempUserInfo As UserInfoType
        TempData = Split(Data, Chr(2))

        Select Case ResultCode
            Case "1" '입력신호 전달
                Try
                    For Each TempDialog In UserDialogList.Values()
                        If TempDialog.DialogGuid = TempData(1) Then
                            With TempDialog
                                TempUserInfo = GetUserInfo(TempData(0))

                                Select Case TempData(2)
                                    Case "0"
                                        ' The label uses the dialog's LastNow value, formatted
                                        ' with Korean year, month, day, hour, minute and second
                                        ' units.
                                        .InfoLabel.Text = "마지막 메시지를 받은 시간 : " & Format(.LastNow, "yyyy년MM월dd일 HH시mm분ss초")
                                    Case "1"
                                        .InfoLabel.Text = "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & " 님이 메시지를 입력하고 있습니다."
                                End Select

                            End With
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ShowMessageBox("코어 메신저", "메시지 입력 신호 처리 중 오류가 발생 했습니다.", True)
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Routes a remote-control signal. Field 0 selects the action and field 3 is the key of the
    ''' target chat in UserDialogList. The whole unsplit Data is passed on to the methods that take
    ''' it. Exceptions are reported in a message box.
    ''' </summary>
    Private Sub ResultRemoteControlMessage(ByVal ResultCode As String, ByVal Data As String)
        Dim TempData() As String
        Dim TempDialog As Form_Dialog = Nothing
        TempData = Split(Data, Chr(2))
        Select Case ResultCode
            Case "1" '원격제어신호 전달
                Try
                    Select Case TempData(0)
                        Case "1"
                            ' Actions 1 to 4 (cancel request, accept, reject, disconnect) apply
                            ' only when a chat is open under that key; an unknown key is ignored.
                            ' The chat's Timer is restarted after each action.
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.RemoteControlRequestCancel(Data)
                                TempDialog.Timer.Start()
                            End If
                        Case "2"
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.RemoteControlAccept()
                                TempDialog.Timer.Start()
                            End If
                        Case "3"
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.RemoteControlReject(Data)
                                TempDialog.Timer.Start()
                            End If
                        Case "4"
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.RemoteControlDisConnect(Data)
                                TempDialog.Timer.Start()
                            End If
                        Case "5"
                            ' The m_Form_Control backing field is checked instead of Form_Control,
                            ' because reading the My.Forms default property would create a new
                            ' instance. This way Connect only reaches a window that is already
                            ' open.
                            If My.Forms.m_Form_Control IsNot Nothing Then
                                Form_Control.Connect(Data)
                            End If
                        Case "6"
                            ' Same rule for the agent window: action 6 connects it only if it
                            ' already exists.
                            If My.Forms.m_Form_Agent IsNot Nothing Then
                                Form_Agent.Connect()
                            End If

                    End Select
                Catch ex As Exception
                    ShowMessageBox("코어 메신저", "원격제어 신호 처리 중 오류가 발생 했습니다.", True)
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Video-call counterpart of ResultRemoteControlMessage. It uses the same field layout and
    ''' actions 1 to 4 against the chat keyed by field 3. Actions 5 and 6 reach the video window
    ''' only if its default instance already exists. Errors are reported in a message box.
    ''' </summary>
    Private Sub ResultVideoAudioMessage(ByVal ResultCode As String, ByVal Data As String)
        Dim TempData() As String
        Dim TempDialog As Form_Dialog = Nothing
        TempData = Split(Data, Chr(2))
        Select Case ResultCode
            Case "1" '화상채팅신호 전달
                Try
                    Select Case TempData(0)
                        Case "1"
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.VideoAudioRequestCancel(Data)
                                TempDialog.Timer.Start()
                            End If
                        Case "2"
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.VideoAudioAccept()
                                TempDialog.Timer.Start()
                            End If
                        Case "3"
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.VideoAudioReject(Data)
                                TempDialog.Timer.Start()
                            End If

                        Case "4"
                            If UserDialogList.ContainsKey(TempData(3)) Then
                                TempDialog = UserDialogList.Item(TempData(3))
                                TempDialog.VideoAudioDisConnect(Data)
                                TempDialog.Timer.Start()
                            End If
                        Case "5"
                            If My.Forms.m_Form_Video IsNot Nothing Then
                                Form_Video.Connect(Data)
                            End If
                        Case "6"
                            If My.Forms.m_Form_Video IsNot Nothing Then
                                Form_Video.ChangeConnect()
                            End If
                    End Select
                Catch ex As Exception
                    ShowMessageBox("코어 메신저", "화상채팅 신호 처리 중 오류가 발생 했습니다.", True)
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Rewrites each group node's caption as "Name (online/total)". For example, a group whose
    ''' subtree holds 5 users, 2 of them online, reads "Name (2/5)". A group with no users keeps its
    ''' bare name.
    ''' </summary>
    Private Sub DisplayLoginCount()
        Dim ParentNode As TreeNode
        Dim ParentUser As UserInfoType
        For Each ParentNode In CompanyTreeNodeList.Values
            ParentUser = ParentNode.Tag
            ' A LoginID starting with "G" marks a group node. User nodes in CompanyTreeNodeList
            ' are skipped.
            If Mid(ParentUser.LoginID, 1, 1) = "G" Then
                ' Both counters must be reset here, because LoginCounting only adds to them.
                LoginCounter = 0
                UserCounter = 0
                LoginCounting(ParentNode)

                If UserCounter > 0 Then
                    ParentNode.Text = ParentUser.LoginName & " (" & LoginCounter & "/" & UserCounter & ")"
                Else
                    ParentNode.Text = ParentUser.LoginName
                End If

            End If
        Next

    End Sub
    ''' <summary>
    ''' Walks a group's subtree depth-first. It recurses into subgroups without resetting the
    ''' counters, so a parent group's totals include users in all nested groups. Every node's Tag
    ''' must hold a UserInfoType.
    ''' </summary>
    Private Sub LoginCounting(ByVal TempNode As TreeNode)
        Dim TreeRoot As TreeNode = TempNode
        Dim CurrentNode As TreeNode
        Dim UserInfo As UserInfoType

        For Each CurrentNode In TreeRoot.Nodes
            UserInfo = CurrentNode.Tag
            If Mid(UserInfo.LoginID, 1, 1) = "G" Then
                Call LoginCounting(CurrentNode)
            Else
                ' Any LoginState above zero counts as online, whatever its exact value.
                If UserInfo.LoginState > 0 Then
                    LoginCounter = LoginCounter + 1
                End If
                UserCounter = UserCounter + 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Collects the IDs of every user under a group, including nested subgroups, into UserinGroup.
    ''' Nothing here resets UserinGroup, so it keeps growing across calls unless it is emptied
    ''' beforehand.
    ''' </summary>
    Private Sub UserListInGroup(ByVal TempNode As TreeNode)
        Dim TreeRoot As TreeNode = TempNode
        Dim CurrentNode As TreeNode
        Dim UserInfo As UserInfoType

        For Each CurrentNode In TreeRoot.Nodes
            UserInfo = CurrentNode.Tag
            If Mid(UserInfo.LoginID, 1, 1) = "G" Then
                Call UserListInGroup(CurrentNode)
            Else
                ' Mid from position 2 drops the ID's first character, and each entry is followed
                ' by Chr(3). For example, an ID "x42" adds "42" plus Chr(3).
                UserinGroup = UserinGroup & Mid(UserInfo.LoginID, 2) & Chr(3)
            End If
        Next
    End Sub
#End Region


#Region " YYYYY  대화함 정보 전송/수신 함수 YYYY"
    ''' <summary>
    ''' Loads the saved-conversation box using the same 0/1/2-3/4 reply sequence as the memo
    ''' handlers. Each "1" record carries the dialog ID (field 0), date (field 2), a
    ''' Chr(3)-separated participant list (field 3) and title (field 4). It is turned into a row
    ''' listing the other participants.
    ''' </summary>
    Private Sub ResultDialogBox(ByVal ResultCode As String, ByVal Data As String)
        Dim MsgInfo As DialogBoxType
        Dim TempData() As String
        Dim TempStr() As String
        Dim TempUserInfo As UserInfoType
        Dim TempCount As Integer
        Dim UserName As String = ""
        Dim TotalUser As String = ""
        Dim OtherUser As String
        TempData = Split(Data, Chr(2))
        Try
            Dim TempMemoBox As Form_MemoBox = Form_MemoBox

            Select Case ResultCode
                Case "0"
                    With TempMemoBox
                        .LabelInfo.Text = "보관된 대화함 정보를 가져오고 있습니다. 잠시만 기다려 주세요."
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""
                        .DataGridView1.DataSource = Nothing
                        .DataGridView1.Rows.Clear()
                        DialogList.Clear()
                    End With
                Case "1"
                    MsgInfo.DialogID = TempData(0)
                    TempCount = 0
                    ' The participant list can contain empty or blank entries, for example from a
                    ' trailing Chr(3); these are skipped.
                    TempStr = Split(TempData(3), Chr(3))
                    For Each UserName In TempStr
                        If UserName IsNot Nothing Then
                            If Trim(UserName).Length > 0 Then
                                ' The current user's own ID is excluded, so only the other
                                ' participants are counted and named.
                                If UserName <> MyInfo.LoginID Then
                                    TempCount = TempCount + 1
                                    TempUserInfo = GetUserInfo(UserName)
                                    TotalUser = TotalUser & "[" & TempUserInfo.Position & "] " & TempUserInfo.LoginName & ", "
                                End If

                            End If
                        End If
                    Next
                    ' A conversation with no other participants is labelled with the user's own
                    ' name.
                    If TotalUser.Length = 0 Then
                        OtherUser = MyInfo.LoginName
                    Else
                        ' This strips the trailing ", " left by the loop. For example, "[A] Kim,
                        ' [B] Lee, " becomes "[A] Kim, [B] Lee".
                        OtherUser = Mid(TotalUser, 1, Len(TotalUser) - 2)
                    End If

                    ' With more than one other participant, only the name before the first comma
                    ' is kept, followed by "외" ("and others"). The example above becomes "[A] Kim
                    ' 외".
                    If TempCount > 1 Then
                        MsgInfo.DialogUser = Mid(OtherUser, 1, InStr(OtherUser, ",") - 1) & " 외"
                    Else
                        MsgInfo.DialogUser = OtherUser
                    End If
                    ' The raw participant list is stored unchanged, including the current user's
                    ' own ID.
                    MsgInfo.DialogUserID = TempData(3)
                    MsgInfo.DialogTitle = TempData(4)
                    MsgInfo.DialogDate = TempData(2)

                    MsgInfo.DialogData = ""

                    DialogList.Add(MsgInfo)
                ' Ends the load with the empty-box notice and binds DialogList to DataGridView1 as
                ' it stands.
                Case "2", "3"
                    With TempMemoBox
                        .LabelSender.Text = ""
                        .LabelReceiveTime.Text = ""
                        .SenderLabel.Text = ""
                        .ReceiveTimeLabel.Text = ""
                        .RichTextBox.Text = ""
                        .LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
                        .DataGridView1.DataSource = DialogList
                        .TreeView.Enabled = True
                    End With
                Case "4"
                    If DialogList.Count > 0 Then
                        TempMemoBox.LabelInfo.Text = "보관된 대화함에 " & DialogList.Count & "개의 대화가 있습니다."
                    Else
                        TempMemoBox.LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
                    End If
                    TempMemoBox.DataGridView1.DataSource = DialogList
                    TempMemoBox.TreeView.Enabled = True
            End Select

            TempMemoBox = Nothing
        Catch ex As Exception
            ShowMessageBox("코어 메신저", "보관된 대화함 정보 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the reply to deleting a saved conversation. Only code "1" is accepted silently; any
    ''' other code shows a deletion error.
    ''' </summary>
    Private Sub ResultDialogDelete(ByVal ResultCode As String, ByVal Data As String)
        Select Case ResultCode
            Case "1"
            Case Else
                ShowMessageBox("코어 메신저", "보관된 대화 삭제 중 오류가 발생 했습니다.", True)
        End Select
    End Sub

#End Region

End Class
