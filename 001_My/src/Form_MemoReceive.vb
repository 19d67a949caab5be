''' <summary>
''' Shows one received memo and handles everything the user can do with it. Load adds the window to
''' MemoReceiveList, sends the read notice when ReadCheck is zero, and shows the download link only
''' when ListView holds attachments; FormClosing removes the window again. A download is a chain of
''' requests and replies. LinkLabel6_LinkClicked builds MemoFileList and asks for the first chunk.
''' Each server reply goes to FileDataWrite, which writes it, moves the two bars and asks for the
''' next chunk or the next file. Reply, forward, delete, profile and chat each send a socket message
''' or open another form, and the icons call the matching link handlers.
''' </summary>
Public Class Form_MemoReceive

    ''' <summary>
    ''' Adds two bits to the window style and the class style that the base form supplies; using Or
    ''' keeps every bit the base class has already set.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams

        Get
            'Get 프로퍼티로 지정
            Dim x As CreateParams = MyBase.CreateParams
            x.Style = x.Style Or &H20000
            x.ClassStyle = x.ClassStyle Or 8
            Return x
        End Get
    End Property


    ''' <summary>
    ''' Before the window goes, sends a BJ2 message with the memo GUID and file name for every file
    ''' index from 1 up to MemoFileIndex. Nothing is sent if no download was started, because the
    ''' index is then 0. Any exception ends the loop silently and closing carries on; the form then
    ''' leaves MemoReceiveList and is disposed.
    ''' </summary>
    Private Sub MemoReceive_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim LoopCount As Integer
        Dim SendString As String


        Try
            For LoopCount = 1 To MemoFileIndex
                SendString = "BJ2" & Chr(2) & MemoGuid & Chr(2) & MemoFileList(LoopCount).FileName
                Form_Main.Socket.SendData(SendString)
                Application.DoEvents()
            Next LoopCount
        Catch ex As Exception
        End Try

        Try
            If MemoFileIndex >= 1 AndAlso MemoFileIndex <= UBound(MemoFileList) AndAlso MemoFileList(MemoFileIndex).FileStream IsNot Nothing Then
                MemoFileList(MemoFileIndex).FileStream.Close()
                MemoFileList(MemoFileIndex).FileStream = Nothing
            End If
        Catch ex As Exception
        End Try

        Try
            MemoReceiveList.Remove(Me)
        Catch ex As Exception
        End Try

        ReduceMemory()

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so Escape reaches this handler even when a child control has
    ''' focus. Close then runs the FormClosing cleanup.
    ''' </summary>
    Private Sub Form_MemoReceive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub MemoReceive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim NowString As String = ""
        Dim LoopCount As Integer


        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        ' Reparenting the title label onto the title-bar picture lets the bar image show through
        ' its transparent background. Its location (26, 7) is now relative to the picture, which
        ' sits at (0, 0), so the label stays in place.
        Me.Label_Title.Parent = Me.PictureBox_Title

        Me.PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)
        Me.Icon1.Region = GetRegion(Icon1.Image, True)
        Me.Icon2.Region = GetRegion(Icon2.Image, True)
        Me.Icon3.Region = GetRegion(Icon3.Image, True)
        Me.Icon4.Region = GetRegion(Icon4.Image, True)
        Me.Icon5.Region = GetRegion(Icon5.Image, True)

        Try
            FlashWindow(Me.Handle, 1)
        Catch ex As Exception
        End Try

        MemoReceiveList.Add(Me)

        ' ReadCheck is an Integer, so False compares as 0: only a memo with ReadCheck 0 triggers
        ' the read notice.
        If ReadCheck = False Then
            MemoReadOk()
        End If

        ' With no attachments the download link and icon are hidden; otherwise the link's tooltip
        ' lists every attachment name, one per line.
        If ListView.Items.Count = 0 Then
            LinkLabel6.Visible = False
            PictureBox_Download.Visible = False
        Else
            For LoopCount = 0 To ListView.Items.Count - 1
                NowString = NowString & ListView.Items(LoopCount).Text & vbCrLf
            Next LoopCount
            ' Mid drops the trailing CrLf: for items a.txt and b.doc the 14-character string a.txt
            ' CrLf b.doc CrLf is cut to its first 12 characters.
            NowString = Mid(NowString, 1, NowString.Length - 2)
            ToolTip1.SetToolTip(LinkLabel6, NowString)
            LinkLabel6.Visible = True
            PictureBox_Download.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' MemoGuid goes into every server message this form sends; SenderID is the target of reply,
    ''' profile and chat.
    ''' </summary>
    Public MemoGuid As String
    Public SenderID As String
    Public MemoFont As Font
    Public MemoColor As Color
    Public ReadCheck As Integer

    ''' <summary>
    ''' Position in MemoFileList of the file being downloaded, counted from 1. It is 0 before any
    ''' download and one past UBound once all files are done.
    ''' </summary>
    Private MemoFileIndex As Integer
    ''' <summary>
    ''' Sized ListView.Items.Count + 1 so that files occupy indexes 1 to Count; index 0 is never
    ''' filled.
    ''' </summary>
    Private MemoFileList() As FileGetInfoType
    ''' <summary>
    ''' True while a download runs; it stops a second click from rebuilding MemoFileList in the
    ''' middle of a transfer.
    ''' </summary>
    Private MemoDownFlag As Boolean

    ''' <summary>
    ''' True while the custom max button has maximized the window; it decides which image set and
    ''' tooltip the button shows.
    ''' </summary>
    Private WindowFormState As Boolean = False


    ''' <summary>
    ''' Tells the server the memo has been received. When the memo box is open in display type 1, it
    ''' also sends BA.
    ''' </summary>
    Public Sub MemoReadOk()
        Dim SendString As String

        SendString = "AW" & MemoGuid

        Form_Main.Socket.SendData(SendString)


        'AW : 서버코드 27번 - 쪽지를 받았습니다 (AW + 쪽지GUID)

        Application.DoEvents()

        If My.Forms.Form_MemoBox.Visible = True Then
            If My.Forms.Form_MemoBox.DisplayType = 1 Then
                SendString = "BA"
                Form_Main.Socket.SendData(SendString)
            End If
        End If


    End Sub


    ''' <summary>
    ''' Handles one server reply for the file at MemoFileIndex. ResultCode 2 marks the file
    ''' finished, and 3 also closes and deletes its partial file; any other code carries a chunk.
    ''' When the file's offset reaches its size, the next file is opened and requested, or the
    ''' download ends. Otherwise the next chunk is requested from the new offset, so each reply
    ''' causes exactly one new request.
    ''' </summary>
    Public Sub FileDataWrite(ByVal ResultCode As String, ByVal Data As String)
        Dim ResultSplit() As String
        Dim FileData() As Byte
        Dim BodySplit() As String
        Dim SendString As String
        Dim FilePath As String


        ' ResultCode is a String, and comparing it with 2 converts it to a number; a code that is
        ' not numeric makes the comparison throw.
        If ResultCode = 2 Then
            MemoFileList(MemoFileIndex).FileOffset = MemoFileList(MemoFileIndex).FileSize
            Me.PictureBox_ClipboardProgress1.Left = 0
        ElseIf ResultCode = 3 Then

            MemoFileList(MemoFileIndex).FileOffset = MemoFileList(MemoFileIndex).FileSize
            MemoFileList(MemoFileIndex).FileStream.Close()
            ' The stream is closed first so that its file can be deleted by name.
            My.Computer.FileSystem.DeleteFile(MemoFileList(MemoFileIndex).FileStream.Name)

            Me.PictureBox_ClipboardProgress1.Left = 0

        Else

            ' A chunk reply is split on Chr(2). Its third field holds the write offset and the
            ' Base64 payload, separated by Chr(3).
            ResultSplit = Split(Data, Chr(2))
            BodySplit = Split(ResultSplit(2), Chr(3))

            FileData = Convert.FromBase64String(BodySplit(1))

            ' Seeking to the offset the server sent, rather than appending, places each chunk at
            ' its own position in the file.
            MemoFileList(MemoFileIndex).FileStream.Seek(BodySplit(0), System.IO.SeekOrigin.Begin)
            MemoFileList(MemoFileIndex).FileStream.Write(FileData, 0, FileData.Length)
            MemoFileList(MemoFileIndex).FileOffset += FileData.Length

            ' A FileSize of 0 counts as False here, which avoids dividing by zero and shows the
            ' bar full.
            If MemoFileList(MemoFileIndex).FileSize Then
                ' The 80-pixel bar slides inside an 80-pixel panel, with Left = offset / size * 80
                ' - 80. For 500 of 2000 bytes this gives 0.25 * 80 - 80 = -60, so 20 pixels show;
                ' Left 0 is full.
                Me.PictureBox_ClipboardProgress1.Left = MemoFileList(MemoFileIndex).FileOffset / MemoFileList(MemoFileIndex).FileSize * 80 - 80
            Else
                Me.PictureBox_ClipboardProgress1.Left = 0
            End If

        End If

        ' Shared completion check for all three kinds of result code; it also runs right after
        ' codes 2 and 3 set the offset to the size.
        If MemoFileList(MemoFileIndex).FileOffset >= MemoFileList(MemoFileIndex).FileSize Then
            MemoFileList(MemoFileIndex).FileStream.Close()
            MemoFileList(MemoFileIndex).FileStream = Nothing
            MemoFileIndex = MemoFileIndex + 1

            If MemoFileIndex <= UBound(MemoFileList) Then

                Me.Label_File.Text = MemoFileList(MemoFileIndex).FileName

                Me.PictureBox_ClipboardProgress1.Left = 0
                ' The second bar shows position in the file list: (index + 1) / (count + 1) * 80 -
                ' 80. With three files MemoFileList.Length is 4, so file 2 gives 3 / 4 * 80 - 80 =
                ' -20, and the last file fills the bar.
                Me.PictureBox_ClipboardProgress2.Left = (MemoFileIndex + 1) / MemoFileList.Length * 80 - 80

                ' The BJ1 message names the new file before its stream is opened and its first
                ' chunk is requested with BK.
                SendString = "BJ1" & Chr(2) & MemoGuid & Chr(2) & MemoFileList(MemoFileIndex).FileName
                Form_Main.Socket.SendData(SendString)

                '파일이 이미 존재할 경우 변경하여 파일을 만듬

                FilePath = GetReceiveFilePath(MemoFileList(MemoFileIndex).FileName)

                ' The extension test looks at FileName, because the receive folder in FilePath
                ' may contain a dot of its own. A taken name gets a timestamp before
                ' its extension, so report.txt becomes report (yyyyMMddHHmmss).txt; a name without
                ' a dot gets the stamp at the end.
                If My.Computer.FileSystem.FileExists(FilePath) = True Then
                    If InStrRev(MemoFileList(MemoFileIndex).FileName, ".") > 0 Then
                        FilePath = Mid(FilePath, 1, InStrRev(FilePath, ".") - 1) & " (" & Format(Now, "yyyyMMddHHmmss") & ")" & Mid(FilePath, InStrRev(FilePath, "."))
                    Else
                        FilePath = FilePath & " (" & Format(Now, "yyyyMMddHHmmss") & ")"
                    End If
                End If

                ' FileMode.Create truncates any file already at the final path;
                ' FileShare.ReadWrite lets other handles open the file while it is being written.
                MemoFileList(MemoFileIndex).FileStream = New System.IO.FileStream(FilePath, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite)

                ' BK carries the GUID, the file name and the byte offset to read from, which is 0
                ' for a new file.
                SendString = "BK" & MemoGuid & Chr(2) & MemoFileList(MemoFileIndex).FileName & Chr(2) & MemoFileList(MemoFileIndex).FileOffset.ToString
                Form_Main.Socket.SendData(SendString)

            Else
                '모든 파일을 가져왔을때
                Me.Panel1.Visible = False
                ' Clearing the flag and re-enabling the bottom bar and link lets the user start
                ' another download or use the other actions.
                MemoDownFlag = False
                Me.Panel2.Enabled = True
                Me.LinkLabel6.Enabled = True
                Me.PictureBox_Download.Enabled = True
                '모든 파일을 가져왔습니다 - 첨부 파일 다운로드를 완료 했습니다.
                ShowMessageBox("코어 메신저", "첨부 파일 다운로드를 완료 했습니다.", True)
                Exit Sub
            End If
        Else
            ' The file is not finished yet, so the next chunk is requested from the updated
            ' offset.
            SendString = "BK" & MemoGuid & Chr(2) & MemoFileList(MemoFileIndex).FileName & Chr(2) & MemoFileList(MemoFileIndex).FileOffset.ToString
            Form_Main.Socket.SendData(SendString)
        End If

    End Sub

    ''' <summary>
    ''' Keeps only the file-name part of the server-supplied name, so any directory in it is
    ''' dropped. The name is then joined to the receive folder.
    ''' </summary>
    Private Function GetReceiveFilePath(ByVal FileName As String) As String
        Return System.IO.Path.Combine(EnvironmentInfo.FileReceivePath, System.IO.Path.GetFileName(FileName))
    End Function

    ''' <summary>
    ''' Opens a link clicked in the memo text with Process.Start; any failure to start it is
    ''' ignored.
    ''' </summary>
    Private Sub RichTextBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox.LinkClicked

        Try
            Process.Start(e.LinkText)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A reply to a memo whose sender is the logged-in user is refused; otherwise ShowMemoSend
    ''' opens a memo addressed to the sender.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        If Me.SenderID = MyInfo.LoginID Then
            '내 자신에게는 회신할 수 없습니다.
            ShowMessageBox("코어 메신저", "내 자신에게는 회신할 수 없습니다.", True)
            Exit Sub
        End If

        ShowMemoSend(Me.SenderID)

    End Sub

    ''' <summary>
    ''' Opens Form_MemoSend as a read-only forward of this memo. The text, attachments and GUID are
    ''' copied over, and several of the new form's controls are disabled.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim MemoSendForm As New Form_MemoSend
        Dim RelayFileInfo As String
        Dim Item1 As ListViewItem
        Dim Item2 As ListViewItem


        RelayFileInfo = ""

        For Each Item1 In Me.ListView.Items
            ' RelayFileInfo lists each attachment as name, Chr(3), size, Chr(3), using only the
            ' text after the last backslash. For example, an item C:\a\x.txt with Tag 100 adds
            ' x.txt, Chr(3), 100, Chr(3).
            RelayFileInfo = RelayFileInfo & Mid(Item1.Text, InStrRev(Item1.Text, "\") + 1) & Chr(3) & Item1.Tag & Chr(3)
        Next

        With MemoSendForm

            .MemoGuID = Me.MemoGuid
            '- 아이디
            .SenderID = Me.SenderID
            '- 파일 정보
            .RelayFileInfo = RelayFileInfo

            .Text = "쪽지 전달"

            For Each Item2 In ListView.Items
                ' Clones are added because a ListViewItem can belong to only one ListView at a
                ' time.
                .ListView.Items.Add(Item2.Clone)
            Next

            .Icon1.Enabled = False
            .Icon2.Enabled = False
            .LinkLabel1.Enabled = False
            .LinkLabel2.Enabled = False

            .RichTextBox.ReadOnly = True
            .RichTextBox.Font = RichTextBox.Font
            .RichTextBox.ForeColor = RichTextBox.ForeColor
            ' Copying Rtf keeps the memo's formatting, not just its plain text.
            .RichTextBox.Rtf = GetRtf(RichTextBox)
            .ToolTip1.SetToolTip(.ListView, "")

            .ReadOnlyFlag = True
            .ListView.ContextMenuStrip = Nothing
            .ReceiveCheck.Enabled = False

            .WindowState = FormWindowState.Normal

            Dim UserArray() As String

            UserArray = Split("", Chr(3))

            .MemoUserList = UserArray

            .Show()
            .Activate()

        End With

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sends BC for display type 2 and AX for any other type. When the
    ''' memo box is open it also sends BA for type 1 and BB otherwise. Close then runs the usual
    ''' FormClosing cleanup.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim SendString As String

        '삭제할 경우 질문 - 쪽지를 삭제합니다.

        If ShowQuestionBox("코어 메신저", "쪽지를 삭제합니다.", False) = False Then Exit Sub

        If My.Forms.Form_MemoBox.DisplayType = 1 Then

            '전송코드 25번 - 받은 쪽지를 쪽지함에서 삭제합니다. ( 클라이언트 : AX + 쪽지GUID)

            SendString = "AX" + MemoGuid

        ElseIf My.Forms.Form_MemoBox.DisplayType = 2 Then

            '전송코드 31번 - 보낸 쪽지를 쪽지함에서 삭제합니다. ( 클라이언트 : BC + 쪽지GUID)

            SendString = "BC" + MemoGuid

        Else

            SendString = "AX" + MemoGuid

        End If

        Form_Main.Socket.SendData(SendString)
        Application.DoEvents()

        If My.Forms.Form_MemoBox.Visible = True Then
            With My.Forms.Form_MemoBox
                If .DisplayType = 1 Then
                    Form_Main.Socket.SendData("BA")
                Else
                    Form_Main.Socket.SendData("BB")
                End If
            End With
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only sends the profile request for SenderID; this method displays nothing itself.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim SendString As String

        SendString = "AT" + SenderID

        Form_Main.Socket.SendData(SendString)

        '전송코드 20번 - 내가 알고 있는 사용자의 회원정보를 요청합니다. (클라이언트 : AT + 로그인아이디)

    End Sub

    ''' <summary>
    ''' Opens or reuses a one-to-one chat with the sender. An offline sender, or one matching the
    ''' user's own ID, ends the method without opening a window. An existing Form_Dialog with the
    ''' same DestinationID is restored and focused. Otherwise a new one gets a key made of a fresh
    ''' GUID plus the user's login ID, and a user connection is made if none is connected. The
    ''' title, status icon and notices are filled in before the form is shown.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim UserInfo As UserInfoType
        Dim DialogForm As Form_Dialog
        Dim DialogCheck As Boolean
        Dim ChangeText As String
        Dim NewGuid As System.Guid
        Dim IsOther As Boolean


        ' From here on, UserInfo.LoginID is always used from its second character onward, through
        ' Mid(..., 2). This applies to the comparison with MyInfo.LoginID, the destination ID and
        ' the socket key.
        UserInfo = GetUserInfo(SenderID)

        If UserInfo.LoginState = LoginStateType.OfflineState Then

            Exit Sub

        ElseIf Mid(UserInfo.LoginID, 2) = MyInfo.LoginID Then
            Exit Sub
        End If

        For Each DialogForm In UserDialogList.Values

            If DialogForm.DestinationID = Mid(UserInfo.LoginID, 2) Then
                DialogForm.WindowState = FormWindowState.Normal
                DialogForm.Show()
                DialogForm.BringToFront()
                DialogForm.Activate()
                DialogCheck = True
                Exit Sub
            End If

        Next

        If DialogCheck = True Then Exit Sub

        'Guid 생성
        NewGuid = System.Guid.NewGuid()

        DialogForm = New Form_Dialog

        With DialogForm

            .DialogGuid = NewGuid.ToString & "-" & MyInfo.LoginID
            .StartNow = Format(Now, "yyyyMMddHHmmss")

            ' The same GUID-plus-login key is stored both as DialogGuid and as the UserDialogList
            ' key.
            UserDialogList.Add(NewGuid.ToString & "-" & MyInfo.LoginID, DialogForm)

            .DestinationID = Mid(UserInfo.LoginID, 2)

            .DialogUserList.Add(MyInfo.LoginID, Nothing)
            .DialogUserList.Add(Mid(UserInfo.LoginID, 2), Nothing)

            ' A Class_User entry is created for the destination when it is missing, and Connect is
            ' called only when IsConnect is False, so an existing connection is reused.
            If Form_Main.Socket.UserSocketList.ContainsKey(Mid(UserInfo.LoginID, 2)) = False Then
                Form_Main.Socket.UserSocketList.Add(Mid(UserInfo.LoginID, 2), New Class_User)
            End If

            If Form_Main.Socket.UserSocketList.Item(Mid(UserInfo.LoginID, 2)).IsConnect = False Then
                Form_Main.Socket.UserSocketList.Item(Mid(UserInfo.LoginID, 2)).Connect(Form_Main.Socket, Mid(UserInfo.LoginID, 2))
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

        ' Picks the status icon and the status word used in the notice; Online gives an empty
        ' word.
        Select Case UserInfo.LoginState
            Case LoginStateType.OfflineState
                ChangeText = "오프라인"
                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태

            Case LoginStateType.OnlineState
                ChangeText = ""
                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태

            Case LoginStateType.AwayState
                ChangeText = "자리비움"
                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태

            Case LoginStateType.WorkingState
                ChangeText = "다른 작업 중"
                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태

            Case LoginStateType.PhoneState
                ChangeText = "통화 중"
                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태

            Case LoginStateType.MeetingState
                ChangeText = "회의 중"
                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태

            Case LoginStateType.FieldState
                ChangeText = "외근 중"
                DialogForm.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태

            Case Else
                ChangeText = ""
        End Select

        DialogForm.PictureBox_UserInfo.Region = GetRegion(DialogForm.PictureBox_UserInfo.Image, True)

        ' Any status other than Online writes a warning about the other user; IsOther records that
        ' this line is already there.
        If UserInfo.LoginState <> LoginStateType.OnlineState Then
            DialogForm.UserOtherText.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 [" & ChangeText & "] 이므로 응답하지 않을 수 있습니다."
            IsOther = True
        Else
            DialogForm.UserOtherText.Text = ""
            IsOther = False
        End If

        DialogForm.UserOther.Refresh()
        DialogForm.UserOtherText.Refresh()

        ' When the user's own status is not Online, a second line describing it is appended. A
        ' line break comes first only if the other user's warning exists.
        If MyInfo.LoginState <> LoginStateType.OnlineState Then

            Select Case MyInfo.LoginState
                Case LoginStateType.AwayState
                    ChangeText = "자리비움"
                Case LoginStateType.WorkingState
                    ChangeText = "다른 작업 중"
                Case LoginStateType.PhoneState
                    ChangeText = "통화 중"
                Case LoginStateType.MeetingState
                    ChangeText = "회의 중"
                Case LoginStateType.FieldState
                    ChangeText = "외근 중"
                Case Else
                    ChangeText = ""
            End Select

            If IsOther = True Then
                DialogForm.UserOtherText.AppendText(vbCrLf)
            End If

            DialogForm.UserOtherText.AppendText("회원님은 현재 [" & ChangeText & "] 으로 설정되어 있습니다.")

            DialogForm.UserOther.Visible = True
            DialogForm.UserOtherText.Visible = True
            ' While a notice is shown, the text box starts at 43 and is 68 pixels shorter than the
            ' center panel; without a notice it uses 3 and 6.
            DialogForm.RichTextBox.Top = 43
            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 68

            DialogForm.UserOtherText.BringToFront()

            DialogForm.UserOther.Refresh()
            DialogForm.UserOtherText.Refresh()

        ElseIf IsOther = True Then
            DialogForm.UserOther.Visible = True
            DialogForm.UserOtherText.Visible = True
            DialogForm.RichTextBox.Top = 43
            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 68
            DialogForm.UserOtherText.BringToFront()
        Else
            DialogForm.UserOther.Visible = False
            DialogForm.UserOtherText.Visible = False
            DialogForm.RichTextBox.Top = 3
            DialogForm.RichTextBox.Height = DialogForm.CenterPanel.Height - 6
        End If

        DialogForm.RichTextBox.ScrollToCaret()

        DialogForm.WindowState = FormWindowState.Normal
        DialogForm.Show()
        DialogForm.BringToFront()
        DialogForm.Activate()

    End Sub

    ''' <summary>
    ''' Button images follow one scheme: 1 is normal, 2 hovered and 3 pressed. Releasing the button
    ''' puts back image 1 and minimizes the window.
    ''' </summary>
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown

        Me.PictureBox_Min.Image = Resource_Messenger.최소화3


    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover

        Me.PictureBox_Min.Image = Resource_Messenger.최소화2

    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave

        Me.PictureBox_Min.Image = Resource_Messenger.최소화1

    End Sub


    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp

        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized

    End Sub

    ''' <summary>
    ''' The max button shows the restore-size images while WindowFormState is True and the maximize
    ''' images otherwise.
    ''' </summary>
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
        End If

    End Sub


    ''' <summary>
    ''' Toggles between Normal and Maximized. WindowState is changed before WindowFormState is set
    ''' to True because the change raises Resize, which clears a True flag; setting the flag first
    ''' would undo it at once.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp

        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
            Me.ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기1
            Me.ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If

    End Sub

    ''' <summary>
    ''' A resize back to the normal state while the flag is True clears the flag and puts back the
    ''' maximize image and tooltip.
    ''' </summary>
    Private Sub Form_MemoReceive_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowFormState = True AndAlso WindowState = FormWindowState.Normal Then
            WindowFormState = False
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
            Me.ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the title label or the title picture toggles the size, just like releasing
    ''' the max button.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick

        Me.PictureBox_Max_MouseUp(sender, e)

    End Sub

    ''' <summary>
    ''' Moving over the title while holding the left button passes the form's handle to ControlDrag;
    ''' the form has no standard border to drag by.
    ''' </summary>
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If

    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick

        Me.PictureBox_Max_MouseUp(sender, e)

    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If

    End Sub

    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown

        Me.PictureBox_Close.Image = Resource_Messenger.닫기3

    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover

        Me.PictureBox_Close.Image = Resource_Messenger.닫기2

    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave

        Me.PictureBox_Close.Image = Resource_Messenger.닫기1

    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp

        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()

    End Sub


    ''' <summary>
    ''' The resize grip works the same way, passing the handle to ControlResize while the left
    ''' button is held.
    ''' </summary>
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlResize(Me.Handle)
        End If

    End Sub

    ''' <summary>
    ''' Icon clicks reuse the link handlers and pass Nothing for e, which works because none of
    ''' those handlers reads e.
    ''' </summary>
    Private Sub Icon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon1.Click
        Me.LinkLabel1_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon2.Click
        Me.LinkLabel2_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon3.Click
        Me.LinkLabel3_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon4.Click
        Me.LinkLabel4_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon5.Click
        Me.LinkLabel5_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Starts downloading every attachment, one file at a time in list order, and locks the
    ''' controls until FileDataWrite reports the end.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim SendString As String
        Dim LoopCount As Integer
        Dim FilePath As String
        Dim NowItem As ListViewItem


        If ListView.Items.Count = 0 Then Exit Sub

        If MemoDownFlag = True Then Exit Sub

        MemoDownFlag = True
        LinkLabel6.Enabled = False
        PictureBox_Download.Enabled = False
        Panel2.Enabled = False
        ' A Left of -80 moves each 80-pixel bar fully out of its 80-pixel panel, so both bars show
        ' empty.
        PictureBox_ClipboardProgress1.Left = -80
        PictureBox_ClipboardProgress2.Left = -80

        MemoFileIndex = 0
        ' ReDim n gives n + 1 elements, so files go in indexes 1 to Count and index 0 stays empty.
        ReDim MemoFileList(ListView.Items.Count)

        For Each NowItem In ListView.Items
            LoopCount = LoopCount + 1
            MemoFileList(LoopCount).FileName = NowItem.Text
            ' The item's Tag holds the file size, which is converted to a number on assignment.
            MemoFileList(LoopCount).FileSize = NowItem.Tag
            MemoFileList(LoopCount).FileOffset = 0
        Next


        ' The index moves from 0 to 1, the first file; the test below then always passes, because
        ' an empty list has already returned.
        MemoFileIndex = MemoFileIndex + 1

        If MemoFileIndex <= UBound(MemoFileList) Then

            ' An exception while setting up the first file ends the download, unlocks the controls
            ' and shows a message.
            Try

                Me.Label_File.Text = MemoFileList(MemoFileIndex).FileName

                ' With one file Length is 2, so (1 + 1) / 2 * 80 - 80 = 0 and the overall bar
                ' starts full.
                Me.PictureBox_ClipboardProgress2.Left = (MemoFileIndex + 1) / MemoFileList.Length * 80 - 80

                Me.Panel1.Visible = True

                SendString = "BJ1" & Chr(2) & MemoGuid & Chr(2) & MemoFileList(MemoFileIndex).FileName
                Form_Main.Socket.SendData(SendString)

                '파일이 이미 존재할 경우 변경하여 파일을 만듬

                FilePath = GetReceiveFilePath(MemoFileList(MemoFileIndex).FileName)

                If My.Computer.FileSystem.FileExists(FilePath) = True Then
                    If InStrRev(MemoFileList(MemoFileIndex).FileName, ".") > 0 Then
                        FilePath = Mid(FilePath, 1, InStrRev(FilePath, ".") - 1) & " (" & Format(Now, "yyyyMMddHHmmss") & ")" & Mid(FilePath, InStrRev(FilePath, "."))
                    Else
                        FilePath = FilePath & " (" & Format(Now, "yyyyMMddHHmmss") & ")"
                    End If
                End If

                MemoFileList(MemoFileIndex).FileStream = New System.IO.FileStream(FilePath, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite)

                SendString = "BK" & MemoGuid & Chr(2) & MemoFileList(MemoFileIndex).FileName & Chr(2) & MemoFileList(MemoFileIndex).FileOffset.ToString
                Form_Main.Socket.SendData(SendString)

            Catch ex As Exception
                Me.Panel1.Visible = False
                MemoDownFlag = False
                Me.Panel2.Enabled = True
                Me.LinkLabel6.Enabled = True
                Me.PictureBox_Download.Enabled = True
                ShowMessageBox("코어 메신저", "첨부 파일 다운로드를 할 수 없습니다.", True)
            End Try

        End If

    End Sub

    Private Sub PictureBox_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Download.Click
        Me.LinkLabel6_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Double-clicking the title icon closes the window, as the close button does.
    ''' </summary>
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub
End Class
