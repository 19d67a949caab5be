''' <summary>
''' Handles one peer connection inside a Class_Socket, either accepted by its listener through
''' Create or opened through Connect to the address and port GetUserInfo returns for an ID. It
''' frames messages on byte 127 like its parent but accepts only MC-prefixed ones. Each accepted
''' message goes onto the parent's ProcessQueue with this object as ProcessClass, so the parent's
''' thread raises SocketDataArrival for it. A disconnect, receive error or unexpected prefix closes
''' the socket and queues the message MCAB, so handlers see the closure in order with the data.
''' </summary>
Public Class Class_User

    '데이터 처리
    Private TotalReceiveBuffer() As Byte
    Private TotalReceiveBufferSize As Integer

    Private InternalReceiveBuffer(32767) As Byte
    Private UserSocket As System.Net.Sockets.Socket

    Private Parent As Class_Socket
    Public UserID As String
    Public IsConnect As Boolean

    '서버가 클라이언트의 접속 요청수락
    Public Sub Create(ByVal WorkClass As Class_Socket, ByVal AcceptSocket As System.Net.Sockets.Socket)
        ' The accepted socket is already connected, so IsConnect is set at once. Parent is
        ' assigned before the first receive starts because ReceiveComplete and SocketClose use its
        ' queue.
        IsConnect = True
        Parent = WorkClass
        UserSocket = AcceptSocket

        '데이터 수신
        UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf ReceiveComplete, Nothing)
    End Sub

    '클라이언트가 서버에 연결 요청
    Public Sub Connect(ByVal WorkClass As Class_Socket, ByVal ID As String)
        Try
            UserID = ID
            Parent = WorkClass

            Dim UserInfo As Module_Main.UserInfoType = GetUserInfo(UserID)

            UserSocket = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp)
            UserSocket.BeginConnect(UserInfo.PrivateUserIP, UserInfo.PrivateUserPort, AddressOf ConnectComplete, Nothing)
        Catch
            ' A failure at this stage only clears IsConnect. No MCAB message is queued here,
            ' unlike a failure in ConnectComplete.
            IsConnect = False
        End Try
    End Sub

    'IP 교환 후 연결 완료
    Private Sub ConnectComplete(ByVal ar As IAsyncResult)
        Try
            UserSocket.EndConnect(ar)
            IsConnect = True

            ' The first message sends this side's login ID; after SendData wraps it, the wire
            ' carries MCAA, the ID and byte 127.
            SendData("AA" & MyInfo.LoginID)

            '데이터 수신
            UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf ReceiveComplete, Nothing)
        Catch
            SocketClose()
        End Try
    End Sub

    '데이터 수신 완료
    Private Sub ReceiveComplete(ByVal ar As IAsyncResult)
        Try
            '이건 뭔가 문제가 있는 경우임
            Dim ReceiveSize As Integer = UserSocket.EndReceive(ar)

            If ReceiveSize = 0 Then
                SocketClose()
                Exit Sub
            Else
                TotalReceiveBufferSize += ReceiveSize
                ReDim Preserve TotalReceiveBuffer(TotalReceiveBufferSize - 1)
                Array.Copy(InternalReceiveBuffer, 0, TotalReceiveBuffer, TotalReceiveBufferSize - ReceiveSize, ReceiveSize)

                ' Bytes accumulate until a chunk ends in 127, then the complete messages are split
                ' out and the empty piece after the final 127 is skipped.
                If InternalReceiveBuffer(ReceiveSize - 1) = 127 Then
                    Dim Data As String = System.Text.Encoding.UTF8.GetString(TotalReceiveBuffer)
                    Dim SplitData() As String = Split(Data, Chr(127))

                    Dim ProcessInfo As Module_Main.ProcessInfoType
                    Dim i As Integer
                    For i = 0 To SplitData.Length - 2
                        ProcessInfo.ProcessClass = Me
                        ProcessInfo.ProcessBuffer = SplitData(i)

                        Select Case Mid(SplitData(i), 1, 2)
                            Case "MC"
                                '큐에 추가
                                SyncLock Parent.ProcessQueue
                                    Parent.ProcessQueue.Enqueue(ProcessInfo)
                                End SyncLock

                                '이벤트 발생
                                Parent.ProcessEvent.Set()

                            ' Anything not starting with MC, including the MS type that
                            ' Class_Socket accepts, ends the connection and abandons the remaining
                            ' messages.
                            Case Else
                                SocketClose()
                                Exit Sub
                        End Select
                    Next

                    TotalReceiveBufferSize = 0
                End If

                '데이터 수신 대기
                UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, System.Net.Sockets.SocketFlags.None, AddressOf ReceiveComplete, Nothing)
            End If
        Catch
            SocketClose()
        End Try
    End Sub

    '데이터 전송
    Public Sub SendData(ByVal Data As String)
        Try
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

    '소켓 강제 종료
    Private Sub SocketClose()
        ' Close runs first, so IsConnect is already False by the time a handler receives the MCAB
        ' notice.
        Close()

        Dim ProcessInfo As Module_Main.ProcessInfoType
        ProcessInfo.ProcessClass = Me
        ProcessInfo.ProcessBuffer = "MCAB"

        '큐에 추가
        SyncLock Parent.ProcessQueue
            Parent.ProcessQueue.Enqueue(ProcessInfo)
        End SyncLock

        '이벤트 발생
        Parent.ProcessEvent.Set()
    End Sub

    '소켓 종료 처리
    Public Sub Close()
        IsConnect = False

        UserSocket.Close()
    End Sub
End Class
