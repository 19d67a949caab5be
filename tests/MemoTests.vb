' Memos: writing and sending (from the trees, the user picker and a chat window), receiving by popup
' or window with the unread count, offline delivery, read receipts, reply, forward, attachments, and
' the memo box (lists, reading, delete, search, profile). The client under test is kim; the other
' users speak the protocol as peers. Then the stand-in server's memo rules.
Public Class MemoTests

    Private Const Black As String = "-16777216"

    <Fact>
    Public Sub SendMemo_FromTreeMenu_ReachesTheUser()
        LoginKim()
        Dim Lee As New Peer("lee")
        UI(Sub()
               RightClickUser("lee")
               Main.PopupMenu_쪽지보내기.PerformClick()
               Main.PopupMenu.Close()
           End Sub)
        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.SenderIDLabel.Text = "[과장] 이영희")

        UI(Sub()
               Send.RichTextBox.Text = "트리에서 보낸 쪽지" & vbLf & "둘째 줄"
               Press(Send.Icon3)
           End Sub)

        Dim Memo As String() = Lee.WaitFrame("AS", Function(F) F(8) = "트리에서 보낸 쪽지")
        Assert.Equal("kim", Memo(3))
        Assert.Equal("lee", Memo(4))
        Assert.EndsWith(Chr(3) & Black, Memo(5))
        Assert.Equal("트리에서 보낸 쪽지" & vbLf & "둘째 줄", RtfText(Memo(6)).TrimEnd)
        WaitFor(Function() UI(Function() Send.IsDisposed OrElse Not Send.Visible))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub SendMemo_ToSeveralFromUserPicker_UploadsTheAttachment()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim Name As String = "보고서" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".bin"
        Dim FileData() As Byte = TestBytes(40000)
        Dim FilePath As String = Path.Combine(Path.GetTempPath(), Name)
        File.WriteAllBytes(FilePath, FileData)
        UI(Sub() ShowMemoSend(""))
        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.SenderIDLabel.Text = "")

        UILater(Sub() Press(Send.PictureBox_ReceiveUser))
        PickUsers("lee", "park")
        WaitFor(Function() UI(Function() Send.SenderIDLabel.Text = "[과장] 이영희, [대리] 박민수"))
        UI(Sub()
               Raise(Send.ListView, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {FilePath}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
               Send.RichTextBox.Text = "첨부 " & Name
               Press(Send.Icon3)
           End Sub)

        Dim Memo As String() = Lee.WaitFrame("AS", Function(F) F(8) = "첨부 " & Name, 20)
        Assert.Equal(New String() {"lee", "park", ""}, Split(Memo(4), Chr(3)))
        Assert.Equal(Name & Chr(3) & "40000" & Chr(3), Memo(7))
        Assert.Equal(FileData, File.ReadAllBytes(Path.Combine(Messenger.Server.FileFolder, Memo(2), Name)))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub SendMemo_KeysTypedAfterThePickersReachTheText()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim FilePath As String = Path.Combine(Path.GetTempPath(), "typed.bin")
        File.WriteAllBytes(FilePath, TestBytes(100))
        UI(Sub() ShowMemoSend(""))
        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.SenderIDLabel.Text = "")

        UILater(Sub() Press(Send.Icon2))
        ChatTests.AnswerFileDialog(Send.OpenFileDialog, FilePath)
        UILater(Sub() Press(Send.PictureBox_ReceiveUser))
        PickUsers("lee")
        WaitFor(Function() UI(Function() Send.SenderIDLabel.Text = "[과장] 이영희" AndAlso Send.ListView.Items.Count = 1))

        Dim Place As Point = UI(Function() Send.RichTextBox.PointToScreen(New Point(30, 20)))
        Process.Start("xdotool", "mousemove " & Place.X & " " & Place.Y & " click 1 sleep 0.3 type --delay 20 typed").WaitForExit()
        WaitFor(Function() UI(Function() Send.RichTextBox.Text = "typed"), 5)
        UI(Sub() Press(Send.Icon3))
        Lee.WaitFrame("AS", Function(F) F(8) = "typed", 20)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub SendMemo_FromChatWindow_GoesToTheParticipants()
        LoginKim()
        Dim Lee As New Peer("lee")
        WaitFor(Function() UI(Function() CType(CompanyTreeNodeList("Ulee").Tag, UserInfoType).LoginState = 1))
        UI(Sub()
               RightClickUser("lee")
               Main.PopupMenu_대화하기.PerformClick()
               Main.PopupMenu.Close()
           End Sub)
        Dim Chat As Form_Dialog = Nothing
        WaitFor(Function() UI(Function()
                                  For Each Dialog As Form_Dialog In UserDialogList.Values
                                      If Dialog.DestinationID = "lee" AndAlso Dialog.Visible Then Chat = Dialog
                                  Next
                                  Return Chat IsNot Nothing
                              End Function))

        UI(Sub() Press(Chat.Memo_Button))

        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.SenderIDLabel.Text = "[과장] 이영희")
        UI(Sub()
               Send.Close()
               Chat.Close()
           End Sub)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub ReceiveMemo_PopupOpensTheMemoWindowInTheSendersFont()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim Before As Integer = UI(Function() CInt(Val(Mid(Main.MemoLabel.Text, 2))))

        Dim MemoID As String = PeerMemo(Lee, "kim", "빨간 글씨", "", "굴림" & Chr(3) & "12" & Chr(3) & "1" & Chr(3) & "-65536")

        WaitFor(Function() UI(Function() Main.MemoLabel.Text = "(" & (Before + 1) & ")"))
        Dim Popup As Form_Popup = WaitPopup(MemoID)
        Dim Window As Form_MemoReceive = Popup.DestinationForm
        UI(Sub() Press(Popup.PromptLabel))
        WaitFor(Function() UI(Function() Window.Visible))
        UI(Sub()
               Assert.Equal("[과장] 이영희", Window.SenderIDLabel.Text)
               Assert.Contains("빨간 글씨", Window.RichTextBox.Text)
               Assert.True(Window.RichTextBox.Font.Bold)
               Assert.Equal(12.0!, Window.RichTextBox.Font.Size)
               Assert.Equal(Color.Red.ToArgb, Window.RichTextBox.ForeColor.ToArgb)
               Window.Close()
           End Sub)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub ReceiveMemo_OpensTheWindowAtOnceWhenSetSo()
        LoginKim()
        Dim Lee As New Peer("lee")
        UI(Sub() EnvironmentInfo.MemoReceiveType = 1)
        Try
            Dim MemoID As String = PeerMemo(Lee, "kim", "바로 열리는 쪽지")

            Dim Window As Form_MemoReceive = Nothing
            WaitFor(Function() UI(Function()
                                      For Each Form As Form_MemoReceive In MemoReceiveList
                                          If Form.MemoGuid = MemoID AndAlso Form.Visible Then Window = Form
                                      Next
                                      Return Window IsNot Nothing
                                  End Function))
            UI(Sub() Window.Close())
        Finally
            UI(Sub() EnvironmentInfo.MemoReceiveType = 0)
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OfflineMemo_IsCountedAndListedAtLogin()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim MemoID As String = PeerMemo(Lee, "park", "자리에 없을 때 온 쪽지")
        Lee.Close()
        Dim Park As New Peer("park")
        Park.Send("AApark")
        Dim Unread As String = Park.WaitFrame("AA")(2)
        Park.Close()

        Messenger.Login("park")

        Assert.Equal("(" & Unread & ")", UI(Function() Main.MemoLabel.Text))
        Dim Box As Form_MemoBox = OpenMemoBox()
        UI(Sub()
               Assert.NotNull(ReceivedMemo(MemoID).MemoID)
               Box.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub ReadReceipt_ShowsInTheSentBoxOnceTheMemoIsRead()
        LoginKim()
        Dim Lee As New Peer("lee")
        UI(Sub() ShowMemoSend("lee"))
        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.SenderIDLabel.Text = "[과장] 이영희")
        Dim Subject As String = "수신 확인 " & Guid.NewGuid.ToString("N")
        UI(Sub()
               Assert.True(Send.ReceiveCheck.Checked)
               Send.RichTextBox.Text = Subject
               Press(Send.Icon3)
           End Sub)
        Dim Memo As String() = Lee.WaitFrame("AS", Function(F) F(8) = Subject)
        Assert.Equal("0", Memo(9))
        Dim Box As Form_MemoBox = OpenMemoBox()
        ClickNode(Box, "보낸 쪽지함")
        WaitFor(Function() UI(Function() Box.TreeView.Enabled AndAlso SentMemo(Memo(2)).MemoID IsNot Nothing))
        Assert.Equal(0, UI(Function() SentMemo(Memo(2)).ReadCheck))

        Lee.Send("AW" & Memo(2))
        Lee.Send("AAlee")
        Lee.WaitFrame("AA")
        ClickNode(Box, "받은 쪽지함")
        ClickNode(Box, "보낸 쪽지함")

        WaitFor(Function() UI(Function() Box.TreeView.Enabled AndAlso SentMemo(Memo(2)).ReadCheck = 1))
        UI(Sub() Box.Close())
        Lee.Close()
    End Sub

    <Fact>
    Public Sub Reply_FromTheMemoWindow_GoesToTheSender()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim Window As Form_MemoReceive = OpenedMemo(PeerMemo(Lee, "kim", "답장 주세요"))

        UI(Sub() Press(Window.Icon1))

        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.SenderIDLabel.Text = "[과장] 이영희")
        UI(Sub()
               Send.RichTextBox.Text = "답장입니다"
               Press(Send.Icon3)
               Window.Close()
           End Sub)
        Assert.Equal("lee", Lee.WaitFrame("AS", Function(F) F(8) = "답장입니다")(4))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub Forward_FromTheMemoWindow_CarriesTheAttachment()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim Choi As New Peer("choi")
        Dim MemoID As String = Guid.NewGuid.ToString & "-lee"
        Dim FileData() As Byte = TestBytes(100)
        PeerUpload(Lee, MemoID, "전달.txt", FileData)
        Dim Window As Form_MemoReceive = OpenedMemo(PeerMemo(Lee, "kim", "전달할 쪽지", "전달.txt" & Chr(3) & "100" & Chr(3), , MemoID))

        UI(Sub() Press(Window.Icon2))
        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.ReadOnlyFlag)
        UILater(Sub() Press(Send.PictureBox_ReceiveUser))
        PickUsers("choi")
        WaitFor(Function() UI(Function() Send.SenderIDLabel.Text = "[사원] 최지은"))
        UI(Sub()
               Press(Send.Icon3)
               Window.Close()
           End Sub)

        Dim Memo As String() = Choi.WaitFrame("AS", Function(F) F(8) = "전달할 쪽지")
        Assert.Equal("kim", Memo(3))
        Assert.Equal("전달.txt" & Chr(3) & "100" & Chr(3), Memo(7))
        Choi.Send("BK" & Memo(2) & Chr(2) & "전달.txt" & Chr(2) & "0")
        Assert.Equal(Convert.ToBase64String(FileData), Split(Choi.WaitFrame("BK")(4), Chr(3))(1))
        Lee.Close()
        Choi.Close()
    End Sub

    <Fact>
    Public Sub DownloadAttachment_SavesItInTheReceiveFolder()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim MemoID As String = Guid.NewGuid.ToString & "-lee"
        Dim Name As String = "자료" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".bin"
        Dim FileData() As Byte = TestBytes(40000)
        PeerUpload(Lee, MemoID, Name, FileData)
        Dim Window As Form_MemoReceive = OpenedMemo(PeerMemo(Lee, "kim", "받아 가세요", Name & Chr(3) & "40000" & Chr(3), , MemoID))

        UI(Sub() Press(Window.LinkLabel6))

        WaitFor(Function() OpenForm("Form_MessageBox") IsNot Nothing, 20)
        Dim Done As Form_MessageBox = OpenForm("Form_MessageBox")
        UI(Sub()
               Assert.Equal("첨부 파일 다운로드를 완료 했습니다.", Done.Description_Label1.Text)
               Press(Done.Ok_Button)
           End Sub)
        Assert.Equal(FileData, File.ReadAllBytes(Path.Combine(UI(Function() EnvironmentInfo.FileReceivePath), Name)))
        UI(Sub() Window.Close())
        Lee.Close()
    End Sub

    <Fact>
    Public Sub MemoBox_OpensFromTheCounterAndShowsTheSelectedMemo()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim MemoID As String = PeerMemo(Lee, "kim", "보관함에서 읽기")

        UI(Sub() Press(Main.MemoLabel))

        Dim Box As Form_MemoBox = WaitMemoBox()
        SelectMemo(Box, MemoID)
        WaitFor(Function() UI(Function() Box.RichTextBox.Text.Contains("보관함에서 읽기")))
        UI(Sub()
               Assert.Equal("[과장] 이영희", Box.SenderLabel.Text)
               Assert.Equal(1, ReceivedMemo(MemoID).ReadCheck)
               Box.Close()
           End Sub)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub MemoBox_DeletesTheSelectedReceivedMemos()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim First As String = PeerMemo(Lee, "kim", "지울 쪽지 1")
        Dim Second As String = PeerMemo(Lee, "kim", "지울 쪽지 2")
        Dim Box As Form_MemoBox = OpenMemoBox()
        SelectMemo(Box, First)
        UI(Sub() Box.DataGridView2.Rows(ReceiveMemoList.IndexOf(ReceivedMemo(Second))).Selected = True)
        UILater(Sub() Press(Box.Icon4))
        AnswerQuestion()

        WaitFor(Function() UI(Function() ReceivedMemo(First).MemoID Is Nothing AndAlso ReceivedMemo(Second).MemoID Is Nothing))
        UI(Sub()
               Assert.Equal(ReceiveMemoList.Count, Box.DataGridView2.Rows.Count)
               Box.Close()
           End Sub)
        Box = OpenMemoBox()
        UI(Sub()
               Assert.Null(ReceivedMemo(First).MemoID)
               Assert.Null(ReceivedMemo(Second).MemoID)
               Box.Close()
           End Sub)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub MemoBox_DeletesASentMemoForOneRecipient()
        LoginKim()
        Dim Lee As New Peer("lee")
        UI(Sub() ShowMemoSend("lee" & Chr(3) & "park"))
        Dim Send As Form_MemoSend = WaitMemoSend(Function(F) F.SenderIDLabel.Text = "[과장] 이영희, [대리] 박민수")
        Dim Subject As String = "보낸 쪽지 " & Guid.NewGuid.ToString("N")
        UI(Sub()
               Send.RichTextBox.Text = Subject
               Press(Send.Icon3)
           End Sub)
        Dim MemoID As String = Lee.WaitFrame("AS", Function(F) F(8) = Subject)(2)
        Dim Box As Form_MemoBox = OpenMemoBox()
        ClickNode(Box, "보낸 쪽지함")
        WaitFor(Function() UI(Function() Box.TreeView.Enabled AndAlso SentMemo(MemoID, "park").MemoID IsNot Nothing))
        UI(Sub() Box.DataGridView3.CurrentCell = Box.DataGridView3.Rows(SendMemoList.IndexOf(SentMemo(MemoID, "park"))).Cells(1))

        UILater(Sub() Press(Box.Icon4))
        AnswerQuestion()

        WaitFor(Function() UI(Function() SentMemo(MemoID, "park").MemoID Is Nothing))
        ClickNode(Box, "받은 쪽지함")
        ClickNode(Box, "보낸 쪽지함")
        WaitFor(Function() UI(Function() Box.TreeView.Enabled AndAlso SentMemo(MemoID, "lee").MemoID IsNot Nothing))
        UI(Sub()
               Assert.Null(SentMemo(MemoID, "park").MemoID)
               Box.Close()
           End Sub)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub MemoBox_SearchSelectsTheMemosWithTheTitle()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim Word As String = Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim Hit As String = PeerMemo(Lee, "kim", "찾을 " & Word)
        PeerMemo(Lee, "kim", "다른 쪽지")
        Dim Box As Form_MemoBox = OpenMemoBox()

        UI(Sub()
               Box.ComboBox.SelectedIndex = 1
               Box.SearchText.Text = Word
               Press(Box.SearchButton)
           End Sub)

        UI(Sub()
               Assert.Equal(1, Box.DataGridView2.SelectedRows.Count)
               Assert.Equal(Hit, ReceiveMemoList(Box.DataGridView2.SelectedRows(0).Index).MemoID)
               Box.Close()
           End Sub)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub MemoBox_ShowsTheProfileOfTheSender()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim MemoID As String = PeerMemo(Lee, "kim", "누가 보냈나")
        Dim Box As Form_MemoBox = OpenMemoBox()
        SelectMemo(Box, MemoID)

        UI(Sub() Press(Box.Icon5))

        WaitFor(Function() OpenForm("Form_UserProfile") IsNot Nothing)
        Dim Profile As Form_Profile = OpenForm("Form_UserProfile")
        UI(Sub()
               Assert.Equal("lee", Profile.Label18.Text)
               Profile.Close()
               Box.Close()
           End Sub)
        Lee.Close()
    End Sub

    <Fact>
    Public Sub MemoBox_ForwardsTheSelectedMemoToPickedUsers()
        LoginKim()
        Dim Lee As New Peer("lee")
        Dim Choi As New Peer("choi")
        Dim MemoID As String = PeerMemo(Lee, "kim", "보관함에서 전달")
        Dim Box As Form_MemoBox = OpenMemoBox()
        SelectMemo(Box, MemoID)

        UILater(Sub() Press(Box.Icon3))
        PickUsers("choi")

        Dim Memo As String() = Choi.WaitFrame("AS", Function(F) F(8) = "보관함에서 전달")
        Assert.Equal("kim", Memo(3))
        Assert.Equal("보관함에서 전달", RtfText(Memo(6)).TrimEnd)
        UI(Sub() Box.Close())
        Lee.Close()
        Choi.Close()
    End Sub

    ' The stand-in server's rules.

    <Fact>
    Public Sub Server_TakesAttachmentsInChunksAndHandsThemOut()
        Messenger.Start()
        Dim Lee As New Peer("lee")
        Dim MemoID As String = Guid.NewGuid.ToString & "-lee"
        Dim FileData() As Byte = TestBytes(40000)

        Lee.Send("BH1" & Chr(2) & MemoID & Chr(2) & "a.bin" & Chr(2) & "40000")
        For Each Offset As Integer In {0, 16384, 32768}
            Assert.Equal(Offset.ToString, Lee.WaitFrame("BI")(4))
            Lee.Send("BI" & MemoID & Chr(2) & "a.bin" & Chr(2) & Offset & Chr(3) & Convert.ToBase64String(FileData, Offset, Math.Min(16384, 40000 - Offset)))
        Next
        Lee.Send("BK" & MemoID & Chr(2) & "a.bin" & Chr(2) & "32768")
        Dim Chunk As String() = Lee.WaitFrame("BK")
        Lee.Send("BK" & MemoID & Chr(2) & "a.bin" & Chr(2) & "40000")
        Dim Finished As String() = Lee.WaitFrame("BK")
        Lee.Send("BK" & MemoID & Chr(2) & "b.bin" & Chr(2) & "0")
        Dim Missing As String() = Lee.WaitFrame("BK")

        SyncLock Lee.Frames
            Assert.Null(Lee.Frames.Find(Function(F) F(0) = "BI"))
        End SyncLock
        Assert.Equal("32768" & Chr(3) & Convert.ToBase64String(FileData, 32768, 7232), Chunk(4))
        Assert.Equal("2", Finished(1))
        Assert.Equal("3", Missing(1))
        Lee.Close()
    End Sub

    <Fact>
    Public Sub Server_KeepsMemosForOfflineUsersAndCountsThemAtLogin()
        Messenger.Start()
        Dim Lee As New Peer("lee")
        Dim Jung As New Peer("jung")
        Jung.Send("AAjung")
        Dim Unread As Integer = CInt(Jung.WaitFrame("AA")(2))
        Jung.Close()
        Thread.Sleep(300)
        Dim MemoID As String = PeerMemo(Lee, "jung", "나중에 읽을 쪽지")

        Jung = New Peer("jung")
        Jung.Send("AAjung")
        Assert.Equal((Unread + 1).ToString, Jung.WaitFrame("AA")(2))
        Assert.Contains(MemoID, BoxIDs(Jung, "BA"))
        Jung.Send("AW" & MemoID)
        Jung.Send("AAjung")
        Assert.Equal(Unread.ToString, Jung.WaitFrame("AA")(2))
        Lee.Close()
        Jung.Close()
    End Sub

    <Fact>
    Public Sub Server_DeletesReceivedAndSentMemosPerBox()
        Messenger.Start()
        Dim Lee As New Peer("lee")
        Dim Choi As New Peer("choi")
        Dim Jung As New Peer("jung")
        Dim MemoID As String = PeerMemo(Lee, "choi" & Chr(3) & "jung", "지울 쪽지")

        Choi.Send("AX" & MemoID)
        Jung.Send("BC" & MemoID)
        Lee.Send("BC" & MemoID & Chr(2) & "choi")

        Assert.Equal("1", Choi.WaitFrame("AX")(1))
        Assert.Equal("1", Jung.WaitFrame("BC")(1))
        Assert.Equal("1", Lee.WaitFrame("BC")(1))
        Assert.DoesNotContain(MemoID, BoxIDs(Choi, "BA"))
        Assert.DoesNotContain(MemoID, BoxIDs(Jung, "BA"))
        Assert.Equal(New String() {"jung"}, BoxRows(Lee, "BB").FindAll(Function(F) F(2) = MemoID).ConvertAll(Function(F) F(3)).ToArray)
        Lee.Close()
        Choi.Close()
        Jung.Close()
    End Sub

    ' Helpers.

    ' kim logged in, with memos arriving as popups (the default MemoReceiveType).
    Private Sub LoginKim()
        Messenger.Login("kim")
        UI(Sub() EnvironmentInfo.MemoReceiveType = 0)
    End Sub

    ' A memo from a peer: its RTF comes from a RichTextBox like the client's; font is name\3size\3style\3argb.
    Private Function PeerMemo(ByVal From As Peer, ByVal Receivers As String, ByVal Text As String, Optional ByVal Files As String = "", Optional ByVal FontData As String = "", Optional ByVal MemoID As String = "") As String
        If MemoID = "" Then MemoID = Guid.NewGuid.ToString & "-" & From.UserID
        If FontData = "" Then FontData = "굴림" & Chr(3) & "9" & Chr(3) & "0" & Chr(3) & Black
        Dim Rtf As String = UI(Function()
                                   Using Box As New RichTextBox
                                       Box.Text = Text
                                       Return GetRtf(Box)
                                   End Using
                               End Function)
        From.Send("AS" & MemoID & Chr(2) & From.UserID & Chr(2) & Receivers & Chr(2) & FontData & Chr(2) & Rtf & Chr(2) & Files & Chr(2) & Text & Chr(2) & "0")
        From.WaitFrame("AZ")
        Return MemoID
    End Function

    ' Uploads a file the way Form_MemoSend does: BH1, then one BI chunk per BI reply.
    Private Sub PeerUpload(ByVal From As Peer, ByVal MemoID As String, ByVal Name As String, ByVal FileData() As Byte)
        From.Send("BH1" & Chr(2) & MemoID & Chr(2) & Name & Chr(2) & FileData.Length)
        Dim Offset As Integer = 0
        Do While Offset < FileData.Length
            Offset = CInt(From.WaitFrame("BI")(4))
            From.Send("BI" & MemoID & Chr(2) & Name & Chr(2) & Offset & Chr(3) & Convert.ToBase64String(FileData, Offset, Math.Min(16384, FileData.Length - Offset)))
            Offset += 16384
        Loop
        WaitFor(Function() File.Exists(Path.Combine(Messenger.Server.FileFolder, MemoID, Name)) AndAlso New FileInfo(Path.Combine(Messenger.Server.FileFolder, MemoID, Name)).Length = FileData.Length)
    End Sub

    ' A right click on a user in the company tree: selects the user and opens the tree's menu.
    Private Sub RightClickUser(ByVal UserID As String)
        Press(Main.Picture_Company)
        Dim Bounds As Rectangle = CompanyTreeNodeList("U" & UserID).Bounds
        Dim Args As New MouseEventArgs(MouseButtons.Right, 1, Bounds.X + 5, Bounds.Y + Bounds.Height \ 2, 0)
        Raise(Main.CompanyTree, "OnMouseDown", Args)
        Raise(Main.CompanyTree, "OnMouseUp", Args)
    End Sub

    ' The memo's window, opened from its popup.
    Private Function OpenedMemo(ByVal MemoID As String) As Form_MemoReceive
        Dim Popup As Form_Popup = WaitPopup(MemoID)
        Dim Window As Form_MemoReceive = Popup.DestinationForm
        UI(Sub() Press(Popup.PromptLabel))
        WaitFor(Function() UI(Function() Window.Visible))
        Return Window
    End Function

    Private Function WaitPopup(ByVal MemoID As String) As Form_Popup
        Dim Found As Form_Popup = Nothing
        WaitFor(Function() UI(Function()
                                  For Each Form As Form In Application.OpenForms
                                      If TypeOf Form Is Form_Popup AndAlso TypeOf CType(Form, Form_Popup).DestinationForm Is Form_MemoReceive AndAlso CType(CType(Form, Form_Popup).DestinationForm, Form_MemoReceive).MemoGuid = MemoID Then Found = Form
                                  Next
                                  Return Found IsNot Nothing
                              End Function))
        Return Found
    End Function

    ' Checks these users in the user picker that a handler opened and presses OK.
    Public Shared Sub PickUsers(ByVal ParamArray UserIDs() As String)
        WaitFor(Function() OpenForm("Form_UserList") IsNot Nothing AndAlso UI(Function() OpenForm("Form_UserList").Visible))
        Dim Picker As Form_UserList = OpenForm("Form_UserList")
        UI(Sub()
               For Each Node As TreeNode In AllNodes(Picker.CompanyTree.Nodes)
                   If Array.Exists(UserIDs, Function(ID) "U" & ID = CType(Node.Tag, UserInfoType).LoginID) Then Node.Checked = True
               Next
               Press(Picker.Ok_Button)
           End Sub)
    End Sub

    Private Function WaitMemoSend(ByVal Test As Func(Of Form_MemoSend, Boolean)) As Form_MemoSend
        Dim Found As Form_MemoSend = Nothing
        WaitFor(Function() UI(Function()
                                  For Each Form As Form_MemoSend In MemoSendList
                                      If Form.Visible AndAlso Test(Form) Then Found = Form
                                  Next
                                  Return Found IsNot Nothing
                              End Function))
        Return Found
    End Function

    ' The memo box from the main window's menu, once its received list has arrived.
    Private Function OpenMemoBox() As Form_MemoBox
        UI(Sub()
               If Application.OpenForms("Form_MemoBox") IsNot Nothing Then Application.OpenForms("Form_MemoBox").Close()
               Main.MainMenu_쪽지보관함열기.PerformClick()
           End Sub)
        Return WaitMemoBox()
    End Function

    Private Function WaitMemoBox() As Form_MemoBox
        WaitFor(Function() OpenForm("Form_MemoBox") IsNot Nothing)
        Dim Box As Form_MemoBox = OpenForm("Form_MemoBox")
        WaitFor(Function() UI(Function() Box.Visible AndAlso Box.LabelInfo.Text.StartsWith("받은 쪽지함에")))
        Return Box
    End Function

    Private Sub SelectMemo(ByVal Box As Form_MemoBox, ByVal MemoID As String)
        UI(Sub() Box.DataGridView2.CurrentCell = Box.DataGridView2.Rows(ReceiveMemoList.IndexOf(ReceivedMemo(MemoID))).Cells(1))
    End Sub

    ' A click on a node of the memo box's tree, as the mouse gives it.
    Private Sub ClickNode(ByVal Box As Form_MemoBox, ByVal Text As String)
        UI(Sub()
               For Each Node As TreeNode In AllNodes(Box.TreeView.Nodes)
                   If Node.Text = Text Then
                       Dim Point As Point = New Point(Node.Bounds.X + 5, Node.Bounds.Y + Node.Bounds.Height \ 2)
                       Raise(Box.TreeView, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, Point.X, Point.Y, 0))
                   End If
               Next
           End Sub)
    End Sub

    Private Sub AnswerQuestion()
        WaitFor(Function() OpenForm("Form_QuestionBox") IsNot Nothing)
        UI(Sub() Press(CType(OpenForm("Form_QuestionBox"), Form_QuetionBox).Ok_Button))
    End Sub

    Private Function ReceivedMemo(ByVal MemoID As String) As MemoInfoType
        For Each Memo As MemoInfoType In ReceiveMemoList
            If Memo.MemoID = MemoID Then Return Memo
        Next
        Return Nothing
    End Function

    Private Function SentMemo(ByVal MemoID As String, Optional ByVal Receiver As String = "") As MemoInfoType
        For Each Memo As MemoInfoType In SendMemoList
            If Memo.MemoID = MemoID AndAlso (Receiver = "" Or Memo.SenderID = Receiver) Then Return Memo
        Next
        Return Nothing
    End Function

    ' The records of a peer's received (BA) or sent (BB) box, read to the end of the stream.
    Private Function BoxRows(ByVal User As Peer, ByVal Code As String) As List(Of String())
        Dim Rows As New List(Of String())
        User.Send(Code)
        Do
            Dim Frame As String() = User.WaitFrame(Code)
            If Frame(1) = "1" Then Rows.Add(Frame)
            If Frame(1) <> "0" And Frame(1) <> "1" Then Return Rows
        Loop
    End Function

    Private Function BoxIDs(ByVal User As Peer, ByVal Code As String) As List(Of String)
        Return BoxRows(User, Code).ConvertAll(Function(F) F(2))
    End Function

    Private Function RtfText(ByVal Rtf As String) As String
        Return UI(Function()
                      Using Box As New RichTextBox
                          Box.Rtf = Rtf
                          Return Box.Text
                      End Using
                  End Function)
    End Function

    Private Shared Function AllNodes(ByVal Nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim List As New List(Of TreeNode)
        For Each Node As TreeNode In Nodes
            List.Add(Node)
            List.AddRange(AllNodes(Node.Nodes))
        Next
        Return List
    End Function

    Private Function TestBytes(ByVal Size As Integer) As Byte()
        Dim Data(Size - 1) As Byte
        Call New Random(Size).NextBytes(Data)
        Return Data
    End Function

End Class
