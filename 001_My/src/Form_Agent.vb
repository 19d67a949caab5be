''' <summary>
''' The controlled side of a remote-control session (the peer of Form_Control), opened by the
''' accepting chat window. It listens on a free port and tells the viewer the port with "RB5"; the
''' viewer connects, or, when that fails, both go to the relay (Connect, on "RB6"). It sends the
''' screen as image tiles ("AB") and the cursor ("AC"), and applies the viewer's mouse ("AE") and
''' keys ("AF"). Clicks, keys and the hidden wallpaper act only on Windows (user32).
''' </summary>
Public Class Form_Agent
    Private WithEvents Socket As New Class_xSocket

    Private Delegate Sub SocketConnect()
    Private SocketConnectProcessDelegate As SocketConnect = AddressOf SocketConnectProcess
    Private Delegate Sub SocketDataArrival(ByVal Data As String)
    Private SocketDataProcessDelegate As SocketDataArrival = AddressOf SocketDataArrivalProcess
    Private Delegate Sub SocketError(ByVal CloseCode As Integer)
    Private SocketErrorProcessDelegate As SocketError = AddressOf SocketErrorProcess

    Private CurrentDisplay As Integer
    Private DisplayQuality As Integer = 100
    Private PrevBitmap As Bitmap
    Private PrevCursor As New Point(-1, -1)
    Private MouseButton As Integer
    Private PrevMouse As String

    Private Structure CursorInfoType
        Dim Size As Integer
        Dim Flags As Integer
        Dim Handle As IntPtr
        Dim Position As Point
    End Structure

    Private Declare Sub mouse_event Lib "user32" Alias "mouse_event" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    Private Declare Sub keybd_event Lib "user32" Alias "keybd_event" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Private Declare Function GetCursorInfo Lib "user32" Alias "GetCursorInfo" (ByRef pci As CursorInfoType) As Integer

    '마우스 모양: Form_Control.DisplayMouse 의 번호 순서
    Private CursorList() As Cursor = {Cursors.AppStarting, Cursors.Arrow, Cursors.Cross, Cursors.Default, Cursors.Hand, Cursors.Help, Cursors.HSplit, Cursors.IBeam, Cursors.No, Cursors.NoMove2D, Cursors.NoMoveHoriz, Cursors.NoMoveVert, Cursors.PanEast, Cursors.PanNE, Cursors.PanNorth, Cursors.PanNW, Cursors.PanSE, Cursors.PanSouth, Cursors.PanSW, Cursors.PanWest, Cursors.SizeAll, Cursors.SizeNESW, Cursors.SizeNS, Cursors.SizeNWSE, Cursors.SizeWE, Cursors.UpArrow, Cursors.VSplit, Cursors.WaitCursor}

    Private Sub Socket_SocketAccept() Handles Socket.SocketAccept
        Try
            Me.BeginInvoke(SocketConnectProcessDelegate)
        Catch
        End Try
    End Sub

    Private Sub Socket_SocketConnect() Handles Socket.SocketConnect
        Try
            Me.BeginInvoke(SocketConnectProcessDelegate)
        Catch
        End Try
    End Sub

    Private Sub Socket_SocketDataArrival(ByVal Data As String) Handles Socket.SocketDataArrival
        Try
            Me.BeginInvoke(SocketDataProcessDelegate, Data)
        Catch
        End Try
    End Sub

    Private Sub Socket_SocketClose(ByVal CloseCode As Integer) Handles Socket.SocketClose
        Try
            Me.BeginInvoke(SocketErrorProcessDelegate, CloseCode)
        Catch
        End Try
    End Sub

    Private Sub SocketConnectProcess()
        Socket.SendData("AA" & MyInfo.LoginID & Chr(2) & ExtendDestinationID)
    End Sub

    '3 은 대기 소켓이 닫힌 것 (중계 서버로 옮길 때)
    Private Sub SocketErrorProcess(ByVal CloseCode As Integer)
        Select Case CloseCode
            Case 1, 2
                Me.Close()
        End Select
    End Sub

    Private Sub SocketDataArrivalProcess(ByVal Data As String)
        Dim Command As String
        Dim Message As String
        Dim RowData() As String
        Command = Mid(Data, 3, 2)
        Message = Mid(Data, 5)
        Select Case Command
            Case "AA"
                RowData = Split(Message, Chr(2))
                If ExtendDestinationID <> RowData(0) Then
                    Me.Close()
                    Exit Sub
                End If
                Dim UserInfo As UserInfoType = GetUserInfo(ExtendDestinationID)
                Label_State.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님이 화면을 제어하고 있습니다."
                DisplayWallPaper(False)
            Case "AC", "AG"
                DisplayQuality = Message
                PrevBitmap = Nothing
                If Command = "AC" Then Timer_Capture.Start()
            Case "AD"
                If CInt(Message) <> CurrentDisplay Then
                    CurrentDisplay = Message
                    If CurrentDisplay >= Screen.AllScreens.Length Then CurrentDisplay = 0
                    PrevBitmap = Nothing
                End If
                Timer_Capture.Start()
            Case "AE"
                MouseControl(Message)
            Case "AF"
                RowData = Split(Message, Chr(2))
                Try
                    keybd_event(CByte(RowData(1)), 0, IIf(RowData(0) = "2", 2, 0), 0)
                Catch
                End Try
        End Select
    End Sub

    '화면을 찍어 바뀐 곳만 보낸다 (처음과 품질, 디스플레이가 바뀐 뒤는 전체)
    Private Sub Timer_Capture_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Capture.Tick
        Timer_Capture.Stop()
        Dim Bounds As Rectangle = Screen.AllScreens(CurrentDisplay).Bounds
        Dim NewBitmap As New Bitmap(Bounds.Width, Bounds.Height)
        Dim MakeGraphics As Graphics = Graphics.FromImage(NewBitmap)
        MakeGraphics.CopyFromScreen(Bounds.Location, Point.Empty, Bounds.Size)
        MakeGraphics.Dispose()

        Dim Changed As Rectangle = GetChangedRect(PrevBitmap, NewBitmap)
        Dim CursorPoint As New Point(Cursor.Position.X - Bounds.X, Cursor.Position.Y - Bounds.Y)
        If CursorPoint <> PrevCursor Then
            PrevCursor = CursorPoint
            Socket.SendData("AC" & CursorPoint.X & Chr(2) & CursorPoint.Y & Chr(2) & GetCursorNo())
            '화면이 그대로여도 마우스 자리를 새로 그리게 한다
            Dim CursorRect As Rectangle = Rectangle.Intersect(New Rectangle(CursorPoint.X, CursorPoint.Y, 32, 32), New Rectangle(Point.Empty, Bounds.Size))
            If Changed.IsEmpty Then Changed = CursorRect Else If Not CursorRect.IsEmpty Then Changed = Rectangle.Union(Changed, CursorRect)
        End If

        Dim TileData As String = ""
        If Not Changed.IsEmpty Then
            Dim Tile As Bitmap = NewBitmap.Clone(Changed, NewBitmap.PixelFormat)
            Dim Parameters As New System.Drawing.Imaging.EncoderParameters(1)
            Parameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(DisplayQuality))
            Dim MemoryStreamTemp As New System.IO.MemoryStream
            Tile.Save(MemoryStreamTemp, System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders().First(Function(Codec) Codec.MimeType = "image/jpeg"), Parameters)
            TileData = Convert.ToBase64String(MemoryStreamTemp.ToArray)
            MemoryStreamTemp.Dispose()
            Tile.Dispose()
        End If
        If PrevBitmap IsNot Nothing Then PrevBitmap.Dispose()
        PrevBitmap = NewBitmap
        Socket.SendData("AB" & Screen.AllScreens.Length & Chr(2) & Changed.X & Chr(2) & Changed.Y & Chr(2) & Bounds.Width & Chr(2) & Bounds.Height & Chr(2) & TileData)
    End Sub

    Private Function GetChangedRect(ByVal OldBitmap As Bitmap, ByVal NewBitmap As Bitmap) As Rectangle
        If OldBitmap Is Nothing OrElse OldBitmap.Size <> NewBitmap.Size Then
            Return New Rectangle(Point.Empty, NewBitmap.Size)
        End If
        Dim Width As Integer = NewBitmap.Width
        Dim Height As Integer = NewBitmap.Height
        Dim OldPixel(Width * Height - 1) As Integer
        Dim NewPixel(Width * Height - 1) As Integer
        Dim Area As New Rectangle(Point.Empty, NewBitmap.Size)
        Dim OldData As System.Drawing.Imaging.BitmapData = OldBitmap.LockBits(Area, System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim NewData As System.Drawing.Imaging.BitmapData = NewBitmap.LockBits(Area, System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Marshal.Copy(OldData.Scan0, OldPixel, 0, OldPixel.Length)
        Marshal.Copy(NewData.Scan0, NewPixel, 0, NewPixel.Length)
        OldBitmap.UnlockBits(OldData)
        NewBitmap.UnlockBits(NewData)

        Dim Left As Integer = Width
        Dim Top As Integer = Height
        Dim Right As Integer = -1
        Dim Bottom As Integer = -1
        For Y As Integer = 0 To Height - 1
            For X As Integer = 0 To Width - 1
                If OldPixel(Y * Width + X) <> NewPixel(Y * Width + X) Then
                    If X < Left Then Left = X
                    If X > Right Then Right = X
                    If Y < Top Then Top = Y
                    Bottom = Y
                End If
            Next
        Next
        If Right < 0 Then Return Rectangle.Empty
        Return Rectangle.FromLTRB(Left, Top, Right + 1, Bottom + 1)
    End Function

    Private Function GetCursorNo() As Integer
        Dim Info As New CursorInfoType
        Info.Size = Marshal.SizeOf(Info)
        Try
            GetCursorInfo(Info)
            For Index As Integer = 0 To CursorList.Length - 1
                If CursorList(Index).Handle = Info.Handle Then Return Index
            Next
        Catch
        End Try
        Return 1
    End Function

    '단추 번호는 누를 때, 움직일 때, 뗄 때 똑같이 온다: 단추가 바뀌면 누르고, 같은 자리의 같은 단추가 다시 오면 뗀다 (떼어 있으면 다시 누른다)
    Private Sub MouseControl(ByVal Message As String)
        Dim RowData() As String = Split(Message, Chr(2))
        Dim Button As Integer = RowData(0)
        Dim Bounds As Rectangle = Screen.AllScreens(CurrentDisplay).Bounds
        Try
            Select Case Button
                Case 4
                    mouse_event(&H800, 0, 0, 120, 0)
                    Exit Sub
                Case 5
                    mouse_event(&H800, 0, 0, -120, 0)
                    Exit Sub
            End Select
        Catch
            Exit Sub
        End Try
        Cursor.Position = New Point(Bounds.X + RowData(1), Bounds.Y + RowData(2))
        Dim NewButton As Integer = Button
        If Message = PrevMouse And MouseButton <> 0 Then NewButton = 0
        If NewButton <> MouseButton Then
            Try
                If MouseButton <> 0 Then mouse_event(Choose(MouseButton, &H4, &H10, &H40), 0, 0, 0, 0)
                If NewButton <> 0 Then mouse_event(Choose(NewButton, &H2, &H8, &H20), 0, 0, 0, 0)
            Catch
            End Try
            MouseButton = NewButton
        End If
        PrevMouse = Message
    End Sub

    Public Sub Connect()
        Label_State.Text = "중계 서버에 연결중 입니다."
        Socket.Close()
        Socket.RemoteHost = MessengerServerIP
        Socket.RemotePort = ExtraServicePortNo
        Socket.Connect()
    End Sub

    Private Sub Form_Agent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Label_Title.Parent = PictureBox_Title
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        Label_State.Text = "원격제어 연결을 대기중 입니다."
        Socket.LocalPort = GetPortNo()
        Socket.Listen()
        Form_Main.Socket.SendData("RB5" & Chr(2) & MyInfo.LoginID & Chr(2) & ExtendDestinationID & Chr(2) & ExtendGuID & Chr(2) & Socket.LocalPort)
    End Sub

    Private Sub Form_Agent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form_Main.Socket.SendData("RB4" & Chr(2) & MyInfo.LoginID & Chr(2) & ExtendDestinationID & Chr(2) & ExtendGuID & Chr(2))
        Timer_Capture.Stop()
        Socket.Close()
        DisplayWallPaper(True)
        IsRemoteControl = False
        ExtendDestinationID = ""
        ExtendGuID = ""

        Me.Dispose()
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove
        If e.Button = MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click, PictureBox_Close.Click
        Me.Close()
    End Sub
End Class
