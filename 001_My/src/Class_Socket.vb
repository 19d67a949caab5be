''' <summary>
''' Wraps a TCP socket that either connects out to RemoteHost:RemotePort or listens on LocalEP and
''' hands each accepted connection to its own Class_User. Incoming bytes are collected until a chunk
''' ends in byte 127, then split on that byte into messages. Each message is queued with the object
''' that received it, and Class_User instances push onto the same ProcessQueue and ProcessEvent. The
''' background thread started in New drains the queue and raises SocketDataArrival, so handlers run
''' on that thread, one message at a time in queue order. SocketClose reports code 1 for connect, 2
''' for the receive side and 3 for listen/accept.
''' </summary>
Public Class Class_Socket

    Public Event SocketConnect()
    Public Event SocketAccept()
    Public Event SocketClose(ByVal CloseCode As Integer)
    Public Event SocketDataArrival(ByVal WorkClass As Object, ByVal Data As String)

    '데이터 처리
    Private TotalReceiveBuffer() As Byte
    Private TotalReceiveBufferSize As Integer

    Private InternalReceiveBuffer(32767) As Byte

    Private ListenSocket As System.Net.Sockets.Socket
    Private UserSocket As System.Net.Sockets.Socket

    '데이터 처리용
    Public ProcessQueue As New Queue
    Public ProcessEvent As New System.Threading.ManualResetEvent(False)

    Public UserSocketList As New Dictionary(Of String, Class_User)

    '데이터 처리용 스레드
    Dim SocketThread As System.Threading.Thread
    ''' <summary>
    ''' The event is reset before the queue is drained, so a Set from a producer that arrives
    ''' mid-drain leaves it signalled and the next WaitOne returns at once. Count is read outside
    ''' the lock, so it is checked again inside before dequeuing.
    ''' </summary>
    Private Sub DataReceiveThread()
        Dim ProcessInfo As Module_Main.ProcessInfoType
        Dim NullProcess As Module_Main.ProcessInfoType

        While True
            If ProcessEvent.WaitOne Then
                ProcessEvent.Reset()

                While ProcessQueue.Count <> 0
                    SyncLock ProcessQueue
                        If ProcessQueue.Count = 0 Then Exit While
                        ProcessInfo = ProcessQueue.Dequeue
                    End SyncLock

                    '이게 수신한 데이터
                    RaiseEvent SocketDataArrival(ProcessInfo.ProcessClass, ProcessInfo.ProcessBuffer)
                End While
            End If
        End While
    End Sub

    Public Sub New()
        '스레드 시작
        SocketThread = New System.Threading.Thread(AddressOf DataReceiveThread)
        SocketThread.IsBackground = True
        SocketThread.Start()
    End Sub

    '소켓 서버 만들기
    Dim SocketCloseFlag As Boolean
    Public LocalEP As System.Net.IPEndPoint
    ''' <summary>
    ''' LocalEP must be assigned before calling. ReuseAddress lets the port be bound while an
    ''' earlier socket on it is still closing. A failure here raises SocketClose(3) even when
    ''' SocketCloseFlag is set.
    ''' </summary>
    Public Sub Listen()
        Try
            SocketCloseFlag = False

            ListenSocket = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
            ListenSocket.SetSocketOption(System.Net.Sockets.SocketOptionLevel.Socket, System.Net.Sockets.SocketOptionName.ReuseAddress, True)
            ListenSocket.Bind(LocalEP)
            ListenSocket.Listen(Integer.MaxValue)
            ListenSocket.BeginAccept(AddressOf AcceptComplete, Nothing)
        Catch
            RaiseEvent SocketClose(3)
        End Try
    End Sub

    '클라이언트 연결 요청
    Public RemoteHost As String
    Public RemotePort As Integer
    Public Sub Connect()
        Try
            SocketCloseFlag = False

            ' Clearing the queue and the byte count lets the instance be reused without delivering
            ' old messages or prepending stale partial bytes.
            SyncLock ProcessQueue
                ProcessQueue.Clear()
            End SyncLock
            TotalReceiveBufferSize = 0

            UserSocket = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
            UserSocket.SetSocketOption(System.Net.Sockets.SocketOptionLevel.Socket, System.Net.Sockets.SocketOptionName.ReuseAddress, True)
            UserSocket.BeginConnect(RemoteHost, RemotePort, AddressOf ConnectComplete, Nothing)
        Catch
            RaiseEvent SocketClose(1)
        End Try
    End Sub

    '강제 소켓 닫기
    Public Sub Close()
        Dim Work As Class_User

        For Each Work In UserSocketList.Values
            Work.Close()

            Work = Nothing
        Next
        UserSocketList.Clear()

        ' This is set before the sockets close, so the callbacks that then fail see it and do not
        ' raise SocketClose for a deliberate shutdown.
        SocketCloseFlag = True

        If ListenSocket IsNot Nothing Then ListenSocket.Close()
        If UserSocket IsNot Nothing Then UserSocket.Close()
    End Sub

    '클라이언트 접속 요청 대기
    Private Sub AcceptComplete(ByVal ar As IAsyncResult)
        Try
            Dim AcceptSocket As System.Net.Sockets.Socket = ListenSocket.EndAccept(ar)
            '해당 위치에 반드시 클래스를 하나 생성해서 실제 통신은 클래스 내부에서만...
            Dim aClass As New Class_User
            aClass.Create(Me, AcceptSocket)

            '클라이언트 요청 대기
            ListenSocket.BeginAccept(AddressOf AcceptComplete, Nothing)
            RaiseEvent SocketAccept()
        Catch
            If SocketCloseFlag = False Then RaiseEvent SocketClose(3)
        End Try
    End Sub

    '서버에 연결 요청 완료
    Private Sub ConnectComplete(ByVal ar As IAsyncResult)
        Try
            UserSocket.EndConnect(ar)
            ' The endpoint chosen for this outgoing connection replaces LocalEP, so a later Listen
            ' on this instance binds to that address and port.
            LocalEP = UserSocket.LocalEndPoint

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
                If ListenSocket IsNot Nothing Then ListenSocket.Close()
                If UserSocket IsNot Nothing Then UserSocket.Close()

                If SocketCloseFlag = False Then RaiseEvent SocketClose(2)
                Exit Sub
            Else
                TotalReceiveBufferSize += ReceiveSize
                ' The buffer grows to hold the new chunk after any unterminated earlier ones. For
                ' example, chunks of 10 and 6 bytes give indices 0..15, with the second chunk
                ' copied at offset 10. Because the size is reset to 0 after each complete batch,
                ' the next chunk shrinks the buffer back to its own length.
                ReDim Preserve TotalReceiveBuffer(TotalReceiveBufferSize - 1)
                Array.Copy(InternalReceiveBuffer, 0, TotalReceiveBuffer, TotalReceiveBufferSize - ReceiveSize, ReceiveSize)

                ' Only the last byte of this chunk is tested. If it is 127, everything buffered is
                ' decoded; otherwise the bytes wait for later receives.
                If InternalReceiveBuffer(ReceiveSize - 1) = 127 Then
                    Dim Data As String = System.Text.Encoding.UTF8.GetString(TotalReceiveBuffer)
                    Dim SplitData() As String = Split(Data, Chr(127))

                    Dim ProcessInfo As Module_Main.ProcessInfoType
                    Dim i As Integer
                    ' Split leaves an empty piece after the final 127, so the loop stops one
                    ' short. "MCab" 127 "MSc" 127 gives three pieces, and only the first two are
                    ' queued.
                    For i = 0 To SplitData.Length - 2
                        ProcessInfo.ProcessClass = Me
                        ProcessInfo.ProcessBuffer = SplitData(i)

                        Select Case Mid(SplitData(i), 1, 2)
                            Case "MS", "MC"
                                '큐에 추가
                                SyncLock ProcessQueue
                                    ProcessQueue.Enqueue(ProcessInfo)
                                End SyncLock

                                '이벤트 발생
                                ProcessEvent.Set()

                            ' A message not starting with MS or MC closes the connection with code
                            ' 2 and drops the rest of the batch.
                            Case Else
                                If ListenSocket IsNot Nothing Then ListenSocket.Close()
                                If UserSocket IsNot Nothing Then UserSocket.Close()

                                If SocketCloseFlag = False Then RaiseEvent SocketClose(2)
                                Exit Sub
                        End Select
                    Next

                    TotalReceiveBufferSize = 0
                End If

                '데이터 수신 대기
                UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf ReceiveComplete, Nothing)
            End If
        Catch
            If ListenSocket IsNot Nothing Then ListenSocket.Close()
            If UserSocket IsNot Nothing Then UserSocket.Close()

            If SocketCloseFlag = False Then RaiseEvent SocketClose(2)
        End Try
    End Sub

    '데이터 전송
    Public Sub SendData(ByVal Data As String)
        Try
            '해킹 방지 목적으로 데이터 암호화
            Data = Mid(Data, 1, 2) & EncryptData(Mid(Data, 3))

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

End Class
