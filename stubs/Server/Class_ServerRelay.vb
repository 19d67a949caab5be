' Stands in for the Core Messenger server's relay service (the port handed out in login field 10),
' used by video chat and remote control when the direct connection fails (Form_Video.vb, Form_Control.vb).
' Each end connects and first sends "MCAA" me Chr(2) peer Chr(127). Two ends that name each other are
' paired; each one's first frame goes to the other, and from then on bytes are copied both ways.
Friend Class Class_ServerRelay

    Private RelaySocket As TcpListener
    Private WaitList As New Dictionary(Of String, Object())

    Public Sub Start(ByVal PortNo As Integer)
        RelaySocket = New TcpListener(IPAddress.Loopback, PortNo)
        RelaySocket.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        RelaySocket.Start()

        Dim AcceptThread As New Thread(AddressOf AcceptProcess)
        AcceptThread.IsBackground = True
        AcceptThread.Start()
    End Sub

    Public Sub [Stop]()
        RelaySocket.Stop()
    End Sub

    Private Sub AcceptProcess()
        Try
            While True
                Dim PairThread As New Thread(AddressOf PairProcess)
                PairThread.IsBackground = True
                PairThread.Start(RelaySocket.AcceptTcpClient())
            End While
        Catch
        End Try
    End Sub

    '첫 프레임(AA 나\2상대)을 읽고 상대를 기다린다
    Private Sub PairProcess(ByVal State As Object)
        Dim Client As TcpClient = State
        Dim FirstData As New MemoryStream
        Dim Buffer(32767) As Byte
        Dim ReceiveSize As Integer
        Dim Other() As Object = Nothing

        Try
            Do
                ReceiveSize = Client.GetStream.Read(Buffer, 0, Buffer.Length)
                If ReceiveSize = 0 Then
                    Client.Close()
                    Exit Sub
                End If
                FirstData.Write(Buffer, 0, ReceiveSize)
            Loop Until Array.IndexOf(FirstData.ToArray, CByte(127)) >= 0

            Dim Data As String = Encoding.UTF8.GetString(FirstData.ToArray)
            Dim Fields() As String = Split(Mid(Data, 5, InStr(Data, Chr(127)) - 5), Chr(2))

            SyncLock WaitList
                If WaitList.ContainsKey(Fields(1) & Chr(2) & Fields(0)) Then
                    Other = WaitList(Fields(1) & Chr(2) & Fields(0))
                    WaitList.Remove(Fields(1) & Chr(2) & Fields(0))
                Else
                    WaitList(Fields(0) & Chr(2) & Fields(1)) = New Object() {Client, FirstData.ToArray}
                End If
            End SyncLock
            If Other Is Nothing Then Exit Sub

            Dim OtherClient As TcpClient = Other(0)
            Dim OtherData() As Byte = Other(1)
            OtherClient.GetStream.Write(FirstData.ToArray, 0, CInt(FirstData.Length))
            Client.GetStream.Write(OtherData, 0, OtherData.Length)

            Dim CopyThread As New Thread(AddressOf CopyProcess)
            CopyThread.IsBackground = True
            CopyThread.Start(New TcpClient() {OtherClient, Client})
            CopyProcess(New TcpClient() {Client, OtherClient})
        Catch
            Client.Close()
            If Other IsNot Nothing Then CType(Other(0), TcpClient).Close()
        End Try
    End Sub

    '한쪽에서 받은 바이트를 그대로 다른 쪽으로 보낸다
    Private Sub CopyProcess(ByVal State As Object)
        Dim Pair() As TcpClient = State
        Dim Buffer(32767) As Byte
        Dim ReceiveSize As Integer

        Try
            Do
                ReceiveSize = Pair(0).GetStream.Read(Buffer, 0, Buffer.Length)
                If ReceiveSize = 0 Then Exit Do
                Pair(1).GetStream.Write(Buffer, 0, ReceiveSize)
            Loop
        Catch
        End Try

        Pair(0).Close()
        Pair(1).Close()
    End Sub

End Class
