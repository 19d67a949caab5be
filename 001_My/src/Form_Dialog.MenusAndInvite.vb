Partial Class Form_Dialog
    Inherits System.Windows.Forms.Form

    '원격제어
    '화상채팅
    '창 상태

    ''' <summary>
    ''' Lets the user pick one or more files and hands their paths to InternalDisplayMessage as a
    ''' single SendFile message. Nothing is passed when no usable file was picked.
    ''' </summary>
    Private Sub MainMenu_파일보내기_Click(sender As Object, e As EventArgs) Handles MainMenu_파일보내기.Click
        ' Counts the usable files, so the message is only sent when at least one qualifies.
        Dim FileExist As Integer
        ' Each accepted path is appended followed by ChrW(3), so the string always ends with a
        ' separator.
        Dim SendFileInfo As String = ""
        Dim SendFile As String = ""
        ' The dialog is set up again on every click because the same OpenFileDialog instance is
        ' reused.
        With OpenFileDialog
            .Title = "파일" '대화상자 이름
            .Filter = "모든 파일 (*.*)|*.*" '파일 필터링
            .Multiselect = True '한꺼번에 여러 파일 선택하기 
        End With
        'OpenFileDialog 대화상자를 보여줍니다.
        If OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' SendFile is simply reused as the loop variable, so its empty initial value never
            ' matters.
            For Each SendFile In OpenFileDialog.FileNames
                ' Empty paths, paths that no longer exist and zero-byte files are skipped
                ' silently.
                If SendFile.Length > 0 Then
                    If My.Computer.FileSystem.FileExists(SendFile) Then
                        ' For example, picking a.txt of 10 bytes and b.txt of 0 bytes gives
                        ' FileExist = 1 and SendFileInfo = "a.txt" & ChrW(3).
                        If My.Computer.FileSystem.GetFileInfo(SendFile).Length > 0 Then
                            FileExist += 1
                            SendFileInfo &= SendFile & ChrW(3)
                        End If
                    End If
                End If
            Next
            ' If every picked file was rejected, nothing is shown and no message is produced.
            If FileExist > 0 Then
                InternalDisplayMessage(SendFileInfo, MessageType.SendFile)
            End If
        End If
        TextBox.Focus()
    End Sub
    ''' <summary>
    ''' Opens the shared settings form on its third tab. The Visible check keeps ShowDialog from
    ''' being called on a form that is already showing, which Windows Forms rejects.
    ''' </summary>
    Private Sub MainMenu_내대화명설정_Click(sender As Object, e As EventArgs) Handles MainMenu_내대화명설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(2)
            ' The nickname box is made the active control before the modal settings form opens, so
            ' it has focus while the form is shown.
            Form_Setting.ActiveControl = Form_Setting.MyNickNameText
            Form_Setting.ShowDialog(Me)
            TextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same as the nickname entry, but opens the settings form on its first tab.
    ''' </summary>
    Private Sub MainMenu_환경설정_Click(sender As Object, e As EventArgs) Handles MainMenu_환경설정.Click
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
            TextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The menu item's check mark is the single source of the on-top state. TopMost and
    ''' SetAlwaysOnTop are both driven from it after it is flipped.
    ''' </summary>
    Private Sub MainMenu_항상위_Click(sender As Object, e As EventArgs) Handles MainMenu_항상위.Click
        ' The check mark is toggled by hand, so this item does not need CheckOnClick. Enabling
        ' that as well would flip it twice.
        MainMenu_항상위.Checked = Not MainMenu_항상위.Checked
        If MainMenu_항상위.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        ' Passes the new state on after TopMost has already been applied to this window.
        SetAlwaysOnTop(MainMenu_항상위.Checked)
    End Sub

    ''' <summary>
    ''' The six status items differ only in the LoginStateType passed. The change itself is handled
    ''' by Form_Main.MyStateProcess, always with False as the second argument.
    ''' </summary>
    Private Sub MainMenu_온라인_Click(sender As Object, e As EventArgs) Handles MainMenu_온라인.Click
        Form_Main.MyStateProcess(LoginStateType.Online, False)
    End Sub

    Private Sub MainMenu_자리비움_Click(sender As Object, e As EventArgs) Handles MainMenu_자리비움.Click
        Form_Main.MyStateProcess(LoginStateType.Away, False)
    End Sub

    Private Sub MainMenu_다른작업중_Click(sender As Object, e As EventArgs) Handles MainMenu_다른작업중.Click
        Form_Main.MyStateProcess(LoginStateType.Work, False)
    End Sub

    Private Sub MainMenu_통화중_Click(sender As Object, e As EventArgs) Handles MainMenu_통화중.Click
        Form_Main.MyStateProcess(LoginStateType.Telephone, False)
    End Sub

    Private Sub MainMenu_회의중_Click(sender As Object, e As EventArgs) Handles MainMenu_회의중.Click
        Form_Main.MyStateProcess(LoginStateType.Meeting, False)
    End Sub

    Private Sub MainMenu_외근중_Click(sender As Object, e As EventArgs) Handles MainMenu_외근중.Click
        Form_Main.MyStateProcess(LoginStateType.OutOfOffice, False)
    End Sub

    ''' <summary>
    ''' On Ctrl+C, copies the selection, or the whole transcript when nothing is selected, to the
    ''' clipboard as Unicode text. Along the way it removes every token that starts with ChrW(1)
    ''' followed by a letter A to G, up to the next space.
    ''' </summary>
    Private Sub RichTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RichTextBox.KeyDown
        Dim Txt As String = ""
        Dim CopyText As String = ""
        Dim StartPosition As Integer
        Dim StartCode As String = ""

        ' Never changes, so every InStr search below starts at the beginning of the string.
        StartPosition = 1

        ' Any other key combination skips the copy, but the key is still marked as handled at the
        ' end of this method.
        If e.Control Then
            If e.KeyCode = Keys.C Then '컨트롤 + C 치는 순간 복사됨
                If RichTextBox.SelectedText = "" Then
                    Txt = RichTextBox.Text
                Else
                    Txt = RichTextBox.SelectedText
                End If

                Dim TempString As String
                ' Works line by line, so a token can never swallow text from the following line.
                Dim Lines() As String = Split(Txt, vbLf, -1, CompareMethod.Binary)
                For Each TempString In Lines

                    ' Rescans the current line from the start after each removal, always checking
                    ' for A first and then B through G, until no token remains.
                    Do While 1 = 1
                        ' For example, "Hi " & ChrW(1) & "A12 there" finds the tail ChrW(1) & "A12
                        ' there". The space is at position 5 of that tail, so the token is ChrW(1)
                        ' & "A12" and the line becomes "Hi  there", keeping both spaces.
                        If InStr(StartPosition, TempString, ChrW(1) & "A") > 0 Then
                            StartCode = Mid(TempString, InStr(StartPosition, TempString, ChrW(1) & "A")) '유니크코드 시작값을 찾고
                            ' The space that ends a token is not removed; only the characters
                            ' before it are. Replace removes every identical copy of the token in
                            ' the line at once.
                            If InStr(StartPosition, StartCode, " ") > 0 Then
                                '부분 시작값을 찾고 끝값을 찾아야 한다.
                                StartCode = Mid(StartCode, 1, InStr(StartPosition, StartCode, " ") - 1)
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                            Else
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                                ' With no space after it, the token runs to the end of the line,
                                ' so the whole tail is deleted and the scan restarts with the A
                                ' check.
                                Continue Do
                            End If
                            ' Restarts the scan with the A check, since the line has changed.
                            Continue Do
                        End If
                        ' The B to G blocks repeat the A logic exactly, differing only in the
                        ' letter searched for.
                        If InStr(StartPosition, TempString, ChrW(1) & "B") > 0 Then
                            StartCode = Mid(TempString, InStr(StartPosition, TempString, ChrW(1) & "B")) '유니크코드 시작값을 찾고
                            If InStr(StartPosition, StartCode, " ") > 0 Then
                                '부분 시작값을 찾고 끝값을 찾아야 한다.
                                StartCode = Mid(StartCode, 1, InStr(StartPosition, StartCode, " ") - 1)
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                            Else
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                                Continue Do
                            End If
                            Continue Do
                        End If
                        If InStr(StartPosition, TempString, ChrW(1) & "C") > 0 Then
                            StartCode = Mid(TempString, InStr(StartPosition, TempString, ChrW(1) & "C")) '유니크코드 시작값을 찾고
                            If InStr(StartPosition, StartCode, " ") > 0 Then
                                '부분 시작값을 찾고 끝값을 찾아야 한다.
                                StartCode = Mid(StartCode, 1, InStr(StartPosition, StartCode, " ") - 1)
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                            Else
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                                Continue Do
                            End If
                            Continue Do
                        End If
                        If InStr(StartPosition, TempString, ChrW(1) & "D") > 0 Then
                            StartCode = Mid(TempString, InStr(StartPosition, TempString, ChrW(1) & "D")) '유니크코드 시작값을 찾고
                            If InStr(StartPosition, StartCode, " ") > 0 Then
                                '부분 시작값을 찾고 끝값을 찾아야 한다.
                                StartCode = Mid(StartCode, 1, InStr(StartPosition, StartCode, " ") - 1)
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                            Else
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                                Continue Do
                            End If
                            Continue Do
                        End If
                        If InStr(StartPosition, TempString, ChrW(1) & "E") > 0 Then
                            StartCode = Mid(TempString, InStr(StartPosition, TempString, ChrW(1) & "E")) '유니크코드 시작값을 찾고
                            If InStr(StartPosition, StartCode, " ") > 0 Then
                                '부분 시작값을 찾고 끝값을 찾아야 한다.
                                StartCode = Mid(StartCode, 1, InStr(StartPosition, StartCode, " ") - 1)
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                            Else
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                                Continue Do
                            End If
                            Continue Do
                        End If
                        If InStr(StartPosition, TempString, ChrW(1) & "F") > 0 Then
                            StartCode = Mid(TempString, InStr(StartPosition, TempString, ChrW(1) & "F")) '유니크코드 시작값을 찾고
                            If InStr(StartPosition, StartCode, " ") > 0 Then
                                '부분 시작값을 찾고 끝값을 찾아야 한다.
                                StartCode = Mid(StartCode, 1, InStr(StartPosition, StartCode, " ") - 1)
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                            Else
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                                Continue Do
                            End If
                            Continue Do
                        End If
                        If InStr(StartPosition, TempString, ChrW(1) & "G") > 0 Then
                            StartCode = Mid(TempString, InStr(StartPosition, TempString, ChrW(1) & "G")) '유니크코드 시작값을 찾고
                            If InStr(StartPosition, StartCode, " ") > 0 Then
                                '부분 시작값을 찾고 끝값을 찾아야 한다.
                                StartCode = Mid(StartCode, 1, InStr(StartPosition, StartCode, " ") - 1)
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                            Else
                                '찾은 부분 시작값을 지워준다.
                                TempString = Replace(TempString, StartCode, "")
                                Exit Do
                            End If
                            Continue Do
                        Else
                            ' Reached only when none of the A to G markers remain in the line.
                            Exit Do
                        End If
                    Loop
                    ' Lines were split on vbLf but are rejoined with vbCrLf, so the clipboard text
                    ' uses Windows line breaks.
                    CopyText &= TempString & vbCrLf
                Next
                ' Removes the vbCrLf added after the last line. For example, lines "a" and "b"
                ' give "a" & vbCrLf & "b" & vbCrLf, which is trimmed to "a" & vbCrLf & "b".
                If Len(CopyText) > 0 Then
                    CopyText = Mid(CopyText, 1, Len(CopyText) - 2)
                End If
                ' SetText is skipped when the result is empty, so copying an empty transcript
                ' leaves the clipboard unchanged.
                If Len(CopyText) > 0 Then
                    Clipboard.SetText(CopyText, TextDataFormat.UnicodeText)
                End If
            End If
        End If
        ' Every key is marked handled, not just Ctrl+C, so the box does not process keystrokes
        ' itself. Together with the KeyUp and KeyPress handlers, typing cannot change the
        ' transcript, and the copy above replaces the box's own copy.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Keeps key releases from reaching the box, matching the handling in KeyDown.
    ''' </summary>
    Private Sub RichTextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles RichTextBox.KeyUp
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Blocks character input into the transcript box.
    ''' </summary>
    Private Sub RichTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RichTextBox.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Rebuilds the participant menu on every click and shows it just under DialogTitle. Each user
    ''' entry opens that user's profile through Profile_Button_Click.
    ''' </summary>
    Private Sub DialogTitle_Click(sender As Object, e As EventArgs) Handles DialogTitle.Click
        Dim TempString As String = ""
        Dim EventFunction As New EventHandler(AddressOf Profile_Button_Click)
        UserListMenu.Items.Clear()
        ' The header shows DialogUserList.Count, so its number always matches the entries listed
        ' below it.
        UserListMenu.Items.Add("전체 " & DialogUserList.Count & " 명이 대화에 참여 중 입니다.")
        UserListMenu.Items.Add("-")
        '대화방 사용자들을 볼 수 있어야지
        Dim ItemCount As Integer = 2 '항목은 3개 이상부터...첫번째 항목은 설명, 두번째는 구분선. 세번째부터....
        Dim MenuLocation As Point
        Dim UserInfo As UserInfoType
        ' Entries appear in the dictionary's key order. Each key is looked up again through
        ' GetUserInfo, so the shown state is current at click time.
        For Each Key As String In DialogUserList.Keys
            UserInfo = GetUserInfo(Key)
            ' Offline gets no suffix. Any state not listed keeps the suffix left over from the
            ' previous user, because TempString is not reset.
            Select Case UserInfo.LoginState
                Case LoginStateType.Offline
                    TempString = ""
                Case LoginStateType.Online
                    TempString = " [온라인]"
                Case LoginStateType.Away
                    TempString = " [자리비움]"
                Case LoginStateType.Work
                    TempString = " [다른 작업 중]"
                Case LoginStateType.Telephone
                    TempString = " [통화 중]"
                Case LoginStateType.Meeting
                    TempString = " [회의 중]"
                Case LoginStateType.OutOfOffice
                    TempString = " [외근 중]"
            End Select

            ' The icon index is LoginState + 2 into Form_Main.ImageList, so the order of that
            ' image list must follow LoginStateType with a shift of 2.
            UserListMenu.Items.Add("[" & UserInfo.Position & "] " & UserInfo.LoginName & TempString, Form_Main.ImageList.Images(UserInfo.LoginState + 2), EventFunction)
            UserListMenu.Items(ItemCount).ImageTransparentColor = Color.White
            ' The login ID stored in Tag is what identifies the user when the entry is clicked.
            UserListMenu.Items(ItemCount).Tag = UserInfo.LoginID
            UserListMenu.Items(ItemCount).ToolTipText = UserListMenu.Items(ItemCount).Text & " 의 프로필"
            ItemCount += 1
        Next

        ' Shows the menu at (2, 22) in DialogTitle's coordinates.
        MenuLocation.X = 2
        MenuLocation.Y = 22
        UserListMenu.Show(DialogTitle, MenuLocation)
    End Sub

    ''' <summary>
    ''' Lets the user pick the chat font and colour. It applies them to DisplayFont and DisplayColor
    ''' and stores them in EnvironmentInfo and the registry.
    ''' </summary>
    Private Sub PictureBox_글꼴_Click(sender As Object, e As EventArgs) Handles PictureBox_글꼴.Click
        Dim FontStyleInfo As Integer
        With FontDialog
            .AllowVerticalFonts = False
            .ShowColor = True
        End With
        If FontDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            DisplayFont = FontDialog.Font
            DisplayColor = FontDialog.Color
            ' The bit values match System.Drawing.FontStyle: Bold 1, Italic 2, Underline 4,
            ' Strikeout 8. For example, bold plus underline gives 1 Or 4 = 5.
            FontStyleInfo = IIf(DisplayFont.Bold, 1, 0) Or IIf(DisplayFont.Italic, 2, 0) Or IIf(DisplayFont.Strikeout, 8, 0) Or IIf(DisplayFont.Underline, 4, 0)
            ' Stored as name, size and style separated by ChrW(3). For example, a bold, underlined
            ' 10-point Arial gives "Arial" & ChrW(3) & "10" & ChrW(3) & "5".
            EnvironmentInfo.FontInfo = DisplayFont.Name & ChrW(3) & DisplayFont.Size & ChrW(3) & FontStyleInfo.ToString
            ' The colour is kept as its packed ARGB integer.
            EnvironmentInfo.FontColor = DisplayColor.ToArgb
            ' Both values are written only when the dialog returns OK. Cancelling leaves the
            ' in-memory and stored settings untouched.
            WriteRegKey("Software\Soltato\Core Messenger", "FontInfo", EnvironmentInfo.FontInfo)
            WriteRegKey("Software\Soltato\Core Messenger", "FontColor", EnvironmentInfo.FontColor)
        End If
        ' Under Mono without a window manager no control has the keys once a modal dialog has closed.
        TextBox.Focus()
    End Sub

    ''' <summary>
    ''' Invites users chosen in Form_UserList into this chat and turns it into a group chat once it
    ''' has more than two participants. DragInvite repeats the same steps for a list passed in
    ''' directly, so changes must be made to both.
    ''' </summary>
    Private Sub PictureBox_초대_Click(sender As Object, e As EventArgs) Handles PictureBox_초대.Click
        ' The six guards run in order and the first one that matches ends the method. Any active
        ' or pending remote control or video chat blocks invitations completely.
        If IsRemoteControl = True Then
            InternalDisplayMessage("원격제어중에는 초대할 수 없습니다.", MessageType.RemoteControlHelp)
            Exit Sub
        End If
        If IsRemoteControlRequest = True Then
            InternalDisplayMessage("원격제어 요청중에는 초대할 수 없습니다.", MessageType.RemoteControlHelp)
            Exit Sub
        End If
        If IsRemoteControlAccept = True Then
            InternalDisplayMessage("원격제어 허용 대기중에는 초대할 수 없습니다.", MessageType.RemoteControlHelp)
            Exit Sub
        End If
        If IsVideoAudio = True Then
            InternalDisplayMessage("화상채팅중에는 초대할 수 없습니다.", MessageType.VideoChatting)
            Exit Sub
        End If
        If IsVideoAudioRequest = True Then
            InternalDisplayMessage("화상채팅 요청중에는 초대할 수 없습니다.", MessageType.VideoChatting)
            Exit Sub
        End If
        If IsVideoAudioAccept = True Then
            InternalDisplayMessage("화상채팅 허용 대기중에는 초대할 수 없습니다.", MessageType.VideoChatting)
            Exit Sub
        End If
        ' Form_UserList is prepared with offline search on and no preselected users before it is
        ' shown.
        Form_UserList.IsOffLineFind = True
        Form_UserList.PreUserList = ""
        ' Modal, so MemoSendUserList is only read after the user has closed the picker.
        Form_UserList.ShowDialog(Me)
        TextBox.Focus()
        ' The picker's result is read from the shared MemoSendUserList, as IDs each followed by
        ' ChrW(3).
        Dim SendUserList As String() = Split(MemoSendUserList, ChrW(3))
        Dim UserInfo As UserInfoType
        ' Stops one short of the upper bound to skip the empty piece after the final separator.
        ' For example, "u1" & ChrW(3) & "u2" & ChrW(3) splits into three items, and only indexes 0
        ' and 1 are used. An empty list gives upper bound 0, so the loop does not run.
        For i As Integer = 0 To SendUserList.GetUpperBound(0) - 1
            UserInfo = GetUserInfo(SendUserList(i))
            ' Offline users are skipped without any notice.
            If UserInfo.LoginState = LoginStateType.Offline Then '접속한 사용자가 아니면
                Continue For
            End If
            ' Users already in the chat are skipped, so Add below never sees a duplicate key.
            If DialogUserList.ContainsKey(SendUserList(i)) Then '이미 대화에 참여중인 사용자이면
                Continue For
            End If
            ' The check runs before Add, so a user is still added when Count equals MaxDialogUser.
            ' The list can therefore reach MaxDialogUser + 1 entries.
            If DialogUserList.Count > MaxDialogUser Then '대화방의 정원이 다 찼으면
                ShowMessageBox("코어 메신저", "대화상대를 초대할 수 없습니다.\n동시에 대화할 수 있는 정원이 찼습니다.", True)
                ' The loop continues after a full room, so the message box appears once for each
                ' remaining selected user who passes the earlier checks.
                Continue For
            End If
            '대화상대 목록에 추가
            DialogUserList.Add(SendUserList(i), Nothing)
            ' Makes sure Form_Main.Socket.UserSocketList holds one Class_User per invited ID. An
            ' existing entry is reused rather than replaced.
            If Form_Main.Socket.UserSocketList.ContainsKey(SendUserList(i)) = False Then
                Form_Main.Socket.UserSocketList.Add(SendUserList(i), New Class_User)
            End If
            ' Connect is only called when the entry reports it is not connected, so an existing
            ' connection is left as it is.
            If Form_Main.Socket.UserSocketList(SendUserList(i)).IsConnect = False Then
                Form_Main.Socket.UserSocketList(SendUserList(i)).Connect(Form_Main.Socket, SendUserList(i))
            End If
            ' More than two entries turns the window into a group chat. Its title, label, caption
            ' and icon change, and DestinationID is cleared.
            If DialogUserList.Count > 2 Then
                '여기에서 대화방 정보를 변경해준다.
                DialogType = DialogTypeValue.MultiChat
                DestinationID = ""
                DialogLabel.Text = "다중 대화방 입니다."
                Me.Text = "다중 대화방 입니다"
                Label_Title.Text = Me.Text

                PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                ' The picture box's Region is recomputed from the new icon bitmap, so its shape
                ' follows the new image.
                PictureBox_UserInfo.Region = GetRegion(CType(PictureBox_UserInfo.Image, Bitmap), True)
            End If
            ' The inviter line shows the nickname in parentheses only when it is not empty. The
            ' invitee line below follows the same rule.
            If MyInfo.NickName.Length > 0 Then
                InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이", MessageType.Notice)
            Else
                InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이", MessageType.Notice)
            End If
            If UserInfo.NickName.Length > 0 Then
                InternalDisplayMessage("[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님을 대화에 초대 했습니다.", MessageType.Notice)
            Else
                InternalDisplayMessage("[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님을 대화에 초대 했습니다.", MessageType.Notice)
            End If
            ' The count notice is shown after every single invite, so inviting three users posts
            ' three count lines.
            InternalDisplayMessage("현재 " & DialogUserList.Count & " 명이 대화에 참여 중 입니다.", MessageType.Notice)
        Next

    End Sub

    ''' <summary>
    ''' Invites the users in UserList, a list of IDs each followed by ChrW(3), and applies the same
    ''' guards, filters and group-chat switch as PictureBox_초대_Click.
    ''' </summary>
    Private Sub DragInvite(ByVal UserList As String)
        If IsRemoteControl = True Then
            InternalDisplayMessage("원격제어중에는 초대할 수 없습니다.", MessageType.RemoteControlHelp)
            Exit Sub
        End If
        If IsRemoteControlRequest = True Then
            InternalDisplayMessage("원격제어 요청중에는 초대할 수 없습니다.", MessageType.RemoteControlHelp)
            Exit Sub
        End If
        If IsRemoteControlAccept = True Then
            InternalDisplayMessage("원격제어 허용 대기중에는 초대할 수 없습니다.", MessageType.RemoteControlHelp)
            Exit Sub
        End If
        If IsVideoAudio = True Then
            InternalDisplayMessage("화상채팅중에는 초대할 수 없습니다.", MessageType.VideoChatting)
            Exit Sub
        End If
        If IsVideoAudioRequest = True Then
            InternalDisplayMessage("화상채팅 요청중에는 초대할 수 없습니다.", MessageType.VideoChatting)
            Exit Sub
        End If
        If IsVideoAudioAccept = True Then
            InternalDisplayMessage("화상채팅 허용 대기중에는 초대할 수 없습니다.", MessageType.VideoChatting)
            Exit Sub
        End If
        ' As in the picker path, the trailing ChrW(3) leaves an empty last item, which the loop
        ' bound skips.
        Dim SendUserList As String() = Split(UserList, ChrW(3))
        Dim UserInfo As UserInfoType
        ' Offline, duplicate and over-capacity users are handled exactly as in
        ' PictureBox_초대_Click.
        For i As Integer = 0 To SendUserList.GetUpperBound(0) - 1
            UserInfo = GetUserInfo(SendUserList(i))
            If UserInfo.LoginState = LoginStateType.Offline Then '접속한 사용자가 아니면
                Continue For
            End If
            If DialogUserList.ContainsKey(SendUserList(i)) Then '이미 대화에 참여중인 사용자이면
                Continue For
            End If
            If DialogUserList.Count > MaxDialogUser Then '대화방의 정원이 다 찼으면
                ShowMessageBox("코어 메신저", "대화상대를 초대할 수 없습니다.\n동시에 대화할 수 있는 정원이 찼습니다.", True)
                Continue For
            End If
            '대화상대 목록에 추가
            DialogUserList.Add(SendUserList(i), Nothing)
            If Form_Main.Socket.UserSocketList.ContainsKey(SendUserList(i)) = False Then
                Form_Main.Socket.UserSocketList.Add(SendUserList(i), New Class_User)
            End If
            If Form_Main.Socket.UserSocketList(SendUserList(i)).IsConnect = False Then
                Form_Main.Socket.UserSocketList(SendUserList(i)).Connect(Form_Main.Socket, SendUserList(i))
            End If
            ' The same switch to a group chat as in the picker path happens here once Count
            ' exceeds 2.
            If DialogUserList.Count > 2 Then
                '여기에서 대화방 정보를 변경해준다.
                DialogType = DialogTypeValue.MultiChat
                DestinationID = ""
                DialogLabel.Text = "다중 대화방 입니다."
                Me.Text = "다중 대화방 입니다"
                Label_Title.Text = Me.Text
                PictureBox_UserInfo.Image = Resource_Messenger.대화창_다중대화방아이콘
                PictureBox_UserInfo.Region = GetRegion(CType(PictureBox_UserInfo.Image, Bitmap), True)
            End If
            If MyInfo.NickName.Length > 0 Then
                InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이", MessageType.Notice)
            Else
                InternalDisplayMessage("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이", MessageType.Notice)
            End If
            If UserInfo.NickName.Length > 0 Then
                InternalDisplayMessage("[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님을 대화에 초대 했습니다.", MessageType.Notice)
            Else
                InternalDisplayMessage("[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님을 대화에 초대 했습니다.", MessageType.Notice)
            End If
            InternalDisplayMessage("현재 " & DialogUserList.Count & " 명이 대화에 참여 중 입니다.", MessageType.Notice)
        Next

    End Sub

    ''' <summary>
    ''' The link labels below just forward to the matching picture-box or title handlers, so each
    ''' action has one implementation.
    ''' </summary>
    Private Sub LinkLabel_글꼴_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_글꼴.LinkClicked
        PictureBox_글꼴_Click(sender, e)
    End Sub

    Private Sub LinkLabel_초대_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_초대.LinkClicked
        PictureBox_초대_Click(sender, e)
    End Sub

    Private Sub LinkLabel_파일_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_파일.LinkClicked
        PictureBox_파일_Click(sender, e)
    End Sub

    Private Sub LinkLabel_대화상대_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_대화상대.LinkClicked
        DialogTitle_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Double-clicking the title toggles maximize through the same handler as the maximize button,
    ''' so its image, tooltip and WindowFormState stay in step.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(sender As Object, e As EventArgs) Handles Label_Title.DoubleClick

        PictureBox_Max_MouseUp(sender, e)

    End Sub

    ''' <summary>
    ''' Dragging with the left button held moves the borderless window through ControlDrag.
    ''' PictureBox_Title behaves the same way.
    ''' </summary>
    Private Sub Label_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles Label_Title.MouseMove

        If e.Button = MouseButtons.Left Then
            ControlDrag(Me.Handle) '폼 컨트롤
        End If

    End Sub

    Private Sub PictureBox_Title_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Title.DoubleClick

        PictureBox_Max_MouseUp(sender, e)

    End Sub

    Private Sub PictureBox_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_Title.MouseMove

        If e.Button = MouseButtons.Left Then
            ControlDrag(Me.Handle) '폼 컨트롤
        End If

    End Sub

    ''' <summary>
    ''' The 1, 2 and 3 images are used for the leave, hover and pressed states, following the
    ''' handlers for this button and for PictureBox_Min and PictureBox_Max.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseDown

        PictureBox_Close.Image = Resource_Messenger.닫기3

    End Sub

    Private Sub PictureBox_Close_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseHover

        PictureBox_Close.Image = Resource_Messenger.닫기2

    End Sub

    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseLeave

        PictureBox_Close.Image = Resource_Messenger.닫기1

    End Sub

    ''' <summary>
    ''' The image is reset before Close, so it is already back to its normal state if closing is
    ''' cancelled.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseUp

        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()

    End Sub

    ''' <summary>
    ''' Dragging the resize grip with the left button held resizes the window through ControlResize.
    ''' </summary>
    Private Sub PictureBox_Resize_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Min_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Min.MouseDown

        PictureBox_Min.Image = Resource_Messenger.최소화3

    End Sub

    Private Sub PictureBox_Min_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseHover

        PictureBox_Min.Image = Resource_Messenger.최소화2

    End Sub

    Private Sub PictureBox_Min_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Min.MouseLeave

        PictureBox_Min.Image = Resource_Messenger.최소화1

    End Sub

    Private Sub PictureBox_Min_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Min.MouseUp

        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized

    End Sub

    ''' <summary>
    ''' WindowFormState picks between the 이전크기 and 최대화 image sets. True means this button last
    ''' maximized the window.
    ''' </summary>
    Private Sub PictureBox_Max_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Max.MouseDown

        ' The same True/False choice between image sets repeats in MouseHover and MouseLeave.
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If

    End Sub

    Private Sub PictureBox_Max_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Max.MouseHover

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If

    End Sub

    Private Sub PictureBox_Max_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Max.MouseLeave

        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If

    End Sub

    ''' <summary>
    ''' Toggles between Normal and Maximized and keeps the image, tooltip and WindowFormState in
    ''' step. Minimizing does not change WindowFormState, so a window minimized while maximized
    ''' still shows the restore images.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Max.MouseUp

        ' When True, the window is restored to Normal and the button goes back to the 최대화 image
        ' with the "크게" tooltip.
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            Me.ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            Me.ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If

    End Sub

End Class
