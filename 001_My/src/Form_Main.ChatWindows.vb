Imports System.IO
Imports System.Security
Imports Microsoft.VisualBasic

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "대화창 띄우기"
    ''' <summary>
    ''' Opens a chat for the visible tree's selection, or focuses one that is already open. A single
    ''' selected user node is always handled. A group node or several nodes are handled only when
    ''' MenuClick is True. With IsFileSend True, the file picker runs before any window is created,
    ''' and a Cancel ends the call. The chosen files reach the window as one ChrW(3)-terminated
    ''' string. New windows are registered in UserDialogList under their DialogGuid.
    ''' </summary>
    Private Sub ShowDialogWindow(ByVal MenuClick As Boolean, Optional ByVal IsFileSend As Boolean = False)
        Dim DialogID As Guid
        ' Counts picked files that exist and have more than zero bytes. An Integer starts at zero.
        ' The file string is handed to a window only when this count is above zero, so picking
        ' only empty files still opens the chat, just without a file message.
        Dim OpenFileDialogSelectCounter As Integer
        Dim FileName As String = ""
        Dim OpenFileDialog_FileNames As String = ""
        Dim DialogForm As Form_Dialog
        Dim IsConnect As Boolean = False
        Dim TreeNode As TreeNode
        Dim Target As ExtensionTreeview
        ' Starts as the selected node's Tag. On the menu path with one remaining peer it is
        ' replaced by GetUserInfo, so the code after that always works on the peer, not on the
        ' clicked group.
        Dim UserInfo As UserInfoType
        Dim StateText As String
        Dim Field() As String
        ' True when the peer's notice line was filled. Later it decides whether the banner is
        ' shown and whether a line break goes before the user's own status line.
        Dim IsOther As Boolean

        ' Any exception inside is caught by the Catch at the end. A failure part way through drops
        ' a new window that was registered but not yet shown and reports the error, while entries
        ' already added to UserSocketList stay in place.
        Try
            'TreeView를 구한다.
            If CompanyTree.Visible Then
                TreeNode = CompanyTree.SelectedNode
                Target = CompanyTree
            Else
                TreeNode = PrivateTree.SelectedNode
                Target = PrivateTree
            End If

            ' With no selected node nothing happens. The Tag is read as UserInfoType, whose
            ' LoginID starts with one type letter: "U" for a user and "G" for a group.
            ' Mid$(LoginID, 2) strips that letter to give the plain ID used as a key everywhere
            ' below.
            If Not TreeNode Is Nothing Then

                'TreeView에서 선택된 아이템의 Info를 구함
                UserInfo = TreeNode.Tag

                ' Direct path: exactly one node is selected and it is a user. Any other selection
                ' falls to the menu path, which runs only when MenuClick is True.
                If Target.SelectedNodes.Count = 1 And (Mid$(UserInfo.LoginID, 1, 1) = "U") Then

                    'Login 상태가 오프라인이면 대화 처리 종료
                    If UserInfo.LoginState = UserLoginStateType.LoginState_Offline Then
                        ' Offline peers get no window on this path. The menu path drops them
                        ' earlier, because it builds its list with IsLogin True.
                        Exit Sub
                    End If

                    'MyID 이면 처리 종료
                    If Mid$(UserInfo.LoginID, 2) = MyInfo.LoginID Then

                        ' Selecting one's own entry never opens a chat with oneself.
                        Exit Sub
                    End If

                    'User가 1이고 이미 대화창을 띄운 것이 있으면 포커스 설정
                    For Each DialogForm In UserDialogList.Values
                        ' Only one-to-one windows can match, because group windows set
                        ' DestinationID to "". A group chat that contains this user is therefore
                        ' never reused here. The first match wins and the call ends inside this
                        ' branch.
                        If DialogForm.DestinationID = Mid$(UserInfo.LoginID, 2) Then
                            DialogForm.WindowState = FormWindowState.Normal
                            ' Files are picked before the window is raised. On Cancel the call
                            ' exits after restoring WindowState, with no Show or Activate.
                            If IsFileSend = True Then
                                With OpenFileDialog
                                    .Title = "파일 열기"
                                    .Filter = "모든 파일 (*.*)|*.*"
                                    .Multiselect = True
                                End With

                                OpenFileDialog_FileNames = ""
                                If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                                    ' Each entry is kept only when it is non-empty, exists on disk
                                    ' and has more than zero bytes. Others are dropped silently
                                    ' and do not count.
                                    For Each FileName In OpenFileDialog.FileNames

                                        Dim fileInfo As IO.FileInfo
                                        If FileName.Length > 0 Then
                                            If My.Computer.FileSystem.FileExists(FileName) Then
                                                fileInfo = My.Computer.FileSystem.GetFileInfo(FileName)
                                                If fileInfo.Length > 0 Then
                                                    OpenFileDialogSelectCounter += 1
                                                    ' Every kept path is followed by ChrW(3). Two kept
                                                    ' files become path1, ChrW(3), path2, ChrW(3) in one
                                                    ' string, and InternalDisplayMessage receives that
                                                    ' whole string with mode 2.
                                                    OpenFileDialog_FileNames += FileName & ChrW(3)
                                                End If
                                            End If
                                        End If
                                    Next
                                    If OpenFileDialogSelectCounter > 0 Then
                                        ' When files were kept, the existing window gets them
                                        ' before it is raised. When none were kept, it is just
                                        ' raised.
                                        DialogForm.InternalDisplayMessage(OpenFileDialog_FileNames, MessageType.SendFile)
                                    End If
                                Else
                                    Exit Sub
                                End If
                            End If
                            ' Show, BringToFront and Activate together bring a hidden or
                            ' background window to the front with focus.
                            DialogForm.Show()
                            DialogForm.BringToFront()
                            DialogForm.Activate()
                            IsConnect = True
                            Exit Sub
                        End If
                    Next

                    ' Reached only when no open one-to-one window has this peer.
                    If IsConnect = False Then
                        If IsFileSend = True Then
                            With OpenFileDialog
                                .Title = "파일 열기"
                                .Filter = "모든 파일 (*.*)|*.*"
                                .Multiselect = True
                            End With

                            OpenFileDialog_FileNames = ""

                            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                                For Each FileName In OpenFileDialog.FileNames

                                    If FileName.Length > 0 Then

                                        If My.Computer.FileSystem.FileExists(FileName) Then
                                            Dim fileInfo As IO.FileInfo = _
                                                My.Computer.FileSystem.GetFileInfo(FileName)

                                            If fileInfo.Length > 0 Then
                                                OpenFileDialogSelectCounter += 1
                                                OpenFileDialog_FileNames += FileName & ChrW(3)
                                            End If
                                        End If
                                    End If
                                Next

                            Else
                                ' Cancel here means no window has been created or registered yet,
                                ' so nothing has to be undone.
                                Exit Sub
                            End If
                        End If

                        'Dialog Form에서 사용할 ID 생성
                        DialogID = Guid.NewGuid
                        ' The picker ran before this line so that a Cancel never leaves a
                        ' half-built window in UserDialogList.
                        DialogForm = New Form_Dialog

                        'Message를 받지 못하는 것이 있으므로 메세지가 도작된 순서대로 정렬 할때 
                        'LoginID 순서대로 정렬이 되는 것을 방지하기 위해 새로 들어온 사람은 무조건 하단에 처리
                        With DialogForm
                            ' The string is a fresh GUID, then "-", then the user's own login ID.
                            ' The same string is both the DialogGuid and the UserDialogList key,
                            ' so a window can be found by its own DialogGuid. A new GUID for each
                            ' window keeps Add from meeting an existing key.
                            .DialogGuid = DialogID.ToString & "-" & MyInfo.LoginID
                            ' Fourteen digits from year down to second, so two values compared as
                            ' text sort in time order.
                            .StartNow = Format(Now, "yyyyMMddHHmmss")
                            UserDialogList.Add(DialogID.ToString & "-" & MyInfo.LoginID, DialogForm)
                            .DestinationID = Mid$(UserInfo.LoginID, 2)
                            ' Both parties go into DialogUserList, own ID first and then the peer,
                            ' with Nothing as the value.
                            .DialogUserList.Add(MyInfo.LoginID, Nothing)
                            .DialogUserList.Add(Mid$(UserInfo.LoginID, 2), Nothing)

                            ' UserSocketList is shared by all windows. An entry is created only
                            ' when the peer has none, and Connect is called only when that entry
                            ' is not already connected. A second window to the same peer reuses
                            ' the existing link.
                            If Not Socket.UserSocketList.ContainsKey(Mid$(UserInfo.LoginID, 2)) Then
                                Socket.UserSocketList.Add(Mid$(UserInfo.LoginID, 2), New Class_User)
                            End If

                            If Not Socket.UserSocketList(Mid$(UserInfo.LoginID, 2)).IsConnect Then
                                Socket.UserSocketList(Mid$(UserInfo.LoginID, 2)).Connect(Socket, Mid$(UserInfo.LoginID, 2))
                            End If

                            ' The nickname is shown in parentheses only when it is non-empty. The
                            ' caption adds a suffix to the label text, and Label_Title copies the
                            ' caption.
                            If UserInfo.NickName.Length > 0 Then
                                .DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ")"
                                .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님과의 대화"
                            Else
                                .DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName
                                .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
                            End If
                            .Label_Title.Text = .Text

                        End With

                        ' Maps the peer's state to a status word and the matching icon. Online
                        ' gives empty text. A state outside the listed ones gives empty text and
                        ' leaves the image unchanged.
                        Select Case UserInfo.LoginState
                            Case UserLoginStateType.LoginState_Offline
                                StateText = "오프라인"
                                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                            Case UserLoginStateType.LoginState_Online
                                StateText = ""
                                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                            Case UserLoginStateType.LoginState_Leave
                                StateText = "자리비움"
                                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                            Case UserLoginStateType.LoginState_Busy
                                StateText = "다른 작업 중"
                                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                            Case UserLoginStateType.LoginState_Calling
                                StateText = "통화 중"
                                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                            Case UserLoginStateType.LoginState_Conferencing
                                StateText = "회의 중"
                                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                            Case UserLoginStateType.LoginState_Work
                                StateText = "외근 중"
                                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                            Case Else
                                StateText = ""
                        End Select

                        ' The picture box region is built from the image that was just set, so
                        ' this line must come after the image assignment.
                        DialogForm.PictureBox_UserInfo.Region = GetRegion(DialogForm.PictureBox_UserInfo.Image, True)

                        ' Any state other than Online fills the notice line and sets IsOther.
                        If UserInfo.LoginState <> UserLoginStateType.LoginState_Online Then
                            DialogForm.UserOtherText.Text = "[" & UserInfo.Position & "] " + UserInfo.LoginName & " 님이 [" & StateText & "] 이므로 응답하지 않을 수 있습니다."
                            IsOther = True
                        Else
                            DialogForm.UserOtherText.Text = ""
                            IsOther = False
                        End If
                        ' Refresh repaints the banner controls at once, before the layout below
                        ' changes.
                        DialogForm.UserOther.Refresh()
                        DialogForm.UserOtherText.Refresh()

                        ' The user's own state is checked after the peer's. When both apply, the
                        ' banner holds the peer line, then CrLf, then the own-status line.
                        If MyInfo.LoginState <> UserLoginStateType.LoginState_Online Then
                            Select Case MyInfo.LoginState
                                Case UserLoginStateType.LoginState_Leave
                                    StateText = "자리비움"
                                Case UserLoginStateType.LoginState_Busy
                                    StateText = "다른 작업 중"
                                Case UserLoginStateType.LoginState_Calling
                                    StateText = "통화 중"
                                Case UserLoginStateType.LoginState_Conferencing
                                    StateText = "회의 중"
                                Case UserLoginStateType.LoginState_Work
                                    StateText = "외근 중"
                                ' Own states that are not listed, including Offline, land here and
                                ' leave the brackets empty.
                                Case Else
                                    StateText = ""
                            End Select
                            If IsOther Then
                                DialogForm.UserOtherText.AppendText(vbCrLf)
                            End If
                            DialogForm.UserOtherText.AppendText("회원님은 현재 [" & StateText & "] 으로 설정되어 있습니다.")

                            DialogForm.UserOther.Visible = True
                            DialogForm.UserOtherText.Visible = True
                            ' With the banner shown, the chat box starts at 43 and its height is
                            ' CenterPanel height minus 46. A 300-pixel panel gives a height of
                            ' 254, ending at 297. Without the banner the values are 3 and minus 6,
                            ' giving a height of 294 and the same bottom edge at 297.
                            DialogForm.RichTextBox.Top = 43
                            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 46

                            DialogForm.UserOther.Refresh()
                            DialogForm.UserOtherText.Refresh()
                            DialogForm.UserOtherText.BringToFront()

                        ElseIf IsOther Then

                            DialogForm.UserOther.Visible = True
                            DialogForm.UserOtherText.Visible = True
                            DialogForm.RichTextBox.Top = 43
                            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 46

                            DialogForm.UserOtherText.BringToFront()

                        Else

                            DialogForm.UserOther.Visible = False
                            DialogForm.UserOtherText.Visible = False
                            DialogForm.RichTextBox.Top = 3
                            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 6

                        End If
                        ' DoEvents processes the queued messages from the resizing and refreshing
                        ' above, so ScrollToCaret runs against the box at its new size.
                        Application.DoEvents()
                        DialogForm.RichTextBox.ScrollToCaret()
                        DialogForm.WindowState = FormWindowState.Normal
                        ' The file string is passed after layout and before Show, so the window
                        ' first appears with the file message already in it.
                        If OpenFileDialogSelectCounter > 0 Then
                            DialogForm.InternalDisplayMessage(OpenFileDialog_FileNames, MessageType.SendFile)
                        End If
                        DialogForm.Show()
                        DialogForm.BringToFront()
                        DialogForm.Activate()
                    End If
                ElseIf MenuClick Then
                    ' If several nodes are selected and the focused one is a user, only the
                    ' selected user nodes are used. Otherwise every user under the focused node is
                    ' used, including those in sub-groups.
                    If Target.SelectedNodes.Count > 1 And (Mid$(UserInfo.LoginID, 1, 1) = "U") Then
                        Field = Split(GetSelectList(Target, True), ChrW(3))
                    Else
                        Field = Split(GetChildrenList(TreeNode, True), ChrW(3))
                    End If

                    ' Every ID ends in ChrW(3), so Split returns one extra empty element and the
                    ' upper bound equals the ID count. For example, "A" plus ChrW(3) gives {"A",
                    ' ""} with bound 1. Bound 0 means no eligible peer, so nothing opens.
                    If Field.GetUpperBound(0) = 0 Then
                        Exit Sub

                    ElseIf Field.GetUpperBound(0) = 1 Then
                        ' A single remaining ID is handled like the direct one-user chat. Field(0)
                        ' is already a plain ID, while the code below still strips a type letter
                        ' from UserInfo.LoginID.
                        UserInfo = GetUserInfo(Field(0))

                        'User가 1이고 이미 대화창을 띄운 것이 있으면 포커스 설정
                        For Each DialogForm In UserDialogList.Values
                            ' Same reuse rule as the direct path: an open one-to-one window with
                            ' this peer is focused instead of creating a second one.
                            If DialogForm.DestinationID = Mid$(UserInfo.LoginID, 2) Then
                                DialogForm.WindowState = FormWindowState.Normal

                                If IsFileSend = True Then
                                    With OpenFileDialog
                                        .Title = "파일 열기"
                                        .Filter = "모든 파일 (*.*)|*.*"
                                        .Multiselect = True
                                    End With

                                    OpenFileDialog_FileNames = ""
                                    If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                                        For Each FileName In OpenFileDialog.FileNames

                                            If FileName.Length > 0 Then
                                                If My.Computer.FileSystem.FileExists(FileName) Then
                                                    Dim fileInfo As IO.FileInfo = _
                                                    My.Computer.FileSystem.GetFileInfo(FileName)
                                                    If fileInfo.Length > 0 Then
                                                        OpenFileDialogSelectCounter += 1
                                                        OpenFileDialog_FileNames += FileName & ChrW(3)
                                                    End If

                                                End If
                                            End If
                                        Next
                                        If OpenFileDialogSelectCounter > 0 Then
                                            DialogForm.InternalDisplayMessage(OpenFileDialog_FileNames, MessageType.SendFile)
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                End If

                                DialogForm.Show()
                                DialogForm.BringToFront()
                                DialogForm.Activate()
                                IsConnect = True
                                Exit Sub
                            End If
                        Next
                        ' From here to the end of this branch the steps mirror the direct path:
                        ' pick files, register, connect, build the status banner, lay out, then
                        ' show.
                        If IsConnect = False Then
                            If IsFileSend = True Then
                                With OpenFileDialog
                                    .Title = "파일 열기"
                                    .Filter = "모든 파일 (*.*)|*.*"
                                    .Multiselect = True
                                End With

                                OpenFileDialog_FileNames = ""
                                If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                                    For Each FileName In OpenFileDialog.FileNames

                                        If FileName.Length > 0 Then
                                            If My.Computer.FileSystem.FileExists(FileName) Then
                                                Dim fileInfo As IO.FileInfo = _
                                                      My.Computer.FileSystem.GetFileInfo(FileName)
                                                If fileInfo.Length > 0 Then
                                                    OpenFileDialogSelectCounter += 1
                                                    OpenFileDialog_FileNames += FileName & ChrW(3)
                                                End If

                                            End If
                                        End If
                                    Next
                                Else
                                    Exit Sub
                                End If
                            End If

                            'Dialog Form에서 사용할 ID 생성
                            DialogID = Guid.NewGuid

                            'Message를 받지 못하는 것이 있으므로 메세지가 도작된 순서대로 정렬 할때 
                            'LoginID 순서대로 정렬이 되는 것을 방지하기 위해 새로 들어온 사람은 무조건 하단에 처리
                            DialogForm = New Form_Dialog
                            With DialogForm
                                .DialogGuid = DialogID.ToString & "-" & MyInfo.LoginID
                                .StartNow = Format(Now, "yyyyMMddHHmmss")
                                UserDialogList.Add(DialogID.ToString & "-" & MyInfo.LoginID, DialogForm)
                                .DestinationID = Mid$(UserInfo.LoginID, 2)
                                .DialogUserList.Add(MyInfo.LoginID, Nothing)
                                .DialogUserList.Add(Mid$(UserInfo.LoginID, 2), Nothing)

                                If Not Socket.UserSocketList.ContainsKey(Mid$(UserInfo.LoginID, 2)) Then
                                    Socket.UserSocketList.Add(Mid$(UserInfo.LoginID, 2), New Class_User)
                                End If

                                If Not Socket.UserSocketList(Mid$(UserInfo.LoginID, 2)).IsConnect Then
                                    Socket.UserSocketList(Mid$(UserInfo.LoginID, 2)).Connect(Socket, Mid$(UserInfo.LoginID, 2))
                                End If
                                If UserInfo.NickName.Length > 0 Then
                                    .DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ")"
                                    .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님과의 대화"
                                Else
                                    .DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName
                                    .Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
                                End If
                                .Label_Title.Text = .Text
                            End With

                            Select Case UserInfo.LoginState
                                Case UserLoginStateType.LoginState_Offline
                                    StateText = "오프라인"
                                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                                Case UserLoginStateType.LoginState_Online
                                    StateText = ""
                                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                                Case UserLoginStateType.LoginState_Leave
                                    StateText = "자리비움"
                                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                                Case UserLoginStateType.LoginState_Busy
                                    StateText = "다른 작업 중"
                                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                                Case UserLoginStateType.LoginState_Calling
                                    StateText = "통화 중"
                                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                                Case UserLoginStateType.LoginState_Conferencing
                                    StateText = "회의 중"
                                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                                Case UserLoginStateType.LoginState_Work
                                    StateText = "외근 중"
                                    DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                                Case Else
                                    StateText = ""
                            End Select

                            DialogForm.PictureBox_UserInfo.Region = GetRegion(DialogForm.PictureBox_UserInfo.Image, True)

                            If UserInfo.LoginState <> UserLoginStateType.LoginState_Online Then
                                DialogForm.UserOtherText.Text = "[" & UserInfo.Position & "] " + UserInfo.LoginName & " 님이 [" & StateText & "] 이므로 응답하지 않을 수 있습니다."
                                IsOther = True
                            Else
                                DialogForm.UserOtherText.Text = ""
                                IsOther = False
                            End If
                            DialogForm.UserOther.Refresh()
                            DialogForm.UserOtherText.Refresh()

                            If MyInfo.LoginState <> UserLoginStateType.LoginState_Online Then
                                Select Case MyInfo.LoginState
                                    Case UserLoginStateType.LoginState_Leave
                                        StateText = "자리비움"
                                    Case UserLoginStateType.LoginState_Busy
                                        StateText = "다른 작업 중"
                                    Case UserLoginStateType.LoginState_Calling
                                        StateText = "통화 중"
                                    Case UserLoginStateType.LoginState_Conferencing
                                        StateText = "회의 중"
                                    Case UserLoginStateType.LoginState_Work
                                        StateText = "외근 중"
                                    Case Else
                                        StateText = ""
                                End Select

                                If IsOther Then
                                    DialogForm.UserOtherText.AppendText(vbCrLf)
                                End If
                                DialogForm.UserOtherText.AppendText("회원님은 현재 [" & StateText & "] 으로 설정되어 있습니다.")

                                DialogForm.UserOther.Visible = True
                                DialogForm.UserOtherText.Visible = True
                                DialogForm.RichTextBox.Top = 43
                                DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 46
                                DialogForm.UserOther.Refresh()
                                DialogForm.UserOtherText.Refresh()
                                DialogForm.UserOtherText.BringToFront()

                            ElseIf IsOther Then

                                DialogForm.UserOther.Visible = True
                                DialogForm.UserOtherText.Visible = True
                                DialogForm.RichTextBox.Top = 43
                                DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 46
                                DialogForm.UserOtherText.BringToFront()

                            Else

                                DialogForm.UserOther.Visible = False
                                DialogForm.UserOtherText.Visible = False
                                DialogForm.RichTextBox.Top = 3
                                DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 6

                            End If
                            Application.DoEvents()
                            DialogForm.RichTextBox.ScrollToCaret()
                            DialogForm.WindowState = FormWindowState.Normal
                            If OpenFileDialogSelectCounter > 0 Then
                                DialogForm.InternalDisplayMessage(OpenFileDialog_FileNames, MessageType.SendFile)
                            End If
                            DialogForm.Show()
                            DialogForm.BringToFront()
                            DialogForm.Activate()
                        End If
                    ElseIf Field.GetUpperBound(0) > MaxDialogUser Then
                        ShowMessageBox("코어 메신저", "대화를 시작할 수 없습니다.\n동시에 대화할 수 있는 정원이 찼습니다.", True)
                    Else
                        'Dialog Form에서 사용할 ID 생성
                        If IsFileSend = True Then
                            With OpenFileDialog
                                .Title = "파일 열기"
                                .Filter = "모든 파일 (*.*)|*.*"
                                .Multiselect = True
                            End With

                            OpenFileDialog_FileNames = ""
                            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                                For Each FileName In OpenFileDialog.FileNames
                                    If FileName.Length > 0 Then
                                        If My.Computer.FileSystem.FileExists(FileName) Then
                                            Dim fileInfo As IO.FileInfo = _
                                               My.Computer.FileSystem.GetFileInfo(FileName)
                                            If fileInfo.Length > 0 Then
                                                OpenFileDialogSelectCounter += 1
                                                OpenFileDialog_FileNames += FileName & ChrW(3)
                                            End If

                                        End If
                                    End If
                                Next
                            Else
                                Exit Sub
                            End If
                        End If
                        ' For group windows too, files are picked before the GUID and window are
                        ' created, so a Cancel leaves nothing registered.
                        DialogID = Guid.NewGuid
                        DialogForm = New Form_Dialog

                        'Message를 받지 못하는 것이 있으므로 메세지가 도작된 순서대로 정렬 할때 
                        'LoginID 순서대로 정렬이 되는 것을 방지하기 위해 새로 들어온 사람은 무조건 하단에 처리
                        With DialogForm
                            .DialogGuid = DialogID.ToString & "-" & MyInfo.LoginID
                            .StartNow = Format(Now, "yyyyMMddHHmmss")
                            UserDialogList.Add(DialogID.ToString & "-" & MyInfo.LoginID, DialogForm)
                            ' DialogType 1 with an empty DestinationID marks a group window. The
                            ' empty DestinationID is why the reuse loops never match one.
                            .DialogType = 1
                            .DestinationID = ""
                            .DialogLabel.Text = "다중 대화방 입니다."
                            .Text = "다중 대화방 입니다."
                            .Label_Title.Text = .Text
                        End With

                        ' Group windows show a fixed group icon in place of a peer status, so no
                        ' peer notice line is built for them.
                        DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                        DialogForm.PictureBox_UserInfo.Region = GetRegion(DialogForm.PictureBox_UserInfo.Image, True)

                        ' Own ID is added before the peers, so DialogUserList.Count below includes
                        ' oneself.
                        DialogForm.DialogUserList.Add(MyInfo.LoginID, Nothing)

                        ' The length test skips the empty element that Split leaves at the end.
                        ' Each peer goes into DialogUserList and gets a shared UserSocketList
                        ' entry and connection if it lacks one, as on the one-to-one path.
                        For Each MemberID As String In Field
                            If MemberID IsNot Nothing Then
                                If MemberID.Length > 0 Then
                                    With DialogForm
                                        .DialogUserList.Add(MemberID, Nothing)
                                        If Not Socket.UserSocketList.ContainsKey(MemberID) Then
                                            Socket.UserSocketList.Add(MemberID, New Class_User)
                                        End If
                                        If Not Socket.UserSocketList(MemberID).IsConnect Then
                                            Socket.UserSocketList(MemberID).Connect(Socket, MemberID)
                                        End If
                                    End With
                                End If
                            End If
                        Next

                        ' Two notice lines are written in mode 1: who opened the room, then the
                        ' total number of participants. With three peers the total reads 4,
                        ' because it counts the user too.
                        DialogForm.InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 대화방을 개설 했습니다.", 1)
                        DialogForm.InternalDisplayMessage("전체 " & DialogForm.DialogUserList.Count & " 명이 대화에 참여 합니다.", 1)

                        ' A group window can only show the user's own status, so its banner
                        ' appears only when the user is not Online.
                        If MyInfo.LoginState <> UserLoginStateType.LoginState_Online Then
                            Select Case MyInfo.LoginState
                                Case UserLoginStateType.LoginState_Leave
                                    StateText = "자리비움"
                                Case UserLoginStateType.LoginState_Busy
                                    StateText = "다른 작업 중"
                                Case UserLoginStateType.LoginState_Calling
                                    StateText = "통화 중"
                                Case UserLoginStateType.LoginState_Conferencing
                                    StateText = "회의 중"
                                Case UserLoginStateType.LoginState_Work
                                    StateText = "외근 중"
                                Case Else
                                    StateText = ""
                            End Select

                            DialogForm.UserOtherText.Text = "회원님은 현재 [" & StateText & "] 으로 설정되어 있습니다."
                            DialogForm.UserOther.Visible = True
                            DialogForm.UserOtherText.Visible = True
                            DialogForm.RichTextBox.Top = 43
                            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 46
                            DialogForm.UserOther.Refresh()
                            DialogForm.UserOtherText.Refresh()
                            DialogForm.UserOtherText.BringToFront()
                        Else
                            DialogForm.UserOther.Visible = False
                            DialogForm.UserOtherText.Visible = False
                            DialogForm.RichTextBox.Top = 3
                            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 6
                        End If

                        Application.DoEvents()
                        DialogForm.RichTextBox.ScrollToCaret()
                        DialogForm.WindowState = FormWindowState.Normal
                        ' Same order as the one-to-one windows: the files are passed after layout,
                        ' then the window is shown and activated.
                        If OpenFileDialogSelectCounter > 0 Then
                            DialogForm.InternalDisplayMessage(OpenFileDialog_FileNames, MessageType.SendFile)
                        End If
                        DialogForm.Show()
                        DialogForm.BringToFront()
                        DialogForm.Activate()
                    End If
                End If
            End If
        Catch ex As Exception
            If DialogID <> Guid.Empty AndAlso UserDialogList.ContainsKey(DialogID.ToString & "-" & MyInfo.LoginID) Then
                If Not DialogForm.Visible Then
                    UserDialogList.Remove(DialogID.ToString & "-" & MyInfo.LoginID)
                    DialogForm.Dispose()
                End If
            End If
            ShowMessageBox("코어 메신저", "대화창을 여는 중 오류가 발생 했습니다.", True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the plain IDs of all users under Node, each followed by ChrW(3). A group with no
    ''' eligible users returns "". The user's own ID is always skipped. Offline users are skipped
    ''' only when IsLogin is True.
    ''' </summary>
    Private Function GetChildrenList(ByVal Node As TreeNode, ByVal IsLogin As Boolean) As String
        Dim UserInfo As UserInfoType = New UserInfoType
        Dim ChildrenList As String = ""
        Dim ChildList As String = ""
        For Each ChildNode As TreeNode In Node.Nodes
            UserInfo = ChildNode.Tag
            ' Any child whose ID starts with "G" counts as a group. Its whole subtree is flattened
            ' into the same string, in tree order, ahead of later siblings.
            If Mid$(UserInfo.LoginID, 1, 1) = "G" Then

                'Child에서 그룹을 찾으며 다시 하위 메서드 호출후 반환값을 리스트에 추가
                ChildList = GetChildrenList(ChildNode, IsLogin)
                If ChildList.Length > 0 Then ChildrenList += ChildList
            Else
                If IsLogin Then

                    'Login 상태가 오프라인이면 제외
                    If UserInfo.LoginState <> UserLoginStateType.LoginState_Offline Then
                        'MyID 이면 제외
                        If Mid$(UserInfo.LoginID, 2) <> MyInfo.LoginID Then
                            ChildrenList += Mid$(UserInfo.LoginID, 2) & ChrW(3)
                        End If
                    End If
                Else
                    'MyID 이면 제외
                    If Mid$(UserInfo.LoginID, 2) <> MyInfo.LoginID Then
                        ChildrenList += Mid$(UserInfo.LoginID, 2) & ChrW(3)
                    End If
                End If
            End If
        Next
        Return ChildrenList
    End Function

    ''' <summary>
    ''' Builds the same ChrW(3)-terminated format as GetChildrenList, but only from the selected
    ''' nodes. Selected group nodes are ignored rather than expanded, so a selection that mixes
    ''' groups and users yields only the users.
    ''' </summary>
    Private Function GetSelectList(ByVal TreeView As ExtensionTreeview, ByVal IsLogin As Boolean) As String
        Dim UserInfo As UserInfoType = New UserInfoType
        Dim ChildrenList As String = ""

        For Each SelectNode As TreeNode In TreeView.SelectedNodes
            UserInfo = SelectNode.Tag
            If Mid$(UserInfo.LoginID, 1, 1) = "U" Then
                If IsLogin Then
                    'Login 상태가 오프라인이면 제외
                    If UserInfo.LoginState <> UserLoginStateType.LoginState_Offline Then
                        'MyID 이면 제외
                        If Mid$(UserInfo.LoginID, 2) <> MyInfo.LoginID Then
                            ChildrenList += Mid$(UserInfo.LoginID, 2) & ChrW(3)
                        End If
                    End If
                Else
                    'MyID 이면 제외
                    If Mid$(UserInfo.LoginID, 2) <> MyInfo.LoginID Then
                        ChildrenList += Mid$(UserInfo.LoginID, 2) & ChrW(3)
                    End If
                End If
            End If
        Next

        Return ChildrenList
    End Function

#End Region

#Region "쪽지 블럭"

    ''' <summary>
    ''' Handles the reply to a memo send. ResultCode "1" counts as success, and any other value
    ''' shows a send-failed message box.
    ''' </summary>
    Private Sub ResultSendMemoCheck(ByVal ResultCode As String, ByVal Data As String)
        Dim Field() As String = Split(Data, ChrW(2))

        If ResultCode = "1" Then      '성공

            ' After a success, something happens only when the memo box is open and its
            ' DisplayType is 2. In that case "BB" is sent over Socket.
            If Form_MemoBox.Visible Then
                With Form_MemoBox
                    If .DisplayType = 2 Then
                        .DisplayType = 2
                        Socket.SendData("BB")
                    End If
                End With
            End If

        Else

            ShowMessageBox("코어 메신저", "쪽지 전송 중 오류가 발생 했습니다.", True)

        End If

    End Sub

    ''' <summary>
    ''' Handles the reply to a memo delete. On "1" nothing is done, and any other code shows a
    ''' delete-failed message box.
    ''' </summary>
    Private Sub ResultMemoDelete(ByVal ResultCode As String, ByVal Data As String)

        If ResultCode = "1" Then      '성공

        Else
            ShowMessageBox("코어 메신저", "쪽지 삭제 중 오류가 발생 했습니다.", True)
        End If


    End Sub


#End Region

End Class
