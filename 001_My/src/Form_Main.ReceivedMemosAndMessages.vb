Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Collections.Generic
Imports DirectShowLib

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Winsock 프로그램 이벤트"
#Region "♬ Result함수들 ♬"
#Region "♬ ResultReceiveMemo ♬"
    ''' <summary>
    ''' Handles one incoming memo. Data is split on Chr(2), and these fields are read: 0 is the memo
    ''' GUID, 1 the sender ID, 3 the font descriptor, 4 the body and 5 a list of name and tag pairs.
    ''' The memo form is filled first. Then either a notification popup that is handed the form, or
    ''' the form itself, is shown, and only after that are the replies sent over Socket. Any
    ''' exception inside the Try, such as a bad font field, shows the error box, and the steps after
    ''' the failure, including the replies, are skipped.
    ''' </summary>
    Private Sub ResultReceiveMemo(ByVal ResultCode As String, ByVal Data As String) 'ReceiveMemo(MemoGuid, SendID, 0x03, MemoData1, 0x03, MemoData2)
        Dim Form_MemoReceive As New Form_MemoReceive
        Dim Temp_ActiveForm As Form = Nothing
        ' Chr(2) separates the top-level fields, and Chr(3) separates the sub-fields inside them.
        Dim Temp_Array() As String = Split(Data, Chr(2))
        ' Index 5 is read below, so at least six fields are needed. Data with five Chr(2)
        ' separators gives UBound 5 and passes; anything shorter is dropped without a message.
        If UBound(Temp_Array) < 5 Then Exit Sub
        ' Font descriptor: [0] is the family name, [1] the size, [2] the FontStyle as an integer
        ' and [3] the colour as a signed ARGB integer.
        Dim Temp_Array1() As String = Split(Temp_Array(3), Chr(3))
        ' A pair list made of only Chr(3) would split into two empty strings and add one blank
        ' row. As an empty string, Split returns one empty element instead, so UBound is 0 and the
        ' pair loop runs zero times.
        If Temp_Array(5) = Chr(3) Then Temp_Array(5) = ""
        Dim Temp_Array2() As String = Split(Temp_Array(5), Chr(3))
        Dim Temp_Info As UserInfoType
        Dim CurrentForm As Integer
        Try
            With Form_MemoReceive
                .MemoGuid = Temp_Array(0)
                .SenderID = Temp_Array(1)
                ' The sender info fetched here is reused for the popup text further down.
                Temp_Info = GetUserInfo(Temp_Array(1))
                .SenderIDLabel.Text = "[" + Temp_Info.Position + "] " + Temp_Info.LoginName
                .ReceiveTimeLabel.Text = Format(Now, "yyyy년MM월dd일 HH시mm분ss초")
                ' Val reads the leading number of the size text, so "10" gives 10 and text with no
                ' leading number gives 0. A size of 0 makes the Font constructor throw, which
                ' lands in the outer Catch. For example, Arial, 10, 1 gives Arial 10pt Bold,
                ' because FontStyle 1 is Bold.
                .MemoFont = New Font(Temp_Array1(0), CSng(Val(Temp_Array1(1))), CType(CInt(Temp_Array1(2)), FontStyle))
                .RichTextBox.Font = .MemoFont
                ' The top 8 bits of the integer are alpha. So 255 gives alpha 0 and blue 255, and
                ' an opaque colour needs the high byte set.
                .MemoColor = Color.FromArgb(Val(Temp_Array1(3)))
                .RichTextBox.ForeColor = .MemoColor
                Dim Temp_Array3() As String = Split(Temp_Array(4), Chr(3))
                ' Only the part of field 4 before its first Chr(3) is used. It is loaded as RTF,
                ' so text that is not valid RTF makes the setter throw into the outer Catch.
                .RichTextBox.Rtf = Temp_Array3(0)
                ' The counter shows the length of the raw RTF string, padded to four digits: 123
                ' characters read 0123/4000. Lengths above 9999 simply show more digits.
                .Label_Info.Text = Format(Temp_Array3(0).Length, "0000") + "/4000"
                Dim Textarray() As String = Split(Temp_Array3(0), vbCrLf)
                Textarray(0) = ": " + Textarray(0)
                ' Walks the pair list two entries at a time. The first entry of each pair becomes
                ' the item text with image index 0, and the second becomes its Tag. With a, x, b,
                ' y, UBound is 3 and Cnt takes 0 and 2. With five entries, Cnt still stops at 2,
                ' so the last unpaired entry is ignored.
                For Cnt As Integer = 0 To UBound(Temp_Array2) - 1 Step 2
                    Dim Temp_ListViewItem = .ListView.Items.Add(Temp_Array2(Cnt), 0)
                    Temp_ListViewItem.Tag = Temp_Array2(Cnt + 1)
                Next
            End With
            ' Receive type 0 shows only a notification popup holding the memo form, with
            ' MemoReceiveHideSecond converted to milliseconds (3 gives 3000). Any other value
            ' opens the memo window directly.
            If EnvironmentInfo.MemoReceiveType = 0 Then
                ShowDialogBox(알림창_쪽지, "쪽지알림", "[" + Temp_Info.Position + "] " + Temp_Info.LoginName + " 님에게서" + vbCrLf + "쪽지가 도착 했습니다.", Form_MemoReceive, False, EnvironmentInfo.MemoReceiveHideSecond * 1000, 0, "")
                ' Background mode returns at once, so the sound does not hold up the replies sent
                ' below.
                If EnvironmentInfo.AlarmWaveEffect = True Then My.Computer.Audio.Play(효과음_쪽지, AudioPlayMode.Background)
            Else
                Try
                    ' The window that has focus now is saved so focus can be handed back after the
                    ' memo window appears. If the call fails, CurrentForm stays 0.
                    CurrentForm = GetForegroundWindow()
                Catch
                End Try
                ' Setting Normal before Show means the memo window opens at its normal size.
                Form_MemoReceive.WindowState = FormWindowState.Normal
                Form_MemoReceive.Show()
                ' Each Win32 call has its own Try, so a failure in one does not skip the steps
                ' after it.
                Try : FlashWindow(Form_MemoReceive.Handle, 1) : Catch : End Try
                Form_MemoReceive.BringToFront()
                ' Gives focus back to the saved window: the memo window stays in front but does
                ' not take the user's typing.
                Try : SetForegroundWindow(CurrentForm) : Catch : End Try
            End If
            ' Sent on both display paths, only after the memo form has been built and shown.
            Socket.SendData("AA" + MyInfo.LoginID) 'ForderSendMemo
            ' The second request goes out only while the memo box is open with display type 1. A
            ' closed box, or any other display type, sends nothing more.
            If Form_MemoBox.Visible = True Then
                With Form_MemoBox
                    If .DisplayType = 1 Then Socket.SendData("BA")
                End With
            End If
        Catch
            ShowMessageBox("코어 메신저", "쪽지 수신 처리 중 오류가 발생 했습니다.", True)
        End Try
    End Sub
#End Region

#Region "♬ ResultReceiveMessage ♬"
    ''' <summary>
    ''' Routes one incoming chat message to a conversation window. Data is split on Chr(2): index 0
    ''' is the dialog GUID, 1 the sender ID, 2 the participant IDs joined by Chr(3), 3 the font
    ''' descriptor and 4 the message text. A window is looked up first by GUID, then by one-to-one
    ''' partner, and only when both fail is a new one created. IsSaveFlag records whether an earlier
    ''' step already delivered the message. SystemMessageType decides the font used and, for a new
    ''' one-to-one window, which popup is shown.
    ''' </summary>
    Private Sub ResultReceiveMessage(ByVal ResultCode As String, ByVal Data As String, ByVal SystemMessageType As Integer) 'ReceiveMessage(DialogGuid, SendID + 0x03 + MyID, 0x03, Message1, 0x03, Message2)
        Dim Temp_Dialog As Form_Dialog = Nothing
        Dim UserInfo As New UserInfoType, IsSaveFlag As Boolean = False
        Dim Temp_Font As Font
        Dim Temp_String1() As String = Split(Data, Chr(2))
        ' Index 4 is read, so at least five fields are needed; shorter data is ignored.
        If UBound(Temp_String1) < 4 Then Exit Sub
        Dim Temp_String() As String = Split(Temp_String1(3), Chr(3))
        ' Only result code 1 is handled. Any other code leaves the method without effect.
        Select Case ResultCode
            Case "1"
                Try
                    ' First choice: a window whose DialogGuid equals the incoming GUID, whether it
                    ' is one-to-one or a group.
                    For Each Temp_Dialog In UserDialogList.Values '그 사람과 나와 있었던 대화가 있는지 찾아봐 있으면...
                        If Temp_Dialog.DialogGuid = Temp_String1(0) Then
                            With Temp_Dialog
                                Dim Temp_Array() As String = Split(Temp_String1(2), Chr(3))
                                ' Participants are only added in this step, never removed, so a
                                ' known conversation can grow into a group but not shrink. Each
                                ' newly seen ID is registered in Socket.UserSocketList and
                                ' connected only if not already connected, so repeated messages do
                                ' not reconnect.
                                For Each Auth In Temp_Array
                                    If Auth.Length > 0 Then
                                        If .DialogUserList.ContainsKey(Auth) = False Then
                                            .DialogUserList.Add(Auth, Nothing)
                                            If Socket.UserSocketList.ContainsKey(Auth) = False Then
                                                Socket.UserSocketList.Add(Auth, New Class_User)
                                            End If
                                            If Socket.UserSocketList.Item(Auth).IsConnect = False Then
                                                Socket.UserSocketList.Item(Auth).Connect(Socket, Auth)
                                            End If
                                        End If
                                    End If
                                Next
                                ' The count includes every ID listed in field 2, the local one too
                                ' when it is there. Local user plus one sender is 2 and stays
                                ' one-to-one, while a third ID makes 3 and turns the window into a
                                ' group. Clearing DestinationID keeps a group from ever matching
                                ' the partner search in the next loop.
                                If .DialogUserList.Count > 2 Then
                                    .DialogType = 1
                                    .DestinationID = ""
                                    .DialogLabel.Text = "다중 대화방 입니다."
                                    .Text = "다중 대화방 입니다."
                                    .Label_Title.Text = .Text
                                    .PictureBox_UserInfo.Image = 대화창_다중대화방아이콘
                                    .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)
                                Else
                                    ' Only a window still of type 0 gets its one-to-one title
                                    ' refreshed. A window that already became a group keeps the
                                    ' group title.
                                    If .DialogType = 0 Then
                                        .DestinationID = Temp_String1(1)
                                        UserInfo = GetUserInfo(.DestinationID)
                                        ' With a nickname the title reads [Position] Name (Nick);
                                        ' without one, the part in parentheses is left out.
                                        If UserInfo.NickName.Length > 0 Then
                                            .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ")"
                                            .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ") 님과의 대화"
                                        Else
                                            .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName
                                            .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님과의 대화"
                                        End If
                                        .Label_Title.Text = .Text
                                    End If
                                End If
                                ' The dialog's timer is started before the message is added, in
                                ' all three steps.
                                Temp_Dialog.Timer.Start()
                                ' Type 0 is an ordinary chat line drawn in the sender's font and
                                ' colour from field 3. For example, family, 10, 1, 255 gives 10pt
                                ' Bold in colour 255. Types 1 to 4 all use the same fixed 9pt font
                                ' with colour 0, and any other type displays nothing.
                                If SystemMessageType = 0 Then
                                    Temp_Font = New Font(Temp_String(0), CSng(Val(Temp_String(1))), CType(CInt(Temp_String(2)), FontStyle))
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, Val(Temp_String(3)), SystemMessageType, False)
                                ElseIf SystemMessageType = 1 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                ElseIf SystemMessageType = 2 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                ElseIf SystemMessageType = 3 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                ElseIf SystemMessageType = 4 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                End If
                                ' Marks the message as delivered so both fallback steps are
                                ' skipped. Exit For stops at the first GUID match.
                                IsSaveFlag = True
                                Exit For
                            End With
                        End If
                    Next

                    If IsSaveFlag = False Then
                        ' Second choice: an existing window whose one-to-one partner is this
                        ' sender but whose GUID differs. Group windows have an empty DestinationID
                        ' and so never match here.
                        For Each Temp_Dialog In UserDialogList.Values '없는경우 그 사람과 나의 대화방이 있어 (다중대화방은 제외해야됌.)
                            If Temp_Dialog.DestinationID = Temp_String1(1) Then
                                ' The window is re-keyed: removed under its old GUID and added
                                ' under the new one, so the next message with this GUID is found
                                ' by the first loop. The Add cannot collide, because the first
                                ' loop found no window holding this GUID. The loop ends with Exit
                                ' For right after this change, so enumeration never continues over
                                ' the modified collection.
                                UserDialogList.Remove(Temp_Dialog.DialogGuid)
                                With Temp_Dialog
                                    .DialogGuid = Temp_String1(0)
                                    UserDialogList.Add(.DialogGuid, Temp_Dialog)
                                    Dim Temp_Array() As String = Split(Temp_String1(2), Chr(3))
                                    ' Field 2 replaces the participant list here rather than being
                                    ' merged into it. The local ID is kept in the list but never
                                    ' given a connection; only other users get a Class_User. Empty
                                    ' entries, such as the one a trailing Chr(3) produces, are
                                    ' skipped.
                                    .DialogUserList.Clear()
                                    For Each Auth In Temp_Array
                                        If Auth.Length > 0 Then
                                            If Auth = MyInfo.LoginID Then
                                                .DialogUserList.Add(Auth, Nothing)
                                            Else
                                                .DialogUserList.Add(Auth, Nothing)
                                                If Socket.UserSocketList.ContainsKey(Auth) = False Then
                                                    Socket.UserSocketList.Add(Auth, New Class_User)
                                                End If
                                                If Socket.UserSocketList.Item(Auth).IsConnect = False Then
                                                    Socket.UserSocketList.Item(Auth).Connect(Socket, Auth)
                                                End If
                                            End If
                                        End If
                                    Next
                                    ' The same two-versus-more rule as in the first step, applied
                                    ' to the rebuilt list.
                                    If .DialogUserList.Count > 2 Then
                                        .DialogType = 1
                                        .DestinationID = ""
                                        .DialogLabel.Text = "다중 대화방 입니다."
                                        .Text = "다중 대화방 입니다."
                                        .Label_Title.Text = .Text
                                        .PictureBox_UserInfo.Image = 대화창_다중대화방아이콘
                                        .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)
                                    Else
                                        If .DialogType = 0 Then
                                            .DestinationID = Temp_String1(1)
                                            UserInfo = GetUserInfo(.DestinationID)
                                            If UserInfo.NickName.Length > 0 Then
                                                .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ")"
                                                .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ") 님과의 대화"
                                            Else
                                                .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName
                                                .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님과의 대화"
                                            End If
                                            .Label_Title.Text = .Text
                                        End If
                                    End If
                                End With
                                ' The message is added only after the titles are updated, with the
                                ' same font choice by type as in the first step.
                                Temp_Dialog.Timer.Start()
                                If SystemMessageType = 0 Then
                                    Temp_Font = New Font(Temp_String(0), CSng(Val(Temp_String(1))), CType(CInt(Temp_String(2)), FontStyle))
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, Val(Temp_String(3)), SystemMessageType, False)
                                ElseIf SystemMessageType = 1 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                ElseIf SystemMessageType = 2 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                ElseIf SystemMessageType = 3 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                ElseIf SystemMessageType = 4 Then
                                    Temp_Font = New Font("굴림", 9)
                                    Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                                End If
                                IsSaveFlag = True
                                Exit For
                            End If
                        Next
                    End If

                    ' Third choice: nothing matched. A new window is created and registered under
                    ' the GUID before its participants are read, then titled either as a group or
                    ' as a one-to-one conversation.
                    If IsSaveFlag = False Then
                        Temp_Dialog = New Form_Dialog
                        With Temp_Dialog
                            .DialogGuid = Temp_String1(0)
                            ' StartNow is a 14-digit local timestamp, running from the year down
                            ' to the seconds.
                            .StartNow = Format(Now, "yyyyMMddHHmmss")
                            ' The sender is looked up before the branch so the group invitation
                            ' popup can name who sent it.
                            UserInfo = GetUserInfo(Temp_String1(1))
                            UserDialogList.Add(.DialogGuid, Temp_Dialog)
                            Dim Temp_Array() As String = Split(Temp_String1(2), Chr(3))
                            .DialogUserList.Clear()
                            For Each Auth In Temp_Array
                                If Auth.Length > 0 Then
                                    If Auth = MyInfo.LoginID Then
                                        .DialogUserList.Add(Auth, Nothing)
                                    Else
                                        .DialogUserList.Add(Auth, Nothing)
                                        If Socket.UserSocketList.ContainsKey(Auth) = False Then
                                            Socket.UserSocketList.Add(Auth, New Class_User)
                                        End If
                                        If Socket.UserSocketList.Item(Auth).IsConnect = False Then
                                            Socket.UserSocketList.Item(Auth).Connect(Socket, Auth)
                                        End If
                                    End If
                                End If
                            Next
                            ' A new group shows an invitation popup when dialog alarms are on.
                            ' With AlarmWindowHideFlag set, the configured seconds become
                            ' milliseconds (5 gives 5000); otherwise 0 is passed in their place.
                            If .DialogUserList.Count > 2 Then
                                .DialogType = 1
                                .DestinationID = ""
                                .DialogLabel.Text = "다중 대화방 입니다."
                                .Text = "다중 대화방 입니다."
                                .Label_Title.Text = .Text
                                .PictureBox_UserInfo.Image = 대화창_다중대화방아이콘
                                .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)
                                If EnvironmentInfo.DialogAlarm = True Then
                                    If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                        ShowDialogBox(알림창_초대, "대화초대", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "대화에 초대 했습니다.", Temp_Dialog, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                    Else
                                        ShowDialogBox(알림창_초대, "대화초대", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "대화에 초대 했습니다.", Temp_Dialog, False, 0, 0, "")
                                    End If
                                End If
                                ' A group has no single partner to describe, so only the local
                                ' user's own state is noted. Top 43 with Height minus 46 makes
                                ' room for the note above the text box, and Top 3 with Height
                                ' minus 6 removes it. Both end 3 pixels above the panel edge: a
                                ' 300-pixel panel gives 43 plus 254, or 3 plus 294, both ending at
                                ' 297.
                                If MyInfo.LoginState <> LoginStateType.온라인 Then
                                    Dim StateString As String
                                    Select Case MyInfo.LoginState
                                        Case LoginStateType.자리비움
                                            StateString = "자리비움"
                                        Case LoginStateType.다른_작업_중
                                            StateString = "다른 작업 중"
                                        Case LoginStateType.통화_중
                                            StateString = "통화 중"
                                        Case LoginStateType.회의_중
                                            StateString = "회의 중"
                                        Case LoginStateType.외근_중
                                            StateString = "외근 중"
                                        Case Else
                                            StateString = ""
                                    End Select
                                    .UserOtherText.Text = "회원님은 현재 [" + StateString + "] 으로 설정되어 있습니다."
                                    .UserOther.Visible = True
                                    .UserOtherText.Visible = True
                                    .RichTextBox.Top = 43
                                    .RichTextBox.Height = .CenterPanel.Height - 46
                                    .UserOther.Refresh()
                                    .UserOtherText.Refresh()
                                    .UserOtherText.BringToFront()
                                Else
                                    .UserOther.Visible = False
                                    .UserOtherText.Visible = False
                                    .RichTextBox.Top = 3
                                    .RichTextBox.Height = .CenterPanel.Height - 6
                                End If
                            Else
                                ' DestinationID records the sender, so a later message from this
                                ' person under another GUID is caught by the second loop.
                                .DestinationID = Temp_String1(1)
                                UserInfo = GetUserInfo(.DestinationID)
                                If UserInfo.NickName.Length > 0 Then
                                    .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ")"
                                    .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ") 님과의 대화"
                                Else
                                    .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName
                                    .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님과의 대화"
                                End If
                                .Label_Title.Text = .Text
                                If EnvironmentInfo.DialogAlarm = True Then
                                    ' The popup kind follows the message type. Any type other than
                                    ' 2, 3 or 4 shows the sender's name and the message text
                                    ' itself.
                                    If SystemMessageType = 2 Then '파일 전송
                                        If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                            ShowDialogBox(알림창_파일전송, "파일전송", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "파일을 전송 합니다.", Temp_Dialog, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                        Else
                                            ShowDialogBox(알림창_파일전송, "파일전송", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "파일을 전송 합니다.", Temp_Dialog, False, 0, 0, "")
                                        End If
                                    ElseIf SystemMessageType = 3 Then '원격제어
                                        If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                            ShowDialogBox(알림창_원격제어, "원격제어", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "원격제어를 요청 합니다.", Temp_Dialog, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                        Else
                                            ShowDialogBox(알림창_원격제어, "원격제어", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "원격제어를 요청 합니다.", Temp_Dialog, False, 0, 0, "")
                                        End If
                                    ElseIf SystemMessageType = 4 Then '화상채팅
                                        If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                            ShowDialogBox(알림창_화상채팅, "화상채팅", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "화상채팅을 요청 합니다.", Temp_Dialog, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                        Else
                                            ShowDialogBox(알림창_화상채팅, "화상채팅", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이" + vbCrLf + "화상채팅을 요청 합니다.", Temp_Dialog, False, 0, 0, "")
                                        End If
                                    Else
                                        If EnvironmentInfo.AlarmWindowHideFlag = True Then
                                            ShowDialogBox(알림창_대화하기, "대화하기", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님의 말." + vbCrLf + Temp_String1(4), Temp_Dialog, False, EnvironmentInfo.AlarmWindowHideSecond * 1000, 0, "")
                                        Else
                                            ShowDialogBox(알림창_대화하기, "대화하기", "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님의 말." + vbCrLf + Temp_String1(4), Temp_Dialog, False, 0, 0, "")
                                        End If
                                    End If
                                End If
                                ' Picks the partner's state icon and label. Online gives an empty
                                ' label, and an unlisted state leaves whatever image the picture
                                ' box already had.
                                Dim StateString As String
                                Select Case UserInfo.LoginState
                                    Case LoginStateType.오프라인
                                        StateString = "오프라인"
                                        .PictureBox_UserInfo.Image = 오프라인상태
                                    Case LoginStateType.온라인
                                        StateString = ""
                                        .PictureBox_UserInfo.Image = 온라인상태
                                    Case LoginStateType.자리비움
                                        StateString = "자리비움"
                                        .PictureBox_UserInfo.Image = 자리비움상태
                                    Case LoginStateType.다른_작업_중
                                        StateString = "다른 작업 중"
                                        .PictureBox_UserInfo.Image = 다른작업중상태
                                    Case LoginStateType.통화_중
                                        StateString = "통화 중"
                                        .PictureBox_UserInfo.Image = 통화중상태
                                    Case LoginStateType.회의_중
                                        StateString = "회의 중"
                                        .PictureBox_UserInfo.Image = 회의중상태
                                    Case LoginStateType.외근_중
                                        StateString = "외근 중"
                                        .PictureBox_UserInfo.Image = 외근중상태
                                    Case Else
                                        StateString = ""
                                End Select
                                ' The picture box is clipped to the shape of the chosen icon.
                                .PictureBox_UserInfo.Region = GetRegion(.PictureBox_UserInfo.Image, True)
                                ' IsSaveFlag takes a new meaning from here: True means the
                                ' partner's note has been written. For example, a partner who is
                                ' away and a local user in a meeting give two lines: the partner
                                ' line, then the local line after a line break.
                                If UserInfo.LoginState <> LoginStateType.온라인 Then
                                    .UserOtherText.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이 " + "[" + StateString + "] 이므로 응답하지 않을 수 있습니다."
                                    IsSaveFlag = True
                                Else
                                    .UserOtherText.Text = ""
                                    IsSaveFlag = False
                                End If
                                .UserOther.Refresh()
                                .UserOtherText.Refresh()
                                ' The local user's note is appended rather than assigned, so it
                                ' always follows any partner note.
                                If MyInfo.LoginState <> LoginStateType.온라인 Then
                                    Select Case MyInfo.LoginState
                                        Case LoginStateType.자리비움
                                            StateString = "자리비움"
                                        Case LoginStateType.다른_작업_중
                                            StateString = "다른 작업 중"
                                        Case LoginStateType.통화_중
                                            StateString = "통화 중"
                                        Case LoginStateType.회의_중
                                            StateString = "회의 중"
                                        Case LoginStateType.외근_중
                                            StateString = "외근 중"
                                        Case Else
                                            StateString = ""
                                    End Select
                                    If IsSaveFlag = True Then .UserOtherText.AppendText(vbCrLf)
                                    .UserOtherText.AppendText("회원님은 현재 [" + StateString + "] 으로 설정되어 있습니다.")
                                    .UserOther.Visible = True
                                    .UserOtherText.Visible = True
                                    .RichTextBox.Top = 43
                                    .RichTextBox.Height = .CenterPanel.Height - 46
                                    .UserOther.Refresh()
                                    .UserOtherText.Refresh()
                                    .UserOtherText.BringToFront()
                                Else
                                    ' When the local user is online, the note area shows only if
                                    ' the partner is not online. Otherwise it is hidden and the
                                    ' text box takes the full panel.
                                    If IsSaveFlag = True Then
                                        .UserOther.Visible = True
                                        .UserOtherText.Visible = True
                                        .RichTextBox.Top = 43
                                        .RichTextBox.Height = .CenterPanel.Height - 46
                                        .UserOtherText.BringToFront()
                                    Else
                                        .UserOther.Visible = False
                                        .UserOtherText.Visible = False
                                        .RichTextBox.Top = 3
                                        .RichTextBox.Height = .CenterPanel.Height - 6
                                    End If
                                End If
                            End If
                        End With
                        ' Lets pending window messages run before the text box is scrolled and the
                        ' form is shown.
                        Application.DoEvents()
                        Temp_Dialog.RichTextBox.ScrollToCaret()
                        ' The new window is shown and then minimized, and only after that is the
                        ' message added, so the message lands in a window that already exists but
                        ' stays minimized.
                        Temp_Dialog.Show()
                        Temp_Dialog.WindowState = FormWindowState.Minimized
                        ' The same font choice by type as in the two earlier steps. Any exception
                        ' in this whole case falls into the empty Catch, and the message is not
                        ' shown anywhere.
                        If SystemMessageType = 0 Then
                            Temp_Font = New Font(Temp_String(0), CSng(Val(Temp_String(1))), CType(CInt(Temp_String(2)), FontStyle))
                            Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, Val(Temp_String(3)), SystemMessageType, False)
                        ElseIf SystemMessageType = 1 Then
                            Temp_Font = New Font("굴림", 9)
                            Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                        ElseIf SystemMessageType = 2 Then
                            Temp_Font = New Font("굴림", 9)
                            Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                        ElseIf SystemMessageType = 3 Then
                            Temp_Font = New Font("굴림", 9)
                            Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                        ElseIf SystemMessageType = 4 Then
                            Temp_Font = New Font("굴림", 9)
                            Temp_Dialog.OutternalDisplayMessage(Temp_String1(1), Temp_String1(4), Temp_Font, 0, SystemMessageType, False)
                        End If
                    End If
                Catch
                End Try
        End Select
    End Sub
#End Region
#End Region
#End Region
End Class
