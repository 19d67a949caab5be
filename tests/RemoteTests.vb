Imports System.Linq
Imports System.Reflection

' Remote control (shared/PROTOCOL.md §5.3, §5.5): the request, refusal, cancel and accept links of the
' chat window (RA, RB1-3), the viewer Form_Control and the controlled side Form_Agent (RB4-6 and their
' own link), and the stand-in server's relay. The client under test is kim; lee is a Peer, and the
' test itself plays lee's end of the remote-control link over TCP.
Public Class RemoteTests

    Private Const Tile As String = "AB"

    <Fact>
    Public Sub Request_SendsRAAndWaitsForAnswer()
        Using Session As New RemoteSession
            Dim Dialog As Form_Dialog = Session.OpenChat()

            UI(Sub() Press(Dialog.Remote_Button))

            Dim Frame() As String = Session.Lee.WaitFrame("RA")
            Assert.Equal(Dialog.DialogGuid, Frame(2))
            Assert.Equal("kim", Frame(3))
            Assert.True(UI(Function() Dialog.IsRemoteControlRequest))
            Assert.Contains("원격제어 허용을 대기중 입니다.", UI(Function() Dialog.RichTextBox.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Cancel_SendsRB1()
        Using Session As New RemoteSession
            Dim Dialog As Form_Dialog = Session.OpenChat()
            UI(Sub() Press(Dialog.Remote_Button))
            Session.Lee.WaitFrame("RA")

            Session.ClickLink(Dialog, "(취소)", "I000")

            Dim Frame() As String = Session.Lee.WaitFrame("RB")
            Assert.Equal({"1", "kim", "lee", Dialog.DialogGuid}, Frame.Skip(2).Take(4).ToArray)
            Assert.False(UI(Function() Dialog.IsRemoteControlRequest))
        End Using
    End Sub

    <Fact>
    Public Sub Refuse_SendsRB3AndOpensNothing()
        Using Session As New RemoteSession
            Dim Dialog As Form_Dialog = Session.ReceiveRequest()

            Session.ClickLink(Dialog, "(거부)", "K000")

            Dim Frame() As String = Session.Lee.WaitFrame("RB")
            Assert.Equal({"3", "kim", "lee", Session.Guid}, Frame.Skip(2).Take(4).ToArray)
            Assert.Null(OpenForm("Form_Agent"))
            Assert.False(UI(Function() IsRemoteControl))
        End Using
    End Sub

    <Fact>
    Public Sub Accept_AgentAnswersTheViewerWithTheScreen()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartAgent()

            Dim Frame() As String = Split(Link.WaitFrame(Tile), Chr(2))
            Dim Bounds As Rectangle = Screen.PrimaryScreen.Bounds
            Assert.Equal({Screen.AllScreens.Length.ToString, "0", "0", Bounds.Width.ToString, Bounds.Height.ToString}, Frame.Take(5).ToArray)
            Using Image As New Bitmap(New MemoryStream(Convert.FromBase64String(Frame(5))))
                Assert.Equal(Bounds.Size, Image.Size)
            End Using
            Assert.Contains("님이 화면을 제어하고 있습니다.", UI(Function() CType(OpenForm("Form_Agent"), Form_Agent).Label_State.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Agent_FollowsThePointerAndTakesTheViewersMouse()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartAgent()
            Link.WaitFrame(Tile)

            UI(Sub() Cursor.Position = New Point(321, 123))
            Link.Send("AD0")
            Assert.Equal("321" & Chr(2) & "123", Link.WaitFrame("AC").Substring(0, 7))
            Link.WaitFrame(Tile)

            Link.Send("AE0" & Chr(2) & "200" & Chr(2) & "150")
            WaitFor(Function() UI(Function() Cursor.Position) = New Point(200, 150))
        End Using
    End Sub

    <Fact>
    Public Sub Quality_NextScreenIsWholeAndSmaller()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartAgent()
            Dim First As String = Link.WaitFrame(Tile)

            Link.Send("AG20")
            Link.Send("AD0")

            Dim Frame() As String = Split(Link.WaitFrame(Tile), Chr(2))
            Assert.Equal({"0", "0"}, Frame.Skip(1).Take(2).ToArray)
            Assert.True(Frame(5).Length < Split(First, Chr(2))(5).Length / 2)
        End Using
    End Sub

    <Fact>
    Public Sub CloseAgent_SendsRB4AndDropsTheViewer()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartAgent()
            Link.WaitFrame(Tile)

            UI(Sub() CType(OpenForm("Form_Agent"), Form_Agent).Close_Button.PerformClick())

            Assert.Equal("4", Session.Lee.WaitFrame("RB")(2))
            WaitFor(Function() Link.IsClosed)
            Assert.False(UI(Function() IsRemoteControl))
        End Using
    End Sub

    <Fact>
    Public Sub PeerGoingOffline_ClosesTheAgent()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartAgent()
            Link.WaitFrame(Tile)

            Session.Lee.Close()

            WaitFor(Function() OpenForm("Form_Agent") Is Nothing)
            WaitFor(Function() Link.IsClosed)
        End Using
    End Sub

    <Fact>
    Public Sub AgentOnRB6_GoesToTheRelay()
        Using Session As New RemoteSession
            Session.AcceptRequest()

            Session.Lee.Send("RB6" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Session.Guid & Chr(2))
            Dim Relay As New RemoteLink(Messenger.Server.RelayPortNo)
            Session.Links.Add(Relay)
            Relay.Send("AA" & "lee" & Chr(2) & "kim")

            Assert.Equal("kim" & Chr(2) & "lee", Relay.WaitFrame("AA"))
            Relay.Send("AC100")
            Relay.WaitFrame(Tile)
        End Using
    End Sub

    ' The agent's waiting link, closed on RB6 before anyone connects, stays closed and raises no close.
    <Fact>
    Public Sub WaitingLink_ClosedBeforeAnyoneConnects_StaysClosedAndQuiet()
        Dim Link As New Class_xSocket
        Dim Closes As Integer
        AddHandler Link.SocketClose, Sub(Code) Closes += 1
        Link.LocalPort = FreePort()
        Link.Listen()
        Link.Close()
        Thread.Sleep(500)
        Assert.False(Link.IsConnect)
        Assert.Equal(0, Closes)
    End Sub

    <Fact>
    Public Sub Viewer_ShowsTheAgentsTilesAndAnswersAD()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartViewer()

            Link.Send(Tile & "1" & Chr(2) & "10" & Chr(2) & "20" & Chr(2) & "300" & Chr(2) & "200" & Chr(2) & RedTile())

            Assert.Equal("0", Link.WaitFrame("AD"))
            Dim Viewer As Form_Control = OpenForm("Form_Control")
            Assert.Equal(New Size(300, 200), UI(Function() Viewer.ScreenBox.Size))
            Dim Buffer As Bitmap = GetType(Form_Control).GetField("BufferBitmap", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Viewer)
            Dim Pixel As Color = UI(Function() Buffer.GetPixel(30, 40))
            Assert.True(Pixel.R > 200 And Pixel.G < 60 And Pixel.B < 60)
        End Using
    End Sub

    <Fact>
    Public Sub Viewer_ChoosesTheSecondDisplay()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartViewer()
            Link.Send(Tile & "2" & Chr(2) & "0" & Chr(2) & "0" & Chr(2) & "300" & Chr(2) & "200" & Chr(2) & RedTile())
            Link.WaitFrame("AD")
            Dim Viewer As Form_Control = OpenForm("Form_Control")

            UI(Sub() Viewer.MainMenu_디스플레이.DropDownItems(1).PerformClick())
            Link.Send(Tile & "2" & Chr(2) & "0" & Chr(2) & "0" & Chr(2) & "300" & Chr(2) & "200" & Chr(2))

            Assert.Equal("1", Link.WaitFrame("AD"))
            Assert.Equal(2, UI(Function() Viewer.MainMenu_디스플레이.DropDownItems.Count))
        End Using
    End Sub

    <Fact>
    Public Sub CloseViewer_SendsRB4AndDropsTheAgent()
        Using Session As New RemoteSession
            Dim Link As RemoteLink = Session.StartViewer()

            UI(Sub() CType(OpenForm("Form_Control"), Form_Control).MainMenu_창닫기.PerformClick())

            Assert.Equal("4", Session.Lee.WaitFrame("RB")(2))
            WaitFor(Function() Link.IsClosed)
        End Using
    End Sub

    <Fact>
    Public Sub PeerClosing_ClosesTheViewer()
        Using Session As New RemoteSession
            Session.StartViewer()

            Session.Lee.Send("RB4" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Session.Guid & Chr(2))

            WaitFor(Function() OpenForm("Form_Control") Is Nothing)
            Assert.False(UI(Function() IsRemoteControl))
        End Using
    End Sub

    <Fact>
    Public Sub Viewer_DirectConnectionRefused_GoesToTheRelay()
        Using Session As New RemoteSession
            Session.RequestAccepted()

            Session.Lee.Send("RB5" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Session.Guid & Chr(2) & FreePort())

            Session.Lee.WaitFrame("RB", Function(F) F(2) = "6")
            Dim Relay As New RemoteLink(Messenger.Server.RelayPortNo)
            Session.Links.Add(Relay)
            Relay.Send("AA" & "lee" & Chr(2) & "kim")
            Assert.Equal("kim" & Chr(2) & "lee", Relay.WaitFrame("AA"))
            Assert.Equal("100", Relay.WaitFrame("AC"))
        End Using
    End Sub

    <Fact>
    Public Sub Relay_PairsTheTwoEndsThatNameEachOther()
        Dim Other As New RemoteLink(Messenger.Server.RelayPortNo)
        Dim First As New RemoteLink(Messenger.Server.RelayPortNo)
        Dim Second As New RemoteLink(Messenger.Server.RelayPortNo)
        Try
            Other.Send("AA" & "z1" & Chr(2) & "x1")
            First.Send("AA" & "x1" & Chr(2) & "y1")
            Thread.Sleep(300)
            Second.Send("AA" & "y1" & Chr(2) & "x1")

            Assert.Equal("y1" & Chr(2) & "x1", First.WaitFrame("AA"))
            Assert.Equal("x1" & Chr(2) & "y1", Second.WaitFrame("AA"))
            Second.Send("ZZ" & "한글 그대로")
            Assert.Equal("한글 그대로", First.WaitFrame("ZZ"))
            Second.Close()
            WaitFor(Function() First.IsClosed)
            Assert.Empty(Other.Frames)
        Finally
            Other.Close()
            First.Close()
        End Try
    End Sub

    Private Shared Function RedTile() As String
        Using Image As New Bitmap(50, 40), Stream As New MemoryStream
            Using Paint As Graphics = Graphics.FromImage(Image)
                Paint.Clear(Color.Red)
            End Using
            Image.Save(Stream, Imaging.ImageFormat.Jpeg)
            Return Convert.ToBase64String(Stream.ToArray)
        End Using
    End Function

End Class

' One remote-control test's setting: kim logged in, lee as a Peer, and what the test opened; Dispose
' closes the remote-control windows, the chat windows and the links, and logs lee out.
Public Class RemoteSession
    Implements IDisposable

    Public Lee As Peer
    Public Guid As String
    Public Links As New List(Of RemoteLink)

    Public Sub New()
        Messenger.Login("kim")
        Lee = New Peer("lee")
        WaitFor(Function() UI(Function() GetUserInfo("lee").LoginState <> 0))
    End Sub

    ' kim opens a chat with lee by a double click on lee in the company tree.
    Public Function OpenChat() As Form_Dialog
        UI(Sub()
               Dim Node As TreeNode = CompanyTreeNodeList("Ulee")
               Main.CompanyTree.SelectedNode = Node
               Raise(Main.CompanyTree, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, Node.Bounds.X + 2, Node.Bounds.Y + 2, 0))
           End Sub)
        WaitFor(Function() UI(Function() UserDialogList.Values.Any(Function(D) D.DestinationID = "lee")))
        Dim Dialog As Form_Dialog = UI(Function() UserDialogList.Values.First(Function(D) D.DestinationID = "lee"))
        Guid = Dialog.DialogGuid
        Return Dialog
    End Function

    ' lee asks kim to let him control kim's screen.
    Public Function ReceiveRequest() As Form_Dialog
        Guid = System.Guid.NewGuid.ToString
        Lee.Send("RA" & Guid & Chr(2) & "lee" & Chr(2) & "lee" & Chr(3) & "kim" & Chr(3) & Chr(2) & Chr(2) & "RemoteControl")
        WaitFor(Function() UI(Function() UserDialogList.ContainsKey(Guid) AndAlso UserDialogList(Guid).IsRemoteControlAccept))
        Return UI(Function() UserDialogList(Guid))
    End Function

    ' A click on a link of the chat window: the window's LinkClicked gets the shown text, Chr(1) and the tag.
    Public Sub ClickLink(ByVal Dialog As Form_Dialog, ByVal Text As String, ByVal LinkTag As String)
        UI(Sub() Raise(Dialog.RichTextBox, "OnLinkClicked", New LinkClickedEventArgs(Text & Chr(1) & LinkTag)))
    End Sub

    ' kim accepts lee's request: kim's Form_Agent listens and tells its port (RB5).
    Public Function AcceptRequest() As Integer
        Dim Dialog As Form_Dialog = ReceiveRequest()
        ClickLink(Dialog, "(허용)", "J000")
        Lee.WaitFrame("RB", Function(F) F(2) = "2")
        Return CInt(Lee.WaitFrame("RB", Function(F) F(2) = "5")(6))
    End Function

    ' The test, as lee's viewer, connects to kim's Form_Agent, says hello and asks for the screen.
    Public Function StartAgent() As RemoteLink
        Dim Link As New RemoteLink(AcceptRequest())
        Links.Add(Link)
        Link.Send("AA" & "lee" & Chr(2) & "kim")
        Assert.Equal("kim" & Chr(2) & "lee", Link.WaitFrame("AA"))
        Link.Send("AC100")
        Return Link
    End Function

    ' kim asks lee, lee accepts (RB2): kim's Form_Control opens.
    Public Sub RequestAccepted()
        Dim Dialog As Form_Dialog = OpenChat()
        UI(Sub() Press(Dialog.Remote_Button))
        Lee.WaitFrame("RA")
        Lee.Send("RB2" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Guid & Chr(2))
        WaitFor(Function() OpenForm("Form_Control") IsNot Nothing)
    End Sub

    ' As lee's agent, the test listens and tells kim's viewer its port (RB5); the viewer connects and
    ' says hello, the test answers and the viewer asks for the screen at its quality.
    Public Function StartViewer() As RemoteLink
        RequestAccepted()
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Lee.Send("RB5" & Chr(2) & "lee" & Chr(2) & "kim" & Chr(2) & Guid & Chr(2) & CType(Listener.LocalEndpoint, Net.IPEndPoint).Port)
        Dim Link As New RemoteLink(Listener.AcceptTcpClient())
        Listener.Stop()
        Links.Add(Link)
        Assert.Equal("kim" & Chr(2) & "lee", Link.WaitFrame("AA"))
        Link.Send("AA" & "lee" & Chr(2) & "kim")
        Assert.Equal("100", Link.WaitFrame("AC"))
        Return Link
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        UI(Sub()
               For Each Name As String In {"Form_Agent", "Form_Control"}
                   If Application.OpenForms(Name) IsNot Nothing Then Application.OpenForms(Name).Close()
               Next
               For Each Dialog As Form_Dialog In UserDialogList.Values.ToList
                   Dialog.Close()
               Next
           End Sub)
        For Each Link As RemoteLink In Links
            Link.Close()
        Next
        Lee.Close()
        ' The next session can be accepted only once this one is over.
        WaitFor(Function() UI(Function() GetUserInfo("lee").LoginState = 0 AndAlso Not IsRemoteControl))
    End Sub
End Class

' One end of a remote-control link as Class_xSocket frames it: "MC" code body Chr(127), plain UTF-8.
Public Class RemoteLink
    Public Frames As New List(Of String)
    Public IsClosed As Boolean
    Private Client As Net.Sockets.TcpClient

    Public Sub New(ByVal PortNo As Integer)
        Me.New(New Net.Sockets.TcpClient("127.0.0.1", PortNo))
    End Sub

    Public Sub New(ByVal Client As Net.Sockets.TcpClient)
        Me.Client = Client
        Dim Reader As New Thread(AddressOf ReceiveProcess)
        Reader.IsBackground = True
        Reader.Start()
    End Sub

    Public Sub Send(ByVal Data As String)
        Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes("MC" & Data & Chr(127))
        Client.GetStream.Write(Bytes, 0, Bytes.Length)
    End Sub

    ' Waits for the next frame with this code, drops it and every frame before it, and returns its body.
    Public Function WaitFrame(ByVal Code As String, Optional ByVal Seconds As Integer = 20) As String
        Dim Found As String = Nothing
        Messenger.WaitFor(Function()
                              SyncLock Frames
                                  Dim Index As Integer = Frames.FindIndex(Function(F) Mid(F, 3, 2) = Code)
                                  If Index < 0 Then Return False
                                  Found = Mid(Frames(Index), 5)
                                  Frames.RemoveRange(0, Index + 1)
                              End SyncLock
                              Return True
                          End Function, Seconds)
        Return Found
    End Function

    Public Sub Close()
        Client.Close()
    End Sub

    Private Sub ReceiveProcess()
        Dim Buffer As New List(Of Byte)
        Dim Chunk(65535) As Byte
        Try
            Do
                Dim Count As Integer = Client.GetStream.Read(Chunk, 0, Chunk.Length)
                If Count = 0 Then Exit Do
                For Index As Integer = 0 To Count - 1
                    If Chunk(Index) = 127 Then
                        SyncLock Frames
                            Frames.Add(Text.Encoding.UTF8.GetString(Buffer.ToArray))
                        End SyncLock
                        Buffer.Clear()
                    Else
                        Buffer.Add(Chunk(Index))
                    End If
                Next
            Loop
        Catch
        End Try
        IsClosed = True
    End Sub
End Class
