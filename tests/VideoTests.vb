Imports System.Linq
Imports System.Reflection

' Video chat between the test client (kim) and lee: lee is a Peer on the protocol, and the video
' side of lee is a TCP connection of the test (VideoSide). The client's camera is the stand-in
' camera of stubs/DirectShowLib.
Public Class VideoTests

    Private Const Camera As String = "가상 카메라"

    ' Clicks a link of the chat window as RichEdit reports it: its shown text, Chr(1), its tag
    ' (L cancel, M accept, N refuse).
    Private Sub ClickLink(ByVal Dialog As Form_Dialog, ByVal Tag As String)
        UI(Sub() Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs("(링크)" & Chr(1) & Tag & "001")))
    End Sub

    ' Opens the chat window with this user by a double click on the user in the company tree.
    Private Function OpenChat(ByVal UserID As String) As Form_Dialog
        UI(Sub()
               Dim Node As TreeNode = CompanyTreeNodeList("U" & UserID)
               Node.EnsureVisible()
               Dim Args As New MouseEventArgs(MouseButtons.Left, 2, Node.Bounds.X + 5, Node.Bounds.Y + 5, 0)
               Raise(Main.CompanyTree, "OnMouseDown", Args)
               Raise(Main.CompanyTree, "OnMouseUp", Args)
               Raise(Main.CompanyTree, "OnMouseDoubleClick", Args)
           End Sub)
        Dim Dialog As Form_Dialog = Nothing
        WaitFor(Function()
                    Dialog = UI(Function() UserDialogList.Values.FirstOrDefault(Function(D) D.DestinationID = UserID))
                    Return Dialog IsNot Nothing
                End Function)
        Return Dialog
    End Function

    ' kim logs in with the stand-in camera chosen, lee logs in as a Peer.
    Private Function Begin() As Peer
        Login("kim")
        UI(Sub() EnvironmentInfo.VideoCaptureDevice = Camera)
        Dim Lee As New Peer("lee")
        WaitFor(Function() UI(Function() GetUserInfo("lee").LoginState <> 0))
        Return Lee
    End Function

    ' Closes what a test left open and logs lee out.
    Private Sub Finish(ByVal Lee As Peer, ByVal Dialog As Form_Dialog)
        UI(Sub()
               If Dialog IsNot Nothing AndAlso Not Dialog.IsDisposed Then Dialog.Close()
               If Application.OpenForms("Form_Video") IsNot Nothing Then Application.OpenForms("Form_Video").Close()
           End Sub)
        Lee.Close()
        WaitFor(Function() UI(Function() GetUserInfo("lee").LoginState = 0))
    End Sub

    ' lee asks kim for a video chat; the request shows in a chat window that opens for it.
    Private Function IncomingRequest(ByVal Lee As Peer) As Form_Dialog
        Dim DialogID As String = Guid.NewGuid.ToString
        Lee.Send("SA" & DialogID & Chr(2) & "lee" & Chr(2) & "lee" & Chr(3) & "kim" & Chr(3) & Chr(2) & Chr(2) & "VideoAudio")
        WaitFor(Function() UI(Function() UserDialogList.ContainsKey(DialogID)))
        Dim Dialog As Form_Dialog = UI(Function() UserDialogList(DialogID))
        WaitFor(Function() Dialog.IsVideoAudioAccept)
        Return Dialog
    End Function

    ' The client accepts lee's request through the (허용) link, opens its video window, listens and
    ' hands the port over with SB5; lee's video side connects and both say AA.
    Private Function AcceptedSession(ByVal Lee As Peer, ByRef Dialog As Form_Dialog) As VideoSide
        Dim Window As Form_Dialog = IncomingRequest(Lee)
        Dialog = Window

        ClickLink(Window, "M")
        Lee.WaitFrame("SB", Function(F) F(2) = "2" AndAlso F(5) = Window.DialogGuid)
        Dim Ready As String() = Lee.WaitFrame("SB", Function(F) F(2) = "5")

        Dim Side As New VideoSide(CInt(Ready(6)))
        Assert.Equal("kim" & Chr(2) & "lee", Side.Receive("AA"))
        Side.Send("AA" & "lee" & Chr(2) & "kim")
        Return Side
    End Function

    Private Function Video() As Form_Video
        WaitFor(Function() OpenForm("Form_Video") IsNot Nothing)
        Return OpenForm("Form_Video")
    End Function

    Private Function Picture(ByVal Base64 As String) As Bitmap
        Return New Bitmap(New MemoryStream(Convert.FromBase64String(Base64)))
    End Function

    Private Function RedFrame() As String
        Using Frame As New Bitmap(160, 120), Graphics As Graphics = Graphics.FromImage(Frame), Stream As New MemoryStream
            Graphics.Clear(Color.Red)
            Frame.Save(Stream, Imaging.ImageFormat.Jpeg)
            Return Convert.ToBase64String(Stream.ToArray)
        End Using
    End Function

    <Fact>
    Public Sub Request_SendsTheRequestToThePeer()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = OpenChat("lee")
        Try
            UI(Sub() Press(Dialog.Video_Button))

            Dim Request As String() = Lee.WaitFrame("SA")
            Assert.Equal(Dialog.DialogGuid, Request(2))
            Assert.Equal("kim", Request(3))
            Assert.Equal("VideoAudio", Request(6))
            Assert.True(Dialog.IsVideoAudioRequest)
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Cancel_SendsSB1AndEndsTheRequest()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = OpenChat("lee")
        Try
            UI(Sub() Press(Dialog.Video_Button))
            Lee.WaitFrame("SA")

            ClickLink(Dialog, "L")

            Dim Cancel As String() = Lee.WaitFrame("SB", Function(F) F(2) = "1")
            Assert.Equal({"kim", "lee", Dialog.DialogGuid}, Cancel.Skip(3).Take(3).ToArray)
            Assert.False(Dialog.IsVideoAudioRequest)
            Assert.Contains("화상채팅 요청을 취소 했습니다.", UI(Function() Dialog.RichTextBox.Text))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Refuse_SendsSB3AndOpensNoVideoWindow()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            Dialog = IncomingRequest(Lee)

            ClickLink(Dialog, "N")

            Lee.WaitFrame("SB", Function(F) F(2) = "3" AndAlso F(5) = Dialog.DialogGuid)
            Assert.False(Dialog.IsVideoAudioAccept)
            Assert.Null(OpenForm("Form_Video"))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Refused_TheRequesterSeesTheRefusal()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = OpenChat("lee")
        Try
            UI(Sub() Press(Dialog.Video_Button))
            Lee.WaitFrame("SA")

            Lee.Send("SB3" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Dialog.DialogGuid & Chr(2))

            WaitFor(Function() Not Dialog.IsVideoAudioRequest)
            Assert.Contains("화상채팅 요청을 거부 했습니다.", UI(Function() Dialog.RichTextBox.Text))
            Assert.Null(OpenForm("Form_Video"))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Accept_BothSidesShowTheOtherSidesChangingFrames()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            Dim Side As VideoSide = AcceptedSession(Lee, Dialog)

            ' The client's camera frames come to lee, and they change from frame to frame.
            Dim First As String = Side.Receive("AC")
            Side.Send("AB" & RedFrame())
            Dim Second As String = Side.Receive("AC")
            Assert.Equal(New Size(320, 240), Picture(First).Size)
            Assert.NotEqual(First, Second)

            ' lee's frame is shown in the client's window.
            Dim Shown As Bitmap = UI(Function() GetType(Form_Video).GetField("BufferBitmap", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Video()))
            Assert.Equal(New Size(160, 120), Shown.Size)
            Assert.True(UI(Function() Shown.GetPixel(80, 60).R > 200 And Shown.GetPixel(80, 60).G < 60))
            Assert.False(UI(Function() Video().Label_State.Visible))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub OwnPicture_EnlargesAndHides()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            AcceptedSession(Lee, Dialog)
            Dim Window As Form_Video = Video()

            UI(Sub() Window.MainMenu_내영상크게보기.PerformClick())
            Assert.Equal(642, UI(Function() Window.Width))
            Assert.Equal(New Rectangle(320, 49, 320, 240), UI(Function() Window.MyPanel.Bounds))

            UI(Sub() Window.MainMenu_내영상보기.PerformClick())
            Assert.Equal(320, UI(Function() Window.Width))
            Assert.Equal(New Point(-100, -100), UI(Function() Window.MyPanel.Location))
            Assert.False(UI(Function() Window.MainMenu_내영상크게보기.Enabled))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Snapshot_SavesTheShownFrameInTheReceiveFolder()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            Dim Side As VideoSide = AcceptedSession(Lee, Dialog)
            Side.Receive("AC")
            Side.Send("AB" & RedFrame())
            Side.Receive("AC")
            Dim Folder As String = UI(Function() EnvironmentInfo.FileReceivePath)
            Dim Before As Integer = Directory.GetFiles(Folder, "Chat_*.Jpg").Length

            UI(Sub() Video().MainMenu_이미지저장.PerformClick())

            Dim Saved As String = Directory.GetFiles(Folder, "Chat_*.Jpg").OrderBy(Function(F) File.GetLastWriteTime(F)).Last
            Assert.Equal(Before + 1, Directory.GetFiles(Folder, "Chat_*.Jpg").Length)
            Using Snapshot As New Bitmap(New MemoryStream(File.ReadAllBytes(Saved)))
                Assert.Equal(New Size(160, 120), Snapshot.Size)
            End Using
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Relay_WhenTheDirectConnectionIsRefused()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = OpenChat("lee")
        Try
            UI(Sub() Press(Dialog.Video_Button))
            Lee.WaitFrame("SA")
            Lee.Send("SB2" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Dialog.DialogGuid & Chr(2))
            Video()

            ' lee hands over a port where nothing listens.
            Lee.Send("SB5" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Dialog.DialogGuid & Chr(2) & FreePort())

            Lee.WaitFrame("SB", Function(F) F(2) = "6" AndAlso F(5) = Dialog.DialogGuid)
            Dim Side As New VideoSide(Messenger.Server.RelayPortNo, "AA" & "lee" & Chr(2) & "kim")
            Assert.Equal("kim" & Chr(2) & "lee", Side.Receive("AA"))
            Assert.Equal(New Size(320, 240), Picture(Side.Receive("AC")).Size)
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Close_OwnWindowSendsSB4()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            AcceptedSession(Lee, Dialog)

            UI(Sub() Video().MainMenu_창닫기.PerformClick())

            Lee.WaitFrame("SB", Function(F) F(2) = "4" AndAlso F(5) = Dialog.DialogGuid)
            Assert.Null(OpenForm("Form_Video"))
            Assert.False(UI(Function() IsVideoAudio))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Close_ByTheOtherSideClosesTheWindow()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            AcceptedSession(Lee, Dialog)

            Lee.Send("SB4" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Dialog.DialogGuid & Chr(2))

            WaitFor(Function() OpenForm("Form_Video") Is Nothing)
            Assert.Contains("화상채팅 연결이 종료 되었습니다.", UI(Function() Dialog.RichTextBox.Text))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Offline_EndsTheVideoChat()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            AcceptedSession(Lee, Dialog)

            Lee.Close()

            WaitFor(Function() OpenForm("Form_Video") Is Nothing)
            Assert.False(UI(Function() IsVideoAudio))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Audio_RecordedPcmGoesOutAsMuLawThatDecodesBack()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            Dim Side As VideoSide = AcceptedSession(Lee, Dialog)
            Dim Samples As Short() = Enumerable.Range(0, 512).Select(Function(I) CShort(Math.Sin(I / 8.0) * 20000)).ToArray
            Dim Pcm(1023) As Byte
            Buffer.BlockCopy(Samples, 0, Pcm, 0, 1024)

            ' What the recorder hands over is what Form_Video sends.
            UI(Sub() GetType(Form_Video).GetMethod("Recorder_DataRecorded", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Video(), New Object() {Pcm}))

            Dim Packet As Byte() = Convert.FromBase64String(Side.Receive("BA"))
            Assert.Equal(12 + 512, Packet.Length)
            Assert.Equal(&H80, CInt(Packet(0)))
            Dim Played As Byte() = MulawToLinear(Packet.Skip(12).ToArray, 16, 1)
            For Index As Integer = 0 To 511
                Dim Sample As Integer = BitConverter.ToInt16(Played, Index * 2)
                Assert.InRange(Sample - Samples(Index), -(Math.Abs(Samples(Index)) \ 16 + 8), Math.Abs(Samples(Index)) \ 16 + 8)
            Next
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPeer_ClosesTheWindow()
        Dim Lee As Peer = Begin()
        Dim Dialog As Form_Dialog = Nothing
        Try
            Dialog = IncomingRequest(Lee)
            ClickLink(Dialog, "M")
            Dim Ready As String() = Lee.WaitFrame("SB", Function(F) F(2) = "5")

            Dim Side As New VideoSide(CInt(Ready(6)), "AA" & "park" & Chr(2) & "kim")

            Lee.WaitFrame("SB", Function(F) F(2) = "4")
            Assert.Null(OpenForm("Form_Video"))
        Finally
            Finish(Lee, Dialog)
        End Try
    End Sub

    <Fact>
    Public Sub Relay_PairsTheTwoEndsThatNameEachOther()
        Messenger.Start()
        Dim Kim As New VideoSide(Messenger.Server.RelayPortNo, "AA" & "kim" & Chr(2) & "lee")
        Dim Other As New VideoSide(Messenger.Server.RelayPortNo, "AA" & "park" & Chr(2) & "kim")
        Dim Lee As New VideoSide(Messenger.Server.RelayPortNo, "AA" & "lee" & Chr(2) & "kim")

        Assert.Equal("kim" & Chr(2) & "lee", Lee.Receive("AA"))
        Assert.Equal("lee" & Chr(2) & "kim", Kim.Receive("AA"))
        Kim.Send("ACframe")
        Assert.Equal("frame", Lee.Receive("AC"))
        Assert.False(Other.HasData(500))
        Kim.Close() : Other.Close() : Lee.Close()
    End Sub

End Class

' lee's end of the video connection, framed as Class_xSocket frames it: "MC" code body Chr(127).
Public Class VideoSide
    Private ReadOnly Client As Net.Sockets.TcpClient
    Private ReadOnly Pending As New List(Of Byte)

    ' Connects to this port on this machine and, when given, sends the first frame.
    Public Sub New(ByVal Port As Integer, Optional ByVal Hello As String = "")
        Client = New Net.Sockets.TcpClient("127.0.0.1", Port)
        Client.ReceiveTimeout = 10000
        If Hello <> "" Then Send(Hello)
    End Sub

    Public Sub Send(ByVal Data As String)
        Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes("MC" & Data & Chr(127))
        Client.GetStream.Write(Bytes, 0, Bytes.Length)
    End Sub

    ' The body of the next frame with this code; frames with other codes are passed over.
    Public Function Receive(ByVal Code As String) As String
        Dim Chunk(65535) As Byte
        Do
            Dim Mark As Integer = Pending.IndexOf(127)
            If Mark >= 0 Then
                Dim Frame As String = Text.Encoding.UTF8.GetString(Pending.GetRange(0, Mark).ToArray)
                Pending.RemoveRange(0, Mark + 1)
                If Mid(Frame, 3, 2) = Code Then Return Mid(Frame, 5)
            Else
                Dim Count As Integer = Client.GetStream.Read(Chunk, 0, Chunk.Length)
                If Count = 0 Then Throw New IOException("closed")
                Pending.AddRange(Chunk.Take(Count))
            End If
        Loop
    End Function

    Public Function HasData(ByVal Milliseconds As Integer) As Boolean
        Return Client.Client.Poll(Milliseconds * 1000, Net.Sockets.SelectMode.SelectRead)
    End Function

    Public Sub Close()
        Client.Close()
    End Sub
End Class
