''' <summary>
''' Composes a note to chosen coworkers and sends it through Form_Main.Socket, either as a new note
''' with uploaded attachments or as a forward of an existing one. Sending fills MemoFileList from
''' the attachment list and builds the full note into MemoBuffer. It then sends a header for the
''' first file, and each reply handed to MemoFileDataSend sends one base64 chunk or moves on to the
''' next file. Only after the last file does MemoBuffer go out and the window close. MemoFileIndex
''' is shared by the send handler, the chunk handler and FormClosing; message fields are split by
''' Chr(2), sub-fields by Chr(3).
''' </summary>
Public Class Form_MemoSend

    ''' <summary>
    ''' Default font until the font dialog replaces it; its name, size and style bits are encoded
    ''' into the outgoing message.
    ''' </summary>
    Private MemoFont As Font = New Font("굴림", 9.0!)
    ''' <summary>
    ''' Stays opaque black until a colour is picked in the font dialog; its ToArgb value is sent
    ''' with the note (an empty colour would send 0, which draws as transparent under Mono).
    ''' </summary>
    Private MemoColor As Color = Color.Black
    ''' <summary>
    ''' Holds attachments at indexes 1 to n; index 0 is never filled because the array is sized to
    ''' the item count.
    ''' </summary>
    Private MemoFileList() As FileSendInfoType
    ''' <summary>
    ''' 0 when no upload is running, otherwise the index of the file in flight; reset to 0 once
    ''' every file is sent.
    ''' </summary>
    Private MemoFileIndex As Integer
    ''' <summary>
    ''' The complete note message, built before any upload starts and sent only after the last file
    ''' finishes.
    ''' </summary>
    Private MemoBuffer As String
    ''' <summary>
    ''' Set on the first send that passes validation; nothing shown clears it, so one window sends
    ''' at most once.
    ''' </summary>
    Private MemoSendFlag As Boolean
    ''' <summary>
    ''' True only while the window was maximized through the max button; selects which button images
    ''' are shown.
    ''' </summary>
    Private WindowFormState As Boolean = False
    Public MemoGuID As String
    ''' <summary>
    ''' Recipient IDs; must be assigned before Load because DisplayDestinationUser iterates it.
    ''' Blank entries are skipped when shown and counted but still joined into messages.
    ''' </summary>
    Public MemoUserList() As String
    ''' <summary>
    ''' When True the window forwards: drops and the Delete key are ignored, and sending uses
    ''' SenderID and RelayFileInfo instead of uploading files.
    ''' </summary>
    Public ReadOnlyFlag As Boolean
    Public RelayFileInfo As String
    Public SenderID As String

#Region "윈도우 속성"

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs extra bits into the style and class style from the base class, so the flags it
            ' already set are kept.
            cp.Style = (cp.Style Or &H20000)
            cp.ClassStyle = cp.ClassStyle Or 8
            Return cp
        End Get
    End Property

#End Region

#Region "닫기 - MemoSend_closing 쪽지 보내기 창 닫기"

    Private Sub MemoSend_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim FileSendString As String

        ' Sends one message per file from 1 up to MemoFileIndex, with the note id and bare file
        ' name. With three files and the second in flight, two messages go out; after a finished
        ' upload, or when nothing was sent, the index is 0 and nothing is sent.
        If MemoFileIndex > 0 AndAlso MemoFileList(MemoFileIndex).FileStream IsNot Nothing Then MemoFileList(MemoFileIndex).FileStream.Close()

        For i As Integer = 1 To MemoFileIndex
            ' Mid from InStrRev + 1 keeps the text after the last path separator: "C:\docs\a.txt"
            ' gives "a.txt" ("/home/a.txt" on Linux); a name with no separator is kept whole.
            FileSendString = "BH2" & Chr(2) & MemoGuID & Chr(2) & Mid(MemoFileList(i).FileName, InStrRev(MemoFileList(i).FileName, IO.Path.DirectorySeparatorChar) + 1)
            Form_Main.Socket.SendData(FileSendString)
            System.Windows.Forms.Application.DoEvents()
        Next

        Try
            ' Unregisters the window that Load added; any error from the removal is ignored.
            MemoSendList.Remove(Me)
        Catch
        End Try

        ReduceMemory()
    End Sub

#End Region

#Region "키보드 이벤트 - ESC 키 누를시 닫기, Ctrl + X"
    Private Sub Form_MemoSend_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Reaches the form whichever control has focus, because KeyPreview is set on the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "로드"

    Private Sub MemoSend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        ' Reparenting puts the label's transparent background over the title bar image; its
        ' location becomes relative to the picture, which sits at 0,0, so the label stays where it
        ' was.
        Me.Label_Title.Parent = PictureBox_Title

        PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)
        PictureBox_ReceiveUser.Region = GetRegion(PictureBox_ReceiveUser.Image, True)
        Icon1.Region = GetRegion(Icon1.Image, True)
        Icon2.Region = GetRegion(Icon2.Image, False)
        Icon3.Region = GetRegion(Icon3.Image, True)

        SenderIDLabel.Text = DisplayDestinationUser()
        ReceiveCheck.Checked = EnvironmentInfo.MemoReceiveCheck
        ListView.SmallImageList = ImageList

        ' Registers this window in MemoSendList; FormClosing removes it again.
        MemoSendList.Add(Me)
    End Sub

#End Region

#Region "함수 - 받는사람 보여주기 "

    ''' <summary>
    ''' Builds "[Position] LoginName, " for each non-blank recipient and then cuts the last two
    ''' characters. Two recipients give "[P1] kim, [P2] lee"; no recipients give an empty string.
    ''' </summary>
    Private Function DisplayDestinationUser() As String
        Dim UserInfo As UserInfoType
        Dim StringBuffer As String = ""

        For Each UserNumber As String In MemoUserList
            If UserNumber IsNot Nothing AndAlso UserNumber.Length > 0 Then
                UserInfo = GetUserInfo(UserNumber)
                StringBuffer &= "[" & UserInfo.Position & "] " & UserInfo.LoginName & ", "
            End If
        Next

        If StringBuffer.Length > 0 Then StringBuffer = Mid(StringBuffer, 1, StringBuffer.Length - 2)

        Return StringBuffer
    End Function

#End Region

#Region "리스트뷰 "

    ''' <summary>
    ''' Lists each dropped path that exists and has a non-zero length, showing the bare name and
    ''' keeping the full path in Tag, which sending reads. Folders fail FileExists and are skipped,
    ''' the same file dropped twice is listed twice, and an error abandons the rest of the drop
    ''' silently.
    ''' </summary>
    Private Sub ListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView.DragDrop
        Dim Strings As String()
        Dim i As Integer
        Dim LI As System.Windows.Forms.ListViewItem = Nothing

        If ReadOnlyFlag = True Then Exit Sub

        Try
            Strings = e.Data.GetData(DataFormats.FileDrop)

            For i = 0 To Strings.Length - 1
                If My.Computer.FileSystem.FileExists(Strings(i)) = True AndAlso My.Computer.FileSystem.GetFileInfo(Strings(i)).Length > 0 Then
                    LI = ListView.Items.Add(Mid(Strings(i), InStrRev(Strings(i), IO.Path.DirectorySeparatorChar) + 1), 0)
                    LI.Tag = Strings(i)
                End If
            Next
        Catch
        End Try
    End Sub

    Private Sub ListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView.DragEnter
        ' In forward mode the handler returns without setting an effect.
        If ReadOnlyFlag = True Then Exit Sub

        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try
    End Sub


#End Region

#Region "파일 전송 - 첨부 파일 데이터 전송"

    ''' <summary>
    ''' Handles one reply for the file at MemoFileIndex. Data split on Chr(2) gives fields 0 to 2;
    ''' field 2 is the byte offset to read from, and all three are echoed back with the chunk.
    ''' ResultCode "1" sends up to 16384 bytes from that offset; any other code sends nothing and
    ''' abandons the current file. An error reports the failure and closes the window.
    ''' </summary>
    Sub MemoFileDataSend(ByVal ResultCode As String, ByVal Data As String)
        Dim SendString As String
        Dim Buffer As String
        Dim FileNetPosition() As String

        ' 16384 bytes (indexes 0 to 16383) cap each chunk; a full chunk becomes 21848 base64
        ' characters.
        Dim ByteArray(16383) As Byte
        Dim ReadSize As Integer

        FileNetPosition = Split(Data, Chr(2))

        Try
            If ResultCode = "1" Then
                ' The offset comes from the reply, so the other side decides the position; a
                ' repeated offset resends the same chunk.
                MemoFileList(MemoFileIndex).FileStream.Seek(FileNetPosition(2), IO.SeekOrigin.Begin)
                ReadSize = MemoFileList(MemoFileIndex).FileStream.Read(ByteArray, 0, ByteArray.Length)
                ' Only ReadSize bytes are encoded, so a short last chunk carries no leftover bytes
                ' from the previous read.
                SendString = Convert.ToBase64String(ByteArray, 0, ReadSize, Base64FormattingOptions.None)

                Form_Main.Socket.SendData("BI" & FileNetPosition(0) & Chr(2) & FileNetPosition(1) & Chr(2) & FileNetPosition(2) & Chr(3) & SendString)

                Application.DoEvents()

                If MemoFileList(MemoFileIndex).FileSize <> 0 Then
                    ' The bar is 80 px wide inside an 80 px panel: Left -80 hides it and 0 fills
                    ' it. With 16384 of 65536 bytes read, 0.25 * 80 - 80 = -60, so 20 px show. A
                    ' zero-size file shows a full bar.
                    Me.PictureBox_ClipboardProgress1.Left = (MemoFileList(MemoFileIndex).FileStream.Position / MemoFileList(MemoFileIndex).FileSize * 80) - 80
                Else
                    Me.PictureBox_ClipboardProgress1.Left = 0
                End If
            Else
                Application.DoEvents()
                Me.PictureBox_ClipboardProgress1.Left = 0
            End If

            ' The file is done once the stream position reaches its size, or at once on a non-"1"
            ' code; its stream is closed before advancing.
            If MemoFileList(MemoFileIndex).FileStream.Position >= MemoFileList(MemoFileIndex).FileSize Or ResultCode <> "1" Then
                MemoFileList(MemoFileIndex).FileStream.Close()

                MemoFileIndex += 1
                ' UBound equals the file count because slot 0 is unused.
                If MemoFileIndex <= UBound(MemoFileList) Then
                    Label_Info.Text = Mid(MemoFileList(MemoFileIndex).FileName, InStrRev(MemoFileList(MemoFileIndex).FileName, IO.Path.DirectorySeparatorChar) + 1)
                    Me.PictureBox_ClipboardProgress1.Left = 0
                    ' The overall bar uses (index + 1) / Length; with three files Length is 4, so
                    ' file 2 gives 3/4 * 80 - 80 = -20 and file 3 gives 0.
                    Me.PictureBox_ClipboardProgress2.Left = (((MemoFileIndex + 1) / MemoFileList.Length) * 80) - 80
                    Buffer = "BH1" & Chr(2) & MemoGuID & Chr(2) & Mid(MemoFileList(MemoFileIndex).FileName, InStrRev(MemoFileList(MemoFileIndex).FileName, IO.Path.DirectorySeparatorChar) + 1) & Chr(2) & MemoFileList(MemoFileIndex).FileSize.ToString
                    ' The stream opens with ReadWrite sharing, so a file another program holds
                    ' open for writing can still be read. It is opened before the header goes out,
                    ' so it is ready when the first reply arrives.
                    MemoFileList(MemoFileIndex).FileStream = New System.IO.FileStream(MemoFileList(MemoFileIndex).FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                    Form_Main.Socket.SendData(Buffer)
                Else
                    ' Reset before the note is sent, so the FormClosing loop sends nothing for a
                    ' finished upload.
                    MemoFileIndex = 0
                    Me.Panel1.Visible = False
                    Me.Panel2.Enabled = True
                    Me.LinkLabel_ReceiveUser.Enabled = True
                    Me.PictureBox_ReceiveUser.Enabled = True
                    Me.RichTextBox.ReadOnly = False
                    Me.ListView.Enabled = True
                    Form_Main.Socket.SendData(MemoBuffer)
                    Me.Close()
                End If
            End If

        Catch
            ShowMessageBox("코어 메신저", "첨부 파일 전송에 실패했습니다.", True)
            Me.Close()
        End Try
    End Sub

#End Region

#Region "리치텍스트박스 - 링크"

    Private Sub RichTextBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox.LinkClicked
        Try
            ' Hands the clicked link text to the shell; any failure is ignored.
            System.Diagnostics.Process.Start(e.LinkText)
        Catch
        End Try
    End Sub

#End Region

#Region "리스트뷰 - 리스트에서 지우기(Del 키)"

    Private Sub ListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView.KeyDown
        Dim LI As System.Windows.Forms.ListViewItem


        If ReadOnlyFlag = True Then Exit Sub

        ' Removes every selected attachment; ignored in forward mode.
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            For Each LI In ListView.SelectedItems
                LI.Remove()
            Next
        End If

    End Sub

#End Region

#Region "리스트뷰 - ListView 컨텍스트메뉴"
    Private Sub MenuItem_첨부파일목록에서제거_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_첨부파일목록에서제거.Click
        Dim LI As System.Windows.Forms.ListViewItem

        ' With nothing selected the whole attachment list is cleared; otherwise only the selected
        ' items are removed.
        If ListView.SelectedItems.Count = 0 Then
            ListView.Items.Clear()
            Exit Sub
        End If

        For Each LI In ListView.SelectedItems
            LI.Remove()
        Next
    End Sub
#End Region

#Region "쪽지 보내기 - 글꼴 설정"

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        With FontDialog
            .AllowVerticalFonts = False
            .ShowColor = True
        End With

        If FontDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Kept in fields because sending encodes MemoFont and MemoColor rather than reading
            ' the box's properties.
            MemoFont = FontDialog.Font
            MemoColor = FontDialog.Color

            RichTextBox.Font = MemoFont
            RichTextBox.ForeColor = MemoColor
        End If
        ' Under Mono without a window manager no control has the keys once a modal dialog has closed.
        RichTextBox.Focus()
    End Sub

#End Region

#Region "쪽지 보내기 - 파일 첨부(첨부파일 클릭)"

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim fdialogFileNames As String()
        Dim LI As System.Windows.Forms.ListViewItem = Nothing
        Dim i As Integer

        With Me.OpenFileDialog
            .Title = "첨부 파일 선택"
            .Filter = "모든 파일 (*.*)|*.*"
        End With

        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fdialogFileNames = OpenFileDialog.FileNames
            For i = 0 To fdialogFileNames.Length - 1
                ' Zero-length files are skipped, the same rule drag and drop uses; icon index 0 is
                ' the attachment image.
                If My.Computer.FileSystem.GetFileInfo(fdialogFileNames(i)).Length > 0 Then
                    LI = Me.ListView.Items.Add(Mid(fdialogFileNames(i), InStrRev(fdialogFileNames(i), IO.Path.DirectorySeparatorChar) + 1), 0)
                    LI.Tag = fdialogFileNames(i)
                End If
            Next
        End If
        RichTextBox.Focus()
    End Sub
#End Region

#Region "쪽지 보내기 - 보내기"

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim SendData As String
        Dim SendFont As Integer
        Dim SendMessage As String
        Dim RichMessage As String
        Dim Subject As String
        Dim ReceiveCount As Integer
        Dim LI As System.Windows.Forms.ListViewItem

        ' Counts only non-blank IDs, so a list left with just the blanked own ID counts as no
        ' recipients.
        For Each UserList As String In MemoUserList
            If UserList IsNot Nothing AndAlso UserList.Length > 0 Then
                ReceiveCount += 1
            End If
        Next

        If ReceiveCount = 0 Then
            ShowMessageBox("코어 메신저", "쪽지를 받을 사원을 선택해 주세요.", True)
            Exit Sub
        End If

        SendMessage = Trim(RichTextBox.Text)

        If SendMessage.Length = 0 Then
            ShowMessageBox("코어 메신저", "쪽지로 전송할 내용을 입력해 주세요.", True)
            Exit Sub
        End If

        ' Checked after validation, so a rejected send can be retried, while a second click during
        ' an upload returns here.
        If MemoSendFlag = True Then Exit Sub
        MemoSendFlag = True

        ' Subject is the first 100 characters of the first line; a note that starts with a blank
        ' line gets an empty subject.
        Subject = Mid(RichTextBox.Lines(0), 1, 100)

        ' The body is sent as RTF, so formatting inside the note is kept.
        RichMessage = Trim(GetRtf(RichTextBox))

        ' A forward sends one message with no uploads; RelayFileInfo fills the file field as
        ' given, and the last field is always "1" whatever ReceiveCheck shows.
        If ReadOnlyFlag = True Then
            'FileInfo구조 : 파일이름 + "\u0003" + 파일사이즈 + "\u0003" +
            SendData = "AY" & MemoGuID & Chr(2) & SenderID & Chr(2) & Join(MemoUserList, Chr(3)) & Chr(2)
            ' Style bits are bold 1, italic 2, underline 4 and strikeout 8, so bold and underline
            ' give 5.
            SendFont = IIf(MemoFont.Bold, 1, 0) Or IIf(MemoFont.Italic, 2, 0) Or IIf(MemoFont.Strikeout, 8, 0) Or IIf(MemoFont.Underline, 4, 0)
            SendData &= MemoFont.Name & Chr(3) & MemoFont.Size & Chr(3) & SendFont.ToString & Chr(3) & MemoColor.ToArgb.ToString & Chr(2)
            SendData &= RichMessage & Chr(2)
            SendData &= RelayFileInfo & Chr(2)
            SendData &= Subject & Chr(2)
            SendData &= "1" & Chr(2)

            Form_Main.Socket.SendData(SendData)

            Me.Close()
        Else
            Panel2.Enabled = False
            LinkLabel_ReceiveUser.Enabled = False
            PictureBox_ReceiveUser.Enabled = False
            RichTextBox.ReadOnly = True
            ListView.Enabled = False

            ' A new id per send, made of a GUID string, "-" and the login ID; the file headers and
            ' the note share it.
            MemoGuID = Guid.NewGuid.ToString & "-" & MyInfo.LoginID
            ' Count + 1 slots with slot 0 unused. MemoFileIndex is still 0 here because only one
            ' send gets past MemoSendFlag, so the loop fills 1 to Count.
            ReDim MemoFileList(ListView.Items.Count)

            For Each LI In ListView.Items
                MemoFileIndex += 1
                MemoFileList(MemoFileIndex).FileName = LI.Tag
                MemoFileList(MemoFileIndex).FileSize = My.Computer.FileSystem.GetFileInfo(MemoFileList(MemoFileIndex).FileName).Length
            Next

            ' Field order: id, sender, recipients joined by Chr(3) (blank entries leave empty
            ' sub-fields), font, RTF body, file list, subject, receipt flag.
            MemoBuffer = "AS" & MemoGuID & Chr(2) & MyInfo.LoginID & Chr(2) & Join(MemoUserList, Chr(3)) & Chr(2)
            SendFont = IIf(MemoFont.Bold, 1, 0) Or IIf(MemoFont.Italic, 2, 0) Or IIf(MemoFont.Strikeout, 8, 0) Or IIf(MemoFont.Underline, 4, 0)
            MemoBuffer &= MemoFont.Name & Chr(3) & MemoFont.Size & Chr(3) & SendFont.ToString & Chr(3) & MemoColor.ToArgb.ToString & Chr(2)
            MemoBuffer &= RichMessage & Chr(2)

            For Each LI In ListView.Items
                ' Each attachment adds name, Chr(3), size, Chr(3), with the size read again from
                ' disk.
                MemoBuffer &= LI.Text & Chr(3) & My.Computer.FileSystem.GetFileInfo(LI.Tag).Length & Chr(3)
            Next

            MemoBuffer &= Chr(2)
            MemoBuffer &= Subject & Chr(2)
            ' A checked box sends "0" and an unchecked one "1".
            MemoBuffer &= IIf(ReceiveCheck.Checked, "0", "1")

            ' With files, shows progress and sends the first file's header, and the replies carry
            ' on through MemoFileDataSend; without files, the note goes out at once and the window
            ' closes.
            If UBound(MemoFileList) > 0 Then
                MemoFileIndex = 1
                Panel1.Visible = True
                ' Lets the progress panel paint before file I/O begins.
                Application.DoEvents()

                Label_Info.Text = Mid(MemoFileList(MemoFileIndex).FileName, InStrRev(MemoFileList(MemoFileIndex).FileName, IO.Path.DirectorySeparatorChar) + 1)
                Me.PictureBox_ClipboardProgress1.Left = 0
                Me.PictureBox_ClipboardProgress2.Left = (((MemoFileIndex + 1) / MemoFileList.Length) * 80) - 80
                SendData = "BH1" & Chr(2) & MemoGuID & Chr(2) & Mid(MemoFileList(MemoFileIndex).FileName, InStrRev(MemoFileList(MemoFileIndex).FileName, IO.Path.DirectorySeparatorChar) + 1) & Chr(2) & MemoFileList(MemoFileIndex).FileSize.ToString
                MemoFileList(MemoFileIndex).FileStream = New System.IO.FileStream(MemoFileList(MemoFileIndex).FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Form_Main.Socket.SendData(SendData)
            Else
                Form_Main.Socket.SendData(MemoBuffer)
                Me.Close()
            End If
        End If

    End Sub
#End Region

#Region "쪽지 보내기 - 파일 첨부 아이콘, 보내기 아이콘"

    Private Sub Icon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon1.Click
        ' The icons reuse the link handlers and pass Nothing for the event data, which those
        ' handlers never read.
        LinkLabel1_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon2.Click
        LinkLabel2_LinkClicked(sender, Nothing)
    End Sub

    Private Sub Icon3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Icon3.Click
        LinkLabel3_LinkClicked(sender, Nothing)
    End Sub

#End Region

#Region "최소화 - 최소화 버튼"

    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub

#End Region

#Region "최대화 - 최대화 버튼"

    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        ' Shows the restore images while WindowFormState marks the window as maximized through the
        ' button.
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub

    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        ' WindowState changes before the flag does, so the Resize raised by maximizing sees False
        ' and changes nothing; when restoring, Resize sees True and resets the image itself, and
        ' the flag is then set to False again.
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

#End Region

#Region "최대화 - 폼 크기가 변함에 따라 최대화 버튼 모양 변경하기"

    ''' <summary>
    ''' A resize back to the normal state while the flag is set clears it and puts back the maximize
    ''' image and tooltip; minimizing keeps it.
    ''' </summary>
    Private Sub Form_MemoSend_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If WindowFormState = True AndAlso WindowState = FormWindowState.Normal Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub

#End Region

#Region "윈도우 - 타이틀바와 라벨 이벤트"

    Private Sub Label_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        ' While the left button is held, passes the form handle to ControlDrag; the title bar
        ' picture below does the same.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

#End Region

#Region "닫기 - 닫기 버튼"

    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

#End Region

#Region "윈도우크기조절"

    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' While the left button is held on the grip, passes the form handle to ControlResize.
            ControlResize(Me.Handle)
        End If
    End Sub

#End Region

#Region "받는 사람 추가"

    Private Sub LinkLabel_ReceiveUser_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_ReceiveUser.LinkClicked
        ' Opens the picker modally with the current recipients joined by Chr(3), then reads the
        ' result back from MemoSendUserList.
        Form_UserList.IsOffLineFind = True
        Form_UserList.PreUserList = Join(MemoUserList, Chr(3))
        Form_UserList.ShowDialog(Me)

        MemoUserList = Split(MemoSendUserList, Chr(3))

        ' Blanks only the first entry equal to the own login ID instead of removing it, so the
        ' array keeps its length; display and counting skip blank entries.
        If Array.IndexOf(MemoUserList, MyInfo.LoginID) > -1 Then
            MemoUserList(Array.IndexOf(MemoUserList, MyInfo.LoginID)) = ""
        End If

        SenderIDLabel.Text = DisplayDestinationUser()
        RichTextBox.Focus()
    End Sub

    Private Sub PictureBox_ReceiveUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_ReceiveUser.Click
        LinkLabel_ReceiveUser_LinkClicked(sender, Nothing)
    End Sub
#End Region

#Region "텍스트박스 크기 제한"

    Private Sub RichTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox.TextChanged
        ' "0000" pads the count to four digits, so 57 characters show "0057/4000", matching the
        ' 4000-character MaxLength of the box.
        Label_CurrentSize.Text = Format(RichTextBox.TextLength, "0000") & "/4000"
    End Sub

#End Region

#Region "리스트뷰 액션"

#Region "페인트 - ListView 부분에서만 빈 공간 없도록 색상처리"

    Private Sub Panel3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        ' Fills the panel with the ListView's back colour and draws a grey border, so the strip
        ' around the ListView matches it.
        Dim g As Graphics = Panel3.CreateGraphics
        Dim br As New SolidBrush(Color.FromArgb(253, 232, 182))
        g.FillRectangle(br, 0, 0, Panel3.Width, Panel3.Height)
        ControlPaint.DrawBorder(g, Panel3.ClientRectangle, Color.FromArgb(200, 200, 200), ButtonBorderStyle.Solid)
        br.Dispose()
        g.Dispose()
    End Sub

    Private Sub Panel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.Resize
        ' Repeats the fill and border at the panel's new size.
        Dim g As Graphics = Panel3.CreateGraphics
        Dim br As New SolidBrush(Color.FromArgb(253, 232, 182))
        g.FillRectangle(br, 0, 0, Panel3.Width, Panel3.Height)
        ControlPaint.DrawBorder(g, Panel3.ClientRectangle, Color.FromArgb(200, 200, 200), ButtonBorderStyle.Solid)
        br.Dispose()
        g.Dispose()
    End Sub

#End Region

#End Region

#Region "윈도우 - 더블클릭시 창 닫기"

    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        ' Closing runs MemoSend_FormClosing like every other close path.
        Me.Close()
    End Sub

#End Region


End Class
