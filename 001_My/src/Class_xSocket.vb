''' <summary>
''' Single-connection TCP endpoint that either listens on all local addresses at LocalPort and takes
''' one client into UserSocket, or connects to RemoteHost:RemotePort. Received bytes are framed on
''' byte 127 as in Class_Socket. The message strings are queued without any prefix check for a
''' private background thread, which raises SocketDataArrival with just the text. IsConnect tracks
''' whether UserSocket is live. SocketClose reports 1 for connect, 2 for the receive side and 3 for
''' listen/accept, and the 2 and 3 raised from callbacks are suppressed after Close.
''' </summary>
Public Class Class_xSocket

    Public Event SocketConnect()
    Public Event SocketAccept()
    Public Event SocketClose(ByVal CloseCode As Integer)
    Public Event SocketDataArrival(ByVal Data As String)

    '데이터 처리
    Private TotalReceiveBuffer() As Byte
    Private TotalReceiveBufferSize As Integer

    ''' <summary>
    ''' Each receive reads up to 65536 bytes, twice the 32768-byte buffer of Class_Socket and
    ''' Class_User.
    ''' </summary>
    Private InternalReceiveBuffer(65535) As Byte

    Private ListenSocket As System.Net.Sockets.Socket
    Private UserSocket As System.Net.Sockets.Socket

    '데이터 처리용 스레드
    Private SocketThread As System.Threading.Thread
    Private ProcessQueue As Queue
    Private ProcessEvent As System.Threading.ManualResetEvent

    Public Sub New()
        ProcessEvent = New System.Threading.ManualResetEvent(False)
        ProcessQueue = New Queue

        SocketThread = New System.Threading.Thread(AddressOf DataReceiveThread)
        SocketThread.IsBackground = True
        SocketThread.Start()
    End Sub

    Private SocketCloseFlag As Boolean

    Public RemoteHost As String
    Public RemotePort As Integer
    Public LocalPort As Integer

    Public IsConnect As Boolean

    '소켓 서버 만들기
    Public Sub Listen()
        Try
            SocketCloseFlag = False

            Dim LocalEP As New System.Net.IPEndPoint(System.Net.IPAddress.Any, LocalPort)

            ListenSocket = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
            ListenSocket.Bind(LocalEP)
            ListenSocket.Listen(Integer.MaxValue)
            ListenSocket.BeginAccept(AddressOf AcceptComplete, Nothing)
        Catch
            RaiseEvent SocketClose(3)
        End Try
    End Sub

    '클라이언트 연결 요청
    Public Sub Connect()
        Try
            SocketCloseFlag = False
            ' Resetting the count discards partial bytes from a previous connection. Unlike
            ' Class_Socket, queued but undelivered messages are kept.
            TotalReceiveBufferSize = 0

            UserSocket = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
            UserSocket.BeginConnect(RemoteHost, RemotePort, AddressOf ConnectComplete, Nothing)
        Catch
            RaiseEvent SocketClose(1)
        End Try
    End Sub

    '강제 소켓 닫기
    Public Sub Close()
        SocketCloseFlag = True

        IsConnect = False

        If ListenSocket IsNot Nothing Then ListenSocket.Close()
        If UserSocket IsNot Nothing Then UserSocket.Close()
    End Sub

    '클라이언트 접속 요청 대기
    Private Sub AcceptComplete(ByVal ar As IAsyncResult)
        Try
            ' The accepted socket replaces UserSocket and no further accept is started, so the
            ' listener takes no client after this one.
            UserSocket = ListenSocket.EndAccept(ar)
            IsConnect = True

            '데이터 수신
            UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf ReceiveComplete, Nothing)
            RaiseEvent SocketAccept()
        Catch
            If SocketCloseFlag = False Then RaiseEvent SocketClose(3)
        End Try
    End Sub

    '서버에 연결 요청 완료
    Private Sub ConnectComplete(ByVal ar As IAsyncResult)
        Try
            '연결 실패는 여기서 예외가 되어 1 로 알린다
            UserSocket.EndConnect(ar)
            IsConnect = True

            '데이터 수신
            UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf ReceiveComplete, Nothing)
            RaiseEvent SocketConnect()
        Catch
            RaiseEvent SocketClose(1)
        End Try
    End Sub

    '데이터 수신 완료
    Private Sub ReceiveComplete(ByVal ar As IAsyncResult)
        Try
            Dim ReceiveSize As Integer = UserSocket.EndReceive(ar)

            If ReceiveSize = 0 Then
                ' A zero-byte read means the peer closed its side. Both sockets are shut,
                ' including the listener, and code 2 is raised unless Close caused it.
                If ListenSocket IsNot Nothing Then ListenSocket.Close()
                If UserSocket IsNot Nothing Then UserSocket.Close()

                IsConnect = False

                If SocketCloseFlag = False Then RaiseEvent SocketClose(2)
            Else
                TotalReceiveBufferSize += ReceiveSize
                ReDim Preserve TotalReceiveBuffer(TotalReceiveBufferSize - 1)
                Array.Copy(InternalReceiveBuffer, 0, TotalReceiveBuffer, TotalReceiveBufferSize - ReceiveSize, ReceiveSize)

                If InternalReceiveBuffer(ReceiveSize - 1) = 127 Then
                    Dim Data As String = System.Text.Encoding.UTF8.GetString(TotalReceiveBuffer)
                    Dim SplitData() As String = Split(Data, Chr(127))

                    Dim i As Integer
                    ' GetUpperBound(0) - 1 equals Length - 2, so the empty piece after the final
                    ' 127 is not queued. Any other piece is queued, even an empty one from two
                    ' adjacent 127 bytes.
                    For i = 0 To SplitData.GetUpperBound(0) - 1
                        '큐에 추가
                        SyncLock ProcessQueue
                            ProcessQueue.Enqueue(SplitData(i))
                        End SyncLock

                        '이벤트 발생
                        ProcessEvent.Set()
                    Next

                    TotalReceiveBufferSize = 0
                End If

                '데이터 수신 대기
                UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf ReceiveComplete, Nothing)
            End If
        Catch
            IsConnect = False

            If ListenSocket IsNot Nothing Then ListenSocket.Close()
            If UserSocket IsNot Nothing Then UserSocket.Close()

            If SocketCloseFlag = False Then RaiseEvent SocketClose(2)
        End Try
    End Sub

    '데이터 전송
    Public Sub SendData(ByVal Data As String)
        Try
            ' Data is sent as-is with an MC prefix and a 127 terminator. Unlike
            ' Class_Socket.SendData, nothing is encrypted, and failures are ignored.
            Dim SendBuffer() As Byte = System.Text.Encoding.UTF8.GetBytes("MC" & Data & Chr(127))
            UserSocket.BeginSend(SendBuffer, 0, SendBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf SendComplete, Nothing)
        Catch

        End Try
    End Sub

    '데이터 전송 완료
    Private Sub SendComplete(ByVal ar As IAsyncResult)
        Try
            UserSocket.EndSend(ar)
        Catch

        End Try
    End Sub

    '데이터 처리용 스레드
    Private Sub DataReceiveThread()
        Dim ProcessString As String

        While True
            ' Reset comes before draining, so a Set issued mid-drain keeps the event signalled for
            ' the next pass. Only this thread dequeues, so a nonzero Count seen here still holds
            ' when the lock is taken.
            If ProcessEvent.WaitOne Then
                ProcessEvent.Reset()

                While ProcessQueue.Count <> 0
                    SyncLock ProcessQueue
                        ProcessString = ProcessQueue.Dequeue
                    End SyncLock

                    '이게 수신한 데이터
                    RaiseEvent SocketDataArrival(ProcessString)
                End While
            End If
        End While
    End Sub

End Class
