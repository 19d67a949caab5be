Imports System.Net
Imports System.Net.Sockets

' File transfer in a chat window: the offer (BD), download, save as, refusal and cancel from either
' side, in 16 KiB chunks over the peer link or through the server (BG 1 to 5), through the client's
' own code. The test client is kim; the other side is a Peer (and, for the peer link, a PeerLink).
Public Class FileTransferTests

    ' A file of several hundred KiB, so that it takes many chunks.
    Private Shared Function MakeFile(ByVal Name As String, Optional ByVal Size As Integer = 300000) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "send" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Data(Size - 1) As Byte
        Call New Random(Size).NextBytes(Data)
        File.WriteAllBytes(Path.Combine(Folder, Name), Data)
        Return Path.Combine(Folder, Name)
    End Function

    Private Shared Function UniqueName(ByVal Name As String) As String
        Return Guid.NewGuid.ToString("N").Substring(0, 8) & "-" & Name
    End Function

    ' The Peer offers the file to kim (BD) in a new one-to-one room and returns the room's window.
    Private Shared Function Offer(ByVal Sender As Peer, ByVal FileName As String, Optional ByVal Handle As Integer = 1) As Form_Dialog
        Dim DialogGuid As String = Guid.NewGuid.ToString & "-" & Sender.UserID
        WaitFor(Function() UI(Function() GetUserInfo(Sender.UserID).LoginState = 1))
        Sender.Send("BD" & DialogGuid & Chr(2) & Sender.UserID & Chr(2) & ChatTests.Users(Sender.UserID, "kim") & Chr(2) & Chr(2) & Path.GetFileName(FileName) & Chr(3) & New FileInfo(FileName).Length & Chr(3) & Handle & Chr(3))
        WaitFor(Function() ChatTests.Dialogs.Exists(Function(D) D.DialogGuid = DialogGuid AndAlso ChatTests.Transcript(D).Contains("(다운로드)")))
        Return ChatTests.Dialogs.Find(Function(D) D.DialogGuid = DialogGuid)
    End Function

    ' The sending Peer's side through the server: answers each BG3 (offset) with BG4 (that chunk)
    ' until the receiver asks no more, or only the first Chunks chunks.
    Private Shared Sub Serve(ByVal Sender As Peer, ByVal FileName As String, Optional ByVal Chunks As Integer = Integer.MaxValue)
        Dim Data() As Byte = File.ReadAllBytes(FileName)
        For Count As Integer = 1 To Chunks
            Dim Request() As String = Nothing
            Try
                Request = Sender.WaitFrame("BG", Function(F) F(2) = "3", 3)
            Catch ex As TimeoutException
                Exit For
            End Try
            Dim Offset As Integer = CInt(Request(7))
            Sender.Send("BG4" & Chr(2) & Sender.UserID & Chr(2) & "kim" & Chr(2) & Request(5) & Chr(2) & Request(6) & Chr(2) & Offset & Chr(3) & Convert.ToBase64String(Data, Offset, Math.Min(16384, Data.Length - Offset)))
        Next
    End Sub

    ' The receiving Peer's side through the server of an offer (BD) from kim: BG1, then BG3 for
    ' each next offset, gathering the BG4 chunks; stops after Chunks chunks.
    Private Shared Function Fetch(ByVal Receiver As Peer, ByVal OfferFrame() As String, Optional ByVal Item As Integer = 0, Optional ByVal Chunks As Integer = Integer.MaxValue) As Byte()
        Dim Fields() As String = Split(OfferFrame(6), Chr(3))
        Dim Size As Long = CLng(Fields(Item * 3 + 1))
        Dim Handle As String = Fields(Item * 3 + 2)
        Dim Head As String = Chr(2) & Receiver.UserID & Chr(2) & "kim" & Chr(2) & OfferFrame(2) & Chr(2) & Handle & Chr(2)
        Dim Data As New MemoryStream
        Receiver.Send("BG1" & Head)
        Do While Data.Length < Size And Chunks > 0
            Receiver.Send("BG3" & Head & Data.Length)
            Dim Chunk() As String = Split(Receiver.WaitFrame("BG", Function(F) F(2) = "4" AndAlso F(6) = Handle)(7), Chr(3))
            Assert.Equal(Data.Length.ToString, Chunk(0))
            Dim Bytes() As Byte = Convert.FromBase64String(Chunk(1))
            Data.Write(Bytes, 0, Bytes.Length)
            Chunks -= 1
        Loop
        Return Data.ToArray
    End Function

    ' Opens a one-to-one chat with the user from the company tree.
    Private Shared Function OpenChat(ByVal UserID As String) As Form_Dialog
        ChatTests.ClickUser(UserID, 2)
        Return ChatTests.FindDialog("kim", UserID)
    End Function

    <Fact>
    Public Sub FileButton_OffersTheFileThatThePeerDownloads()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("보고서.bin"))
        Try
            Dim Dialog As Form_Dialog = OpenChat("lee")

            UILater(Sub() Press(Dialog.PictureBox_파일))
            ChatTests.AnswerFileDialog(Dialog.OpenFileDialog, FileName)

            Dim OfferFrame() As String = Lee.WaitFrame("BD")
            Assert.Equal(New String() {Dialog.DialogGuid, "kim", ChatTests.Users("kim", "lee"), ""}, OfferFrame.Skip(2).Take(4).ToArray)
            Assert.Equal(Path.GetFileName(FileName) & Chr(3) & "300000" & Chr(3) & "1" & Chr(3), OfferFrame(6))
            Assert.Equal(File.ReadAllBytes(FileName), Fetch(Lee, OfferFrame))
            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("[과장] 이영희 님께 파일 전송을 완료 했습니다."))
            Assert.Contains("파일 전송을 완료 했습니다.", ChatTests.Transcript(Dialog))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FileMenu_OffersSeveralFiles()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim First As String = MakeFile(UniqueName("하나.txt"), 1000)
        Dim Second As String = MakeFile(UniqueName("둘.txt"), 2000)
        Try
            Dim Dialog As Form_Dialog = OpenChat("lee")

            UILater(Sub() Dialog.MainMenu_파일보내기.PerformClick())
            ChatTests.AnswerFileDialog(Dialog.OpenFileDialog, """" & First & """ """ & Second & """")

            Dim Items() As String = Split(Lee.WaitFrame("BD")(6), Chr(3))
            Assert.Equal(New String() {Path.GetFileName(First), "1000", Path.GetFileName(Second), "2000"}, New String() {Items(0), Items(1), Items(3), Items(4)})
            Assert.NotEqual(Items(2), Items(5))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FilesDroppedIntoTheWindow_AreOffered()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("끌어온.bin"), 5000)
        Dim Empty As String = MakeFile(UniqueName("빈.bin"), 0)
        Try
            Dim Dialog As Form_Dialog = OpenChat("lee")

            UI(Sub()
                   Dim Data As New DataObject(DataFormats.FileDrop, New String() {FileName, Empty})
                   Dim Drop As New DragEventArgs(Data, 0, 10, 10, DragDropEffects.Copy, DragDropEffects.None)
                   Raise(Dialog.RichTextBox, "OnDragEnter", Drop)
                   Assert.Equal(DragDropEffects.Copy, Drop.Effect)
                   Raise(Dialog.RichTextBox, "OnDragDrop", Drop)
               End Sub)

            Assert.Equal(Path.GetFileName(FileName) & Chr(3) & "5000" & Chr(3) & "1" & Chr(3), Lee.WaitFrame("BD")(6))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SendFileInTheTreeMenu_OpensTheChatWithTheOffer()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("트리.bin"), 7000)
        Try
            ChatTests.ClickUser("lee")
            UILater(Sub() Main.PopupMenu_파일보내기.PerformClick())
            ChatTests.AnswerFileDialog(Main.OpenFileDialog, FileName)

            Dim Dialog As Form_Dialog = ChatTests.FindDialog("kim", "lee")
            Dim OfferFrame() As String = Lee.WaitFrame("BD")
            Assert.Equal(Dialog.DialogGuid, OfferFrame(2))
            Assert.Equal(Path.GetFileName(FileName) & Chr(3) & "7000" & Chr(3) & "1" & Chr(3), OfferFrame(6))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Download_OverThePeerLink_WritesTheFileToTheReceiveFolder()
        Login("kim")
        Dim Link As New PeerLink
        Dim Lee As New Peer("lee", LinkPort:=Link.Port)
        Dim FileName As String = MakeFile(UniqueName("직접.bin"))
        Try
            Dim Dialog As Form_Dialog = Offer(Lee, FileName)
            Assert.Equal(New String() {"AA", "kim"}, Link.WaitFrame("AA"))

            ChatTests.ClickLink(Dialog, "(다운로드)")
            Link.WaitFrame("BG", Function(F) F(1) = "1")
            Dim Data() As Byte = File.ReadAllBytes(FileName)
            Do
                Dim Request() As String = Link.WaitFrame("BG", Function(F) F(1) = "3")
                Dim Offset As Integer = CInt(Request(6))
                Link.Send("BG4" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Request(4) & Chr(2) & Request(5) & Chr(2) & Offset & Chr(3) & Convert.ToBase64String(Data, Offset, Math.Min(16384, Data.Length - Offset)))
                If Offset + 16384 >= Data.Length Then Exit Do
            Loop

            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("파일 다운로드를 완료 했습니다."))
            Assert.Equal(Data, File.ReadAllBytes(Path.Combine(UI(Function() EnvironmentInfo.FileReceivePath), Path.GetFileName(FileName))))
            SyncLock Lee.Frames
                Assert.DoesNotContain(Lee.Frames, Function(F) F(0) = "BG")
            End SyncLock
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
            Link.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Download_ThroughTheServerWithoutPeerLink_WritesTheFileAndOffersToOpenIt()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("서버.bin"))
        Try
            Dim Dialog As Form_Dialog = Offer(Lee, FileName)

            ChatTests.ClickLink(Dialog, "(다운로드)")
            Lee.WaitFrame("BG", Function(F) F(2) = "1")
            Serve(Lee, FileName)

            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("파일 다운로드를 완료 했습니다."))
            Assert.Equal(File.ReadAllBytes(FileName), File.ReadAllBytes(Path.Combine(UI(Function() EnvironmentInfo.FileReceivePath), Path.GetFileName(FileName))))
            Assert.Contains("(열기)" & Chr(1) & "E", ChatTests.Transcript(Dialog))
            Assert.Contains("(다운받은 폴더열기)" & Chr(1) & "O", ChatTests.Transcript(Dialog))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SaveAs_WritesTheFileWhereThePickerSays()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("다른이름.bin"))
        Dim Target As String = Path.Combine(Path.GetTempPath(), UniqueName("saved.bin"))
        Try
            Dim Dialog As Form_Dialog = Offer(Lee, FileName)

            UILater(Sub() ChatTests.ClickLink(Dialog, "(다른이름으로)"))
            ChatTests.AnswerFileDialog(Dialog.SaveFileDialog1, Target)
            Lee.WaitFrame("BG", Function(F) F(2) = "1")
            Serve(Lee, FileName)

            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("파일 다운로드를 완료 했습니다."))
            Assert.Equal(File.ReadAllBytes(FileName), File.ReadAllBytes(Target))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Refusing_TellsTheSender()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("거절.bin"), 1000)
        Try
            Dim Dialog As Form_Dialog = Offer(Lee, FileName, 7)

            ChatTests.ClickLink(Dialog, "(취소)")

            Dim Refusal() As String = Lee.WaitFrame("BG", Function(F) F(2) = "5")
            Assert.Equal(New String() {"kim", "lee", Dialog.DialogGuid, "7"}, Refusal.Skip(3).Take(4).ToArray)
            Assert.Contains("파일 다운로드를 취소 했습니다.", ChatTests.Transcript(Dialog))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelInTheReceivingWindow_StopsTheDownloadAndTellsTheSender()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("받다가.bin"))
        Dim ReceivePath As String = UI(Function() EnvironmentInfo.FileReceivePath)
        Try
            Dim Dialog As Form_Dialog = Offer(Lee, FileName)
            ChatTests.ClickLink(Dialog, "(다운로드)")
            Serve(Lee, FileName, 2)
            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("다운로드중.."))

            ChatTests.ClickLink(Dialog, "(취소)")

            Lee.WaitFrame("BG", Function(F) F(2) = "5")
            Assert.Contains("파일 다운로드를 취소 했습니다.", ChatTests.Transcript(Dialog))

            ' A receive folder that is not there stops the next download the same way, with a message.
            UI(Sub() EnvironmentInfo.FileReceivePath = Path.Combine(Path.GetTempPath(), "missing" & Guid.NewGuid.ToString("N")))
            Dim Missing As Form_Dialog = Offer(Lee, FileName, 2)
            UILater(Sub() ChatTests.ClickLink(Missing, "(다운로드)"))
            MainWindowTests.CloseMessageBox()
            Lee.WaitFrame("BG", Function(F) F(2) = "5" AndAlso F(6) = "2")
            Assert.Contains("파일 다운로드를 취소 했습니다.", ChatTests.Transcript(Missing))
        Finally
            UI(Sub() EnvironmentInfo.FileReceivePath = ReceivePath)
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelBySender_StopsTheDownload()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("보내다가.bin"))
        Try
            Dim Dialog As Form_Dialog = Offer(Lee, FileName, 3)
            ChatTests.ClickLink(Dialog, "(다운로드)")
            Serve(Lee, FileName, 2)
            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("다운로드중.."))

            Lee.Send("BG2" & Chr(2) & "lee" & Chr(2) & ChatTests.Users("lee", "kim") & Chr(2) & Dialog.DialogGuid & Chr(2) & "3" & Chr(2))

            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("파일 다운로드가 취소 되었습니다."))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelInTheSendingWindow_TellsTheReceiversAndTheirRefusalIsShown()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Dim FileName As String = MakeFile(UniqueName("그만.bin"))
        Try
            ChatTests.ClickNode(UI(Function() Main.CompanyTree.Nodes(0)))
            UI(Sub() Main.PopupMenu_대화하기.PerformClick())
            Dim Dialog As Form_Dialog = ChatTests.FindDialog("kim", "lee", "park")
            UILater(Sub() Dialog.MainMenu_파일보내기.PerformClick())
            ChatTests.AnswerFileDialog(Dialog.OpenFileDialog, FileName)
            Dim OfferFrame() As String = Lee.WaitFrame("BD")
            Park.WaitFrame("BD")

            Dim Part() As Byte = Fetch(Lee, OfferFrame, Chunks:=2)
            Park.Send("BG5" & Chr(2) & "park" & Chr(2) & "kim" & Chr(2) & Dialog.DialogGuid & Chr(2) & "1" & Chr(2))
            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("[대리] 박민수 님께 파일 전송이 취소 되었습니다."))

            ChatTests.ClickLink(Dialog, "(취소)")

            Dim Cancel() As String = Lee.WaitFrame("BG", Function(F) F(2) = "2")
            Assert.Equal(New String() {"kim", ChatTests.Users("kim", "lee", "park"), Dialog.DialogGuid, "1"}, Cancel.Skip(3).Take(4).ToArray)
            Assert.Contains("파일 전송을 취소 했습니다.", ChatTests.Transcript(Dialog))
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
            Park.Close()
        End Try
    End Sub

    ' The receiver takes a chunk only at a whole, non-negative offset and only inside the offered
    ' size; any other chunk ends the download with an error and no further request.
    <Theory>
    <InlineData("-16384")>
    <InlineData("0.5")>
    <InlineData("290000")>
    Public Sub ChunkOutsideTheFile_EndsTheDownloadWithAnError(ByVal Offset As String)
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim FileName As String = MakeFile(UniqueName("잘못.bin"))
        Try
            Dim Dialog As Form_Dialog = Offer(Lee, FileName)
            ChatTests.ClickLink(Dialog, "(다운로드)")
            Dim Request() As String = Lee.WaitFrame("BG", Function(F) F(2) = "3")

            Lee.Send("BG4" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Request(5) & Chr(2) & Request(6) & Chr(2) & Offset & Chr(3) & Convert.ToBase64String(New Byte(16383) {}))

            WaitFor(Function() ChatTests.Transcript(Dialog).Contains("파일 다운로드중 오류가 발생 했습니다."))
            Thread.Sleep(500)
            SyncLock Lee.Frames
                Assert.DoesNotContain(Lee.Frames, Function(F) F(0) = "BG" AndAlso F(2) = "3")
            End SyncLock
        Finally
            ChatTests.CloseDialogs()
            Lee.Close()
        End Try
    End Sub

End Class

' The other end of a peer link (Class_User): listens where a Peer's login says it does, takes the
' client's connection and keeps the frames that arrive ("MC" code body, plain text) as
' {code, field 0, field 1, ...}.
Public Class PeerLink
    Public Port As Integer = FreePort()
    Public Frames As New List(Of String())
    Private Listener As New TcpListener(IPAddress.Loopback, Port)
    Private Link As TcpClient

    Public Sub New()
        Listener.Start()
        Dim Reader As New Thread(AddressOf ReceiveProcess)
        Reader.IsBackground = True
        Reader.Start()
    End Sub

    Public Sub Send(ByVal Data As String)
        Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes("MC" & Data & Chr(127))
        Link.GetStream.Write(Bytes, 0, Bytes.Length)
    End Sub

    Public Function WaitFrame(ByVal Code As String, Optional ByVal Test As Func(Of String(), Boolean) = Nothing) As String()
        Dim Found As String() = Nothing
        WaitFor(Function()
                    SyncLock Frames
                        Found = Frames.Find(Function(F) F(0) = Code AndAlso (Test Is Nothing OrElse Test(F)))
                        If Found IsNot Nothing Then Frames.Remove(Found)
                    End SyncLock
                    Return Found IsNot Nothing
                End Function)
        Return Found
    End Function

    Public Sub Close()
        Listener.Stop()
        If Link IsNot Nothing Then Link.Close()
    End Sub

    Private Sub ReceiveProcess()
        Try
            Link = Listener.AcceptTcpClient()
            Dim Buffer As New List(Of Byte)
            Dim Chunk(65535) As Byte
            Do
                Dim Count As Integer = Link.GetStream.Read(Chunk, 0, Chunk.Length)
                If Count = 0 Then Exit Do
                For Index As Integer = 0 To Count - 1
                    If Chunk(Index) = 127 Then
                        Dim Frame As String = Text.Encoding.UTF8.GetString(Buffer.ToArray)
                        Buffer.Clear()
                        Dim Fields As New List(Of String) From {Mid(Frame, 3, 2)}
                        Fields.AddRange(Split(Mid(Frame, 5), Chr(2)))
                        SyncLock Frames
                            Frames.Add(Fields.ToArray)
                        End SyncLock
                    Else
                        Buffer.Add(Chunk(Index))
                    End If
                Next
            Loop
        Catch
        End Try
    End Sub
End Class
