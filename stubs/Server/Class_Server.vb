' Stands in for the Core Messenger server, which is not part of the project and can't be had: a small
' replacement written from the client's own sending and reading code in 001_My/src. The company comes
' from the data file (Company.txt); sessions, states, private groups, links, photos, memos and saved
' conversations are kept in memory, memo attachments as files in a folder.
'
' Client frame: "MC" + code + Base64(DES(body)) + Chr(127) (Class_Socket.SendData).
' Server frame: "MS" + code + flag + Base64(DES(body)) + Chr(127), each written whole in one Write,
' because the client decodes only when a received chunk ends in Chr(127) (Class_Socket.ReceiveComplete).
Public Class Class_Server

    Public PortNo As Integer = 38000
    Public RelayPortNo As Integer = 38001
    Public LatestVersion As String = ""
    Public FileFolder As String

    Private ServerSocket As TcpListener
    Private Relay As New Class_ServerRelay
    Private ServerLock As New Object
    Private SessionList As New List(Of Class_ServerSession)
    Private GroupList As New List(Of String())
    Private UserList As New Dictionary(Of String, Class_ServerUser)
    Private MemoList As New Dictionary(Of String, Class_ServerMemo)
    Private UploadList As New Dictionary(Of String, Long)
    Private PrivateGroupNo As Integer

    Public Sub Start(ByVal PortNo As Integer, ByVal DataFile As String, Optional ByVal FileFolder As String = "")
        ReadCompany(DataFile)
        If PortNo > 0 Then Me.PortNo = PortNo
        If FileFolder = "" Then FileFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MemoFiles")
        Me.FileFolder = FileFolder
        Directory.CreateDirectory(FileFolder)

        ServerSocket = New TcpListener(IPAddress.Loopback, Me.PortNo)
        ServerSocket.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        ServerSocket.Start()
        Relay.Start(RelayPortNo)

        Dim AcceptThread As New Thread(AddressOf AcceptProcess)
        AcceptThread.IsBackground = True
        AcceptThread.Start()
    End Sub

    Public Sub [Stop]()
        ServerSocket.Stop()
        Relay.Stop()
        SyncLock ServerLock
            For Each Session As Class_ServerSession In SessionList.ToArray
                Session.Client.Close()
            Next
        End SyncLock
    End Sub

    '회사 자료 파일 읽기 (형식은 Company.txt 첫머리에)
    Private Sub ReadCompany(ByVal DataFile As String)
        For Each Line As String In File.ReadAllLines(DataFile)
            Dim Fields() As String = Split(Line.Trim, "|")
            Select Case Fields(0)
                Case "port"
                    PortNo = CInt(Fields(1))
                Case "relay"
                    RelayPortNo = CInt(Fields(1))
                Case "version"
                    LatestVersion = Fields(1)
                Case "group"
                    GroupList.Add(New String() {Fields(1), Fields(2), Fields(3)})
                Case "user"
                    Dim User As New Class_ServerUser
                    With User
                        .UserID = LCase(Fields(1))
                        .Password = MD5Encode(Fields(2))
                        .LoginName = Fields(3)
                        .Position = Fields(4)
                        .NickName = Fields(5)
                        .Phone = Fields(6)
                        .HP = Fields(7)
                        .Part = Fields(8)
                        .GroupID = Fields(9)
                    End With
                    UserList.Add(User.UserID, User)
            End Select
        Next
    End Sub

    Private Sub AcceptProcess()
        Try
            While True
                Dim Session As New Class_ServerSession
                Session.Client = ServerSocket.AcceptTcpClient()
                SyncLock ServerLock
                    SessionList.Add(Session)
                End SyncLock

                Dim ReceiveThread As New Thread(AddressOf ReceiveProcess)
                ReceiveThread.IsBackground = True
                ReceiveThread.Start(Session)
            End While
        Catch
        End Try
    End Sub

    '프레임을 Chr(127)로 나누어 차례로 처리한다
    Private Sub ReceiveProcess(ByVal State As Object)
        Dim Session As Class_ServerSession = State
        Dim Buffer(32767) As Byte
        Dim Frame As New MemoryStream
        Dim ReceiveSize As Integer

        Try
            Do
                ReceiveSize = Session.Client.GetStream.Read(Buffer, 0, Buffer.Length)
                If ReceiveSize = 0 Then Exit Do

                For i As Integer = 0 To ReceiveSize - 1
                    If Buffer(i) = 127 Then
                        Dim Data As String = Encoding.UTF8.GetString(Frame.ToArray)
                        Frame.SetLength(0)
                        If Mid(Data, 1, 2) = "MC" Then
                            SyncLock ServerLock
                                Try
                                    ProcessData(Session, Mid(Data, 3, 2), DecryptData(Mid(Data, 5)))
                                Catch
                                End Try
                            End SyncLock
                        End If
                    Else
                        Frame.WriteByte(Buffer(i))
                    End If
                Next
            Loop
        Catch
        End Try

        '접속 해제: 이 세션이 아직 그 사용자의 세션이면 오프라인을 알린다
        SyncLock ServerLock
            SessionList.Remove(Session)
            Session.Client.Close()
            If UserList.ContainsKey(Session.UserID) AndAlso UserList(Session.UserID).Session Is Session Then
                UserList(Session.UserID).Session = Nothing
                UserList(Session.UserID).State = 0
                SendAll("AE", Session.UserID & Chr(2) & "0")
            End If
        End SyncLock
    End Sub

    Private Sub ProcessData(ByVal Session As Class_ServerSession, ByVal Code As String, ByVal Body As String)
        Dim Fields() As String = Split(Body, Chr(2))

        If Code = "AB" Then
            ResultLogin(Session, Fields)
            Exit Sub
        End If
        If UserList.ContainsKey(Session.UserID) = False Then Exit Sub

        Dim User As Class_ServerUser = UserList(Session.UserID)
        Dim Memo As Class_ServerMemo = Nothing
        Dim Index As Integer

        Select Case Code
            Case "AA" '새 쪽지 수
                Session.SendData("AA", "1", UnreadCount(User))

            Case "AE" '상태 변경
                User.State = Val(Body)
                SendAll("AE", StateData(User))

            Case "AD" '대화명 변경
                User.NickName = Body
                SendAll("AD", User.UserID & Chr(2) & User.NickName)

            Case "AG" '목록 새로고침
                Session.SendData("AG", "1", UserListData(User))

            Case "AT" '프로필
                If UserList.ContainsKey(Body) Then
                    With UserList(Body)
                        Session.SendData("AT", "1", .UserID & Chr(2) & .LoginName & Chr(2) & .Part & Chr(2) & .Position & Chr(2) & "" & Chr(2) & .Phone & Chr(2) & "" & Chr(2) & .PhotoImage)
                    End With
                Else
                    Session.SendData("AT", "2", Body)
                End If

            Case "CB" '프로필 사진 변경
                User.PhotoImage = Body
                Session.SendData("CB", "1", "")

            Case "CC" '비밀번호 변경
                Dim Password() As String = Split(Body, Chr(3))
                If Password(0) = User.Password Then
                    User.Password = Password(1)
                    Session.SendData("CC", "1", "")
                Else
                    Session.SendData("CC", "2", "")
                End If

            Case "CA" '즐겨찾기: 이름\3주소\3 쌍으로 와서 구분\3이름\3주소\3 으로 돌려준다
                Dim Links() As String = Split(Body, Chr(3))
                Dim LinkData As String = ""
                User.LinkList.Clear()
                For Index = 0 To Links.Length - 2 Step 2
                    User.LinkList.Add(New String() {Links(Index), Links(Index + 1)})
                    LinkData &= "1" & Chr(3) & Links(Index) & Chr(3) & Links(Index + 1) & Chr(3)
                Next
                Session.SendData("CA", "1", LinkData)

            Case "AI" '개인 그룹 만들기
                If FindPrivateGroup(User, "", Body) >= 0 Then
                    Session.SendData("AI", "2", Body)
                Else
                    PrivateGroupNo += 1
                    User.PrivateGroupList.Add(New String() {PrivateGroupNo.ToString, Body})
                    Session.SendData("AI", "1", PrivateGroupNo & Chr(2) & Body)
                End If

            Case "AJ" '개인 그룹 이름 바꾸기
                Index = FindPrivateGroup(User, Fields(0), "")
                If Index < 0 Then
                    Session.SendData("AJ", "3", Body)
                ElseIf FindPrivateGroup(User, "", Fields(2)) >= 0 Then
                    Session.SendData("AJ", "2", Body)
                Else
                    User.PrivateGroupList(Index)(1) = Fields(2)
                    Session.SendData("AJ", "1", Body)
                End If

            Case "AK" '개인 그룹 지우기 (친구가 있으면 2)
                If FindFriend(User, Body, "") >= 0 Then
                    Session.SendData("AK", "2", Body)
                Else
                    Index = FindPrivateGroup(User, Body, "")
                    If Index >= 0 Then User.PrivateGroupList.RemoveAt(Index)
                    Session.SendData("AK", "1", Body)
                End If

            Case "AN" '친구 추가 (이미 그 그룹에 있으면 2)
                If UserList.ContainsKey(Fields(1)) = False Or FindPrivateGroup(User, Fields(0), "") < 0 Then
                    Session.SendData("AN", "3", Body)
                ElseIf FindFriend(User, Fields(0), Fields(1)) >= 0 Then
                    Session.SendData("AN", "2", Body)
                Else
                    User.FriendList.Add(New String() {Fields(0), Fields(1)})
                    Session.SendData("AN", "1", Body)
                End If

            Case "AO" '친구 삭제
                Index = FindFriend(User, Fields(0), Fields(1))
                If Index >= 0 Then User.FriendList.RemoveAt(Index)
                Session.SendData("AO", "1", Body)

            Case "AP" '친구 그룹 이동: 원래그룹\2아이디\2새그룹
                Index = FindFriend(User, Fields(0), Fields(1))
                If Index >= 0 Then User.FriendList.RemoveAt(Index)
                If FindFriend(User, Fields(2), Fields(1)) < 0 Then User.FriendList.Add(New String() {Fields(2), Fields(1)})
                Session.SendData("AP", "1", "")

            Case "AQ", "AV", "BD", "RA", "SA" '대화, 알림, 파일 제공, 원격제어와 화상채팅 요청: 대화상대에게 그대로
                SendUsers(User.UserID, Fields(2), Code, Body)

            Case "BG", "RB", "SB" '파일전송, 원격제어, 화상채팅 신호: 받는사람(2번)에게 그대로
                SendUsers(User.UserID, Fields(2), Code, Body)

            Case "BE" '대화방 나감: 대화방\2사용자들 -> 나간사람\2대화방
                SendUsers(User.UserID, Fields(1), "BE", User.UserID & Chr(2) & Fields(0))

            Case "BF" '입력 중: 대화방\2상태\2사용자들 -> 입력한사람\2대화방\2상태
                SendUsers(User.UserID, Fields(2), "BF", User.UserID & Chr(2) & Fields(0) & Chr(2) & Fields(1))

            Case "AS" '쪽지 보내기
                SendMemo(User, Fields, Fields(0))
                Session.SendData("AZ", "1", "")

            Case "AY" '쪽지 전달: 원래 쪽지의 첨부 파일을 함께 쓴다
                Dim FileKey As String = Fields(0)
                If MemoList.ContainsKey(Fields(0)) Then
                    FileKey = MemoList(Fields(0)).FileKey
                    If Fields(4) = "" Then Fields(4) = MemoList(Fields(0)).MemoData
                End If
                Fields(0) = Guid.NewGuid.ToString & "-" & User.UserID
                Fields(1) = User.UserID
                SendMemo(User, Fields, FileKey)
                Session.SendData("AZ", "1", "")

            Case "AW" '쪽지 읽음
                If MemoList.ContainsKey(Body) AndAlso MemoList(Body).ReadList.Contains(User.UserID) = False Then
                    MemoList(Body).ReadList.Add(User.UserID)
                End If

            Case "AX" '받은 쪽지 삭제
                If MemoList.ContainsKey(Body) Then User.ReceiveMemoList.Remove(MemoList(Body))
                Session.SendData("AX", "1", "")

            Case "BC" '보낸 쪽지 삭제: 쪽지\2받는사람 (쪽지창에서는 쪽지만, 받은 쪽지일 수도 있다)
                If MemoList.ContainsKey(Fields(0)) Then
                    Memo = MemoList(Fields(0))
                    If User.SendMemoList.Contains(Memo) Then
                        If Fields.Length > 1 Then Memo.SendList.Remove(Fields(1)) Else Memo.SendList.Clear()
                        If Memo.SendList.Count = 0 Then User.SendMemoList.Remove(Memo)
                    Else
                        User.ReceiveMemoList.Remove(Memo)
                    End If
                End If
                Session.SendData("BC", "1", "")

            Case "BA" '받은 쪽지함
                Session.SendData("BA", "0", "")
                For Index = User.ReceiveMemoList.Count - 1 To 0 Step -1
                    Memo = User.ReceiveMemoList(Index)
                    Session.SendData("BA", "1", MemoBoxData(Memo, Memo.SenderID, User.UserID))
                Next
                Session.SendData("BA", IIf(User.ReceiveMemoList.Count > 0, "4", "2"), "")

            Case "BB" '보낸 쪽지함: 받는사람마다 한 줄
                Dim Count As Integer
                Session.SendData("BB", "0", "")
                For Index = User.SendMemoList.Count - 1 To 0 Step -1
                    Memo = User.SendMemoList(Index)
                    For Each ReceiverID As String In Memo.SendList
                        Session.SendData("BB", "1", MemoBoxData(Memo, ReceiverID, ReceiverID))
                        Count += 1
                    Next
                Next
                Session.SendData("BB", IIf(Count > 0, "4", "2"), "")

            Case "BL", "BM" '쪽지 내용
                If MemoList.ContainsKey(Body) Then
                    Session.SendData(Code, "1", Body & Chr(2) & MemoList(Body).MemoData)
                Else
                    Session.SendData(Code, "2", Body)
                End If

            Case "BH" '첨부 파일 올리기 시작(1)/취소(2)
                Dim Key As String = Fields(1) & Chr(2) & Fields(2)
                If Fields(0) = "1" Then
                    Directory.CreateDirectory(Path.GetDirectoryName(MemoFilePath(Fields(1), Fields(2))))
                    File.WriteAllBytes(MemoFilePath(Fields(1), Fields(2)), New Byte() {})
                    UploadList(Key) = CLng(Fields(3))
                    Session.SendData("BI", "1", Key & Chr(2) & "0")
                Else
                    UploadList.Remove(Key)
                    File.Delete(MemoFilePath(Fields(1), Fields(2)))
                End If

            Case "BI" '첨부 파일 조각: 다 받으면 답하지 않는다 (클라이언트가 스스로 다음으로 간다)
                Dim Key As String = Fields(0) & Chr(2) & Fields(1)
                Dim Chunk() As String = Split(Fields(2), Chr(3))
                If UploadList.ContainsKey(Key) Then
                    Dim FileData() As Byte = Convert.FromBase64String(Chunk(1))
                    Using Writer As New FileStream(MemoFilePath(Fields(0), Fields(1)), FileMode.OpenOrCreate, FileAccess.Write)
                        Writer.Seek(CLng(Chunk(0)), SeekOrigin.Begin)
                        Writer.Write(FileData, 0, FileData.Length)
                    End Using
                    If CLng(Chunk(0)) + FileData.Length < UploadList(Key) Then
                        Session.SendData("BI", "1", Key & Chr(2) & (CLng(Chunk(0)) + FileData.Length))
                    Else
                        UploadList.Remove(Key)
                    End If
                Else
                    Session.SendData("BI", "2", Key & Chr(2) & Chunk(0))
                End If

            Case "BK" '첨부 파일 받기: 16 KiB씩 (없는 파일은 3, 끝이면 2)
                Dim FilePath As String = MemoFilePath(Fields(0), Fields(1))
                Dim Key As String = Fields(0) & Chr(2) & Fields(1)
                If MemoList.ContainsKey(Fields(0)) Then FilePath = MemoFilePath(MemoList(Fields(0)).FileKey, Fields(1))
                If File.Exists(FilePath) = False Then
                    Session.SendData("BK", "3", Key)
                Else
                    Dim FileData(16383) As Byte
                    Dim ReadSize As Integer
                    Using Reader As New FileStream(FilePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Reader.Seek(CLng(Fields(2)), SeekOrigin.Begin)
                        ReadSize = Reader.Read(FileData, 0, FileData.Length)
                    End Using
                    If ReadSize > 0 Then
                        Session.SendData("BK", "1", Key & Chr(2) & Fields(2) & Chr(3) & Convert.ToBase64String(FileData, 0, ReadSize))
                    Else
                        Session.SendData("BK", "2", Key)
                    End If
                End If

            Case "BJ" '다운로드 시작/닫기 알림: 답 없음

            Case "DA" '대화 내용 저장: 대화방\2아이디\2사용자들\2제목\2RTF
                Fields = Split(Body, Chr(2), 5)
                Index = FindDialog(User, Fields(0))
                If Index >= 0 Then User.DialogList.RemoveAt(Index)
                User.DialogList.Add(New String() {Fields(0), User.UserID, Now.ToString("yyyyMMddHHmmss"), Fields(2), Fields(3), Fields(4)})

            Case "DB" '보관된 대화함
                Session.SendData("DB", "0", "")
                For Index = User.DialogList.Count - 1 To 0 Step -1
                    Session.SendData("DB", "1", String.Join(Chr(2), User.DialogList(Index), 0, 5))
                Next
                Session.SendData("DB", IIf(User.DialogList.Count > 0, "4", "2"), "")

            Case "BN" '보관된 대화 내용
                Index = FindDialog(User, Body)
                If Index >= 0 Then Session.SendData("BN", "1", Body & Chr(2) & User.DialogList(Index)(5))

            Case "DC" '보관된 대화 삭제
                Index = FindDialog(User, Body)
                If Index >= 0 Then User.DialogList.RemoveAt(Index)
                Session.SendData("DC", "1", "")
        End Select
    End Sub

    '로그인: 없는 아이디 0, 비밀번호 틀림 2, 성공이면 일곱 부분을 보내고 다른 사람들에게 접속을 알린다
    Private Sub ResultLogin(ByVal Session As Class_ServerSession, ByVal Fields() As String)
        Dim UserID As String = LCase(Fields(0))

        If UserList.ContainsKey(UserID) = False Then
            Session.SendData("AB", "1", "0")
            Exit Sub
        End If

        Dim User As Class_ServerUser = UserList(UserID)
        If Fields(1) <> User.Password Then
            Session.SendData("AB", "1", "2")
            Exit Sub
        End If

        '중복 로그인: 먼저 접속한 쪽에 AR을 보내고 떼어 낸다 (그 쪽은 AR을 받고 스스로 끊는다)
        If User.Session IsNot Nothing AndAlso User.Session IsNot Session Then
            User.Session.SendData("AR", "1", "")
            User.Session.UserID = ""
        End If

        User.Session = Session
        Session.UserID = UserID
        User.State = 1
        User.IP = Fields(2)
        User.Port = Fields(3)

        Dim LoginData As String = "1" & Chr(2) & User.UserID & Chr(2) & User.LoginName & Chr(2) & User.Position & Chr(2) & User.NickName & Chr(2) & User.PhotoImage & Chr(2) & User.Phone & Chr(2) & User.HP & Chr(2) & LatestVersion & Chr(2) & LatestVersion & Chr(2) & RelayPortNo
        Dim LinkData As String = ""
        For Each Link As String() In User.LinkList
            LinkData &= "1" & Chr(2) & Link(0) & Chr(2) & Link(1) & Chr(2)
        Next
        Session.SendData("AB", "1", LoginData & Chr(3) & UserListData(User) & Chr(3) & LinkData & Chr(3) & UnreadCount(User))

        For Each Other As Class_ServerUser In UserList.Values
            If Other IsNot User AndAlso Other.Session IsNot Nothing Then Other.Session.SendData("AE", "1", StateData(User))
        Next
    End Sub

    '회사 그룹 \3 회사 사용자 \3 개인 그룹 \3 친구 (로그인 1~4번, AG)
    Private Function UserListData(ByVal User As Class_ServerUser) As String
        Dim GroupData As String = ""
        Dim CompanyData As String = ""
        Dim PrivateData As String = ""
        Dim FriendData As String = ""

        For Each Group As String() In GroupList
            GroupData &= Group(0) & Chr(2) & Group(1) & Chr(2) & Group(2) & Chr(2)
        Next
        For Each Member As Class_ServerUser In UserList.Values
            CompanyData &= UserData(Member.GroupID, Member)
        Next
        For Each Group As String() In User.PrivateGroupList
            PrivateData &= Group(0) & Chr(2) & Group(1) & Chr(2)
        Next
        For Each Member As String() In User.FriendList
            FriendData &= UserData(Member(0), UserList(Member(1)))
        Next

        Return GroupData & Chr(3) & CompanyData & Chr(3) & PrivateData & Chr(3) & FriendData
    End Function

    '그룹\2아이디\2이름\2직위\2대화명\2상태\2전화\2휴대폰\2부서\2IP:포트\2 (열 칸)
    Private Function UserData(ByVal GroupID As String, ByVal User As Class_ServerUser) As String
        Return GroupID & Chr(2) & User.UserID & Chr(2) & User.LoginName & Chr(2) & User.Position & Chr(2) & User.NickName & Chr(2) & User.State & Chr(2) & User.Phone & Chr(2) & User.HP & Chr(2) & User.Part & Chr(2) & IIf(User.State > 0, User.IP & ":" & User.Port, "") & Chr(2)
    End Function

    '아이디\2상태 (온라인이면 \2IP\2포트)
    Private Function StateData(ByVal User As Class_ServerUser) As String
        Return User.UserID & Chr(2) & User.State & IIf(User.State = 1, Chr(2) & User.IP & Chr(2) & User.Port, "")
    End Function

    Private Function UnreadCount(ByVal User As Class_ServerUser) As String
        Dim Count As Integer
        For Each Memo As Class_ServerMemo In User.ReceiveMemoList
            If Memo.ReadList.Contains(User.UserID) = False Then Count += 1
        Next
        Return Count.ToString
    End Function

    '접속한 모든 사용자에게
    Private Sub SendAll(ByVal Code As String, ByVal Body As String)
        For Each User As Class_ServerUser In UserList.Values
            If User.Session IsNot Nothing Then User.Session.SendData(Code, "1", Body)
        Next
    End Sub

    'Chr(3)로 나눈 아이디 목록 중 보낸 사람이 아닌, 접속한 사용자에게
    Private Sub SendUsers(ByVal SenderID As String, ByVal IDList As String, ByVal Code As String, ByVal Body As String)
        Dim SentList As New List(Of String)
        For Each ID As String In Split(IDList, Chr(3))
            If ID <> "" AndAlso ID <> SenderID AndAlso SentList.Contains(ID) = False AndAlso UserList.ContainsKey(ID) Then
                SentList.Add(ID)
                If UserList(ID).Session IsNot Nothing Then UserList(ID).Session.SendData(Code, "1", Body)
            End If
        Next
    End Sub

    '쪽지: 쪽지\2보낸사람\2받는사람들\2글꼴\2RTF\2첨부\2제목\2... 받는 사람마다 보관하고, 접속해 있으면 AS로 보낸다
    Private Sub SendMemo(ByVal User As Class_ServerUser, ByVal Fields() As String, ByVal FileKey As String)
        Dim Memo As New Class_ServerMemo
        With Memo
            .MemoID = Fields(0)
            .SenderID = User.UserID
            .FontData = Fields(3)
            .MemoData = Fields(4)
            .FileData = Fields(5)
            .Subject = Fields(6)
            .SendTime = Now.ToString("yyyyMMddHHmmss")
            .FileKey = FileKey
        End With
        MemoList(Memo.MemoID) = Memo
        User.SendMemoList.Add(Memo)

        For Each ID As String In Split(Fields(2), Chr(3))
            If ID <> "" AndAlso Memo.SendList.Contains(ID) = False AndAlso UserList.ContainsKey(ID) Then
                Memo.SendList.Add(ID)
                UserList(ID).ReceiveMemoList.Add(Memo)
                If UserList(ID).Session IsNot Nothing Then UserList(ID).Session.SendData("AS", "1", Join(Fields, Chr(2)))
            End If
        Next
    End Sub

    '쪽지함 한 줄: 쪽지\2상대\2시각\2제목\2글꼴\2첨부\2읽음
    Private Function MemoBoxData(ByVal Memo As Class_ServerMemo, ByVal PeerID As String, ByVal ReceiverID As String) As String
        Return Memo.MemoID & Chr(2) & PeerID & Chr(2) & Memo.SendTime & Chr(2) & Memo.Subject & Chr(2) & Memo.FontData & Chr(2) & Memo.FileData & Chr(2) & IIf(Memo.ReadList.Contains(ReceiverID), "1", "0")
    End Function

    Private Function MemoFilePath(ByVal FileKey As String, ByVal FileName As String) As String
        Return Path.Combine(FileFolder, Path.GetFileName(FileKey), Path.GetFileName(FileName))
    End Function

    '아이디나 이름으로 개인 그룹 찾기
    Private Function FindPrivateGroup(ByVal User As Class_ServerUser, ByVal GroupID As String, ByVal GroupName As String) As Integer
        For Index As Integer = 0 To User.PrivateGroupList.Count - 1
            If User.PrivateGroupList(Index)(0) = GroupID Or User.PrivateGroupList(Index)(1) = GroupName Then Return Index
        Next
        Return -1
    End Function

    '그룹의 친구 찾기 (아이디가 ""이면 그 그룹의 아무 친구)
    Private Function FindFriend(ByVal User As Class_ServerUser, ByVal GroupID As String, ByVal UserID As String) As Integer
        For Index As Integer = 0 To User.FriendList.Count - 1
            If User.FriendList(Index)(0) = GroupID And (UserID = "" Or User.FriendList(Index)(1) = UserID) Then Return Index
        Next
        Return -1
    End Function

    Private Function FindDialog(ByVal User As Class_ServerUser, ByVal DialogID As String) As Integer
        For Index As Integer = 0 To User.DialogList.Count - 1
            If User.DialogList(Index)(0) = DialogID Then Return Index
        Next
        Return -1
    End Function

End Class

'접속 하나
Friend Class Class_ServerSession
    Public Client As TcpClient
    Public UserID As String = ""

    '프레임 하나를 한 번에 쓴다 (클라이언트는 Chr(127)로 끝나는 조각에서만 풀기 때문)
    Public Sub SendData(ByVal Code As String, ByVal Flag As String, ByVal Body As String)
        Dim SendBuffer() As Byte = Encoding.UTF8.GetBytes("MS" & Code & Flag & EncryptData(Body) & Chr(127))
        SyncLock Me
            Try
                Client.GetStream.Write(SendBuffer, 0, SendBuffer.Length)
            Catch
            End Try
        End SyncLock
    End Sub
End Class

'사용자 하나 (회사 자료와 메모리에만 두는 개인 자료)
Friend Class Class_ServerUser
    Public UserID As String
    Public Password As String
    Public LoginName As String
    Public Position As String
    Public NickName As String
    Public Phone As String
    Public HP As String
    Public Part As String
    Public GroupID As String
    Public Session As Class_ServerSession
    Public State As Integer
    Public IP As String = ""
    Public Port As String = ""
    Public PhotoImage As String = ""
    Public PrivateGroupList As New List(Of String())
    Public FriendList As New List(Of String())
    Public LinkList As New List(Of String())
    Public ReceiveMemoList As New List(Of Class_ServerMemo)
    Public SendMemoList As New List(Of Class_ServerMemo)
    Public DialogList As New List(Of String())
End Class

'쪽지 하나: 받는 사람마다 받은 쪽지함에, 보낸 사람의 보낸 쪽지함에 같은 것이 들어간다
Friend Class Class_ServerMemo
    Public MemoID As String
    Public SenderID As String
    Public FontData As String
    Public MemoData As String
    Public FileData As String
    Public Subject As String
    Public SendTime As String
    Public FileKey As String
    Public ReadList As New List(Of String)
    Public SendList As New List(Of String)
End Class
