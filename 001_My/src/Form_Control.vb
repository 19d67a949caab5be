Public Class Form_Control
    Private WithEvents Socket As New Class_xSocket

    Private Delegate Sub SocketConnect()
    Private SocketConnectProcessDelegate As SocketConnect = AddressOf SocketConnectProcess
    Private Delegate Sub SocketDataArrival(ByVal Data As String)
    Private SocketDataProcessDelegate As SocketDataArrival = AddressOf SocketDataArrivalProcess
    Private Delegate Sub SocketError(ByVal CloseCode As Integer)
    Private SocketErrorProcessDelegate As SocketError = AddressOf SocketErrorProcess

    Private TotalDisplay As Integer
    Private CurrentDisplay As Integer
    Private DisplayQuality As Integer = 100
    Private BufferBitmap As Bitmap
    Private WindowFormState As Boolean = False
    Private CursorX As Integer
    Private CursorY As Integer
    Private CursorState As Cursor = Cursors.Default
    Private ConnectMode As Integer

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim Temp As CreateParams
            Temp = MyBase.CreateParams
            Temp.Style = Temp.Style Or &H20000
            Temp.ClassStyle = Temp.ClassStyle Or &H8
            Return Temp
        End Get
    End Property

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

    Private Sub SocketErrorProcess(ByVal CloseCode As Integer)
        Select Case CloseCode
            Case 1
                If ConnectMode = 0 Then
                    ConnectMode = 1
                    Label_State.Text = "중계 서버에 연결중 입니다."
                    Socket.Close()
                    Socket.RemoteHost = MessengerServerIP
                    Socket.RemotePort = ExtraServicePortNo
                    Socket.Connect()
                    Form_Main.Socket.SendData("RB6" & Chr(2) & MyInfo.LoginID & Chr(2) & ExtendDestinationID & Chr(2) & ExtendGuID & Chr(2))
                Else
                    Me.Close()
                End If
            Case 2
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
                Label_State.Visible = False
                PictureBox_Encoding.Enabled = True
                DisplayEncodingBar((DisplayQuality \ 2) - 10, PictureBox_Encoding.Enabled)
                Socket.SendData("AC" & DisplayQuality.ToString)
            Case "AB"
                RowData = Split(Message, Chr(2))
                If TotalDisplay = 0 Then
                    TotalDisplay = RowData(0)
                    DisplayAddMenu()
                End If
                DisplayDesktop(RowData(1), RowData(2), RowData(3), RowData(4), RowData(5))
            Case "AC"
                RowData = Split(Message, Chr(2))
                DisplayMouse(RowData(0), RowData(1), RowData(2))
        End Select
    End Sub

    Private Sub Panel_Outline_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_OutLine.Paint
        DisplayEncodingBar((DisplayQuality \ 2) - 10, PictureBox_Encoding.Enabled)
    End Sub

    Private Sub DisplayAddMenu()
        Dim ClickEvent As EventHandler = AddressOf MainMenu_디스플레이_Click
        Dim Row As ToolStripMenuItem
        Try
            MainMenu_디스플레이.Enabled = True
            MainMenu_디스플레이.DropDownItems.Clear()
            For Index As Integer = 1 To TotalDisplay
                Row = MainMenu_디스플레이.DropDownItems.Add("디스플레이 " & Index.ToString, Nothing, ClickEvent)
                Row.Tag = Index
                If Index = 1 Then
                    Row.Checked = True
                End If
            Next
        Catch
        End Try
    End Sub

    Private Sub DisplayDesktop(ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal Data As String)
        If Data.Length > 0 Then
            Dim MakeBitmap As Graphics
            Dim CursorBitmap As Bitmap
            Dim GetGraphics As Graphics
            Dim Rawbyte() As Byte = Convert.FromBase64String(Data)
            Dim MemoryStreamTemp As New System.IO.MemoryStream(Rawbyte)
            Dim TempBitmap As New Bitmap(MemoryStreamTemp)
            If ScreenBox.Width <> Width Or ScreenBox.Height <> Height Then
                ScreenBox.Width = Width
                ScreenBox.Height = Height
                Dim WidthTemp As Integer
                Dim HeightTemp As Integer
                WidthTemp = ScreenBox.Width + (Me.Width - ScreenPanel.Width)
                HeightTemp = ScreenBox.Height + (Me.Height - ScreenPanel.Height)
                If WidthTemp > Screen.PrimaryScreen.Bounds.Width Then
                    WidthTemp = Screen.PrimaryScreen.Bounds.Width
                End If
                If HeightTemp > Screen.PrimaryScreen.Bounds.Height Then
                    HeightTemp = Screen.PrimaryScreen.Bounds.Height
                End If
                Me.MaximumSize = New Size(WidthTemp, HeightTemp)
                If WindowFormState = True Then
                    If ScreenPanel.Width > WidthTemp Or ScreenPanel.Height > HeightTemp Then
                        Me.WindowState = FormWindowState.Normal
                        PictureBox_Max.Image = Resource_Messenger.이전크기1
                        ToolTip.SetToolTip(PictureBox_Max, "이전크기로")
                        Me.WindowState = FormWindowState.Maximized
                        WindowFormState = True
                    End If
                End If
                BufferBitmap = New Bitmap(ScreenBox.Width, ScreenBox.Height)
            End If
            MakeBitmap = Graphics.FromImage(BufferBitmap)
            MakeBitmap.DrawImage(TempBitmap, X, Y)
            MakeBitmap.Dispose()
            CursorBitmap = DirectCast(BufferBitmap.Clone, Bitmap)
            GetGraphics = Graphics.FromImage(CursorBitmap)
            CursorState.Draw(GetGraphics, New Rectangle(CursorX - CursorState.HotSpot.X, CursorY - CursorState.HotSpot.Y, 32, 32))
            GetGraphics.Dispose()
            GetGraphics = ScreenBox.CreateGraphics
            GetGraphics.DrawImage(CursorBitmap, 0, 0)
            GetGraphics.Dispose()
            CursorBitmap.Dispose()
            MemoryStreamTemp.Dispose()
            TempBitmap.Dispose()
        End If
        Socket.SendData("AD" & CurrentDisplay.ToString)
    End Sub

    Private Sub DisplayMouse(ByVal X As Integer, ByVal Y As Integer, ByVal State As Integer)
        CursorX = X
        CursorY = Y
        Select Case State
            Case 0
                CursorState = Cursors.AppStarting
            Case 1
                CursorState = Cursors.Arrow
            Case 2
                CursorState = Cursors.Cross
            Case 3
                CursorState = Cursors.Default
            Case 4
                CursorState = Cursors.Hand
            Case 5
                CursorState = Cursors.Help
            Case 6
                CursorState = Cursors.HSplit
            Case 7
                CursorState = Cursors.IBeam
            Case 8
                CursorState = Cursors.No
            Case 9
                CursorState = Cursors.NoMove2D
            Case 10
                CursorState = Cursors.NoMoveHoriz
            Case 11
                CursorState = Cursors.NoMoveVert
            Case 12
                CursorState = Cursors.PanEast
            Case 13
                CursorState = Cursors.PanNE
            Case 14
                CursorState = Cursors.PanNorth
            Case 15
                CursorState = Cursors.PanNW
            Case 16
                CursorState = Cursors.PanSE
            Case 17
                CursorState = Cursors.PanSouth
            Case 18
                CursorState = Cursors.PanSW
            Case 19
                CursorState = Cursors.PanWest
            Case 20
                CursorState = Cursors.SizeAll
            Case 21
                CursorState = Cursors.SizeNESW
            Case 22
                CursorState = Cursors.SizeNS
            Case 23
                CursorState = Cursors.SizeNWSE
            Case 24
                CursorState = Cursors.SizeWE
            Case 25
                CursorState = Cursors.UpArrow
            Case 26
                CursorState = Cursors.VSplit
            Case 27
                CursorState = Cursors.WaitCursor
        End Select
    End Sub

#Region "프로그램 설정"
    Private Sub PictureBox_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Resize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left = True Then
            ControlResize(Me.Handle)
        End If
    End Sub
#End Region

#Region "창 드레그"
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left = True Then
            ControlDrag(Me.Handle)
        End If
    End Sub
#End Region

#Region "타이틀바 더블클릭 → 창크기 최대화"
    Private Sub PictureBox_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick, Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub
#End Region

#Region "PictureBox_Title 마우스 이동"
    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left = True Then
            ControlDrag(Me.Handle)
        End If
    End Sub
#End Region

#Region "닫기버튼클릭"
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub
    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub
#End Region

#Region "최대화버튼클릭"
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub
    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub
    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub
    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub
#End Region

    Private Sub Form_Control_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim MakeGraphics As Graphics
        If WindowFormState = True AndAlso WindowState = FormWindowState.Normal Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip.SetToolTip(PictureBox_Max, "크게")
        End If
        If BufferBitmap Is Nothing Then
            Exit Sub
        End If
        MakeGraphics = ScreenBox.CreateGraphics
        MakeGraphics.DrawImage(BufferBitmap, 0, 0)
        MakeGraphics.Dispose()
    End Sub

    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub
    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub
    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub
    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Form_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '프로그램 설정
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        MainMenu_항상위.Checked = Me.TopMost
        Label_Title.Parent = PictureBox_Title
        PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)
        '인코딩바를 그린다
        DisplayEncodingBar((DisplayQuality \ 2) - 10, PictureBox_Encoding.Enabled)
    End Sub

    Public Sub Connect(ByVal Data As String)
        Dim Values() As String
        Values = Split(Data, Chr(2))
        ConnectMode = 0
        Label_State.Text = "대상 컴퓨터에 연결중 입니다."
        Socket.Close()
        Socket.RemoteHost = GetUserInfo(ExtendDestinationID).PrivateUserIP
        Socket.RemotePort = Values(4)
        Socket.Connect()
    End Sub

    Private Sub DisplayMessage(ByVal Message As String)
        Description_Label1.Text = Message
        Timer_Display.Enabled = False
        Timer_Display.Enabled = True
    End Sub

    Private Sub ScreenBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ScreenBox.Paint
        Dim MakeGraphics As Graphics
        If BufferBitmap Is Nothing Then
            Exit Sub
        End If
        MakeGraphics = ScreenBox.CreateGraphics
        MakeGraphics.DrawImage(BufferBitmap, 0, 0)
        MakeGraphics.Dispose()
    End Sub

    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form_Main.Socket.SendData("RB4" & Chr(2) & MyInfo.LoginID & Chr(2) & ExtendDestinationID & Chr(2) & ExtendGuID & Chr(2))
        Socket.Close()
        IsRemoteControl = False
        ExtendDestinationID = ""
        ExtendGuID = ""

        Me.Dispose()
    End Sub

    Private Sub ScreenBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScreenBox.MouseDown
        Select Case e.Button
            Case MouseButtons.None
                Socket.SendData("AE0" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Left
                Socket.SendData("AE1" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Right
                Socket.SendData("AE2" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Middle
                Socket.SendData("AE3" & Chr(2) & e.X & Chr(2) & e.Y)
        End Select
    End Sub

    Private Sub ScreenBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScreenBox.MouseMove
        Select Case e.Button
            Case MouseButtons.None
                Socket.SendData("AE0" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Left
                Socket.SendData("AE1" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Right
                Socket.SendData("AE2" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Middle
                Socket.SendData("AE3" & Chr(2) & e.X & Chr(2) & e.Y)
        End Select
    End Sub

    Private Sub ScreenBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScreenBox.MouseUp
        Select Case e.Button
            Case MouseButtons.None
                Socket.SendData("AE0" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Left
                Socket.SendData("AE1" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Right
                Socket.SendData("AE2" & Chr(2) & e.X & Chr(2) & e.Y)
            Case MouseButtons.Middle
                Socket.SendData("AE3" & Chr(2) & e.X & Chr(2) & e.Y)
        End Select
    End Sub

    Private Sub Form_Main_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseWheel
        Select Case e.Delta
            Case Is > 0
                Socket.SendData("AE4" & Chr(2) & e.X & Chr(2) & e.Y)
            Case Is < 0
                Socket.SendData("AE5" & Chr(2) & e.X & Chr(2) & e.Y)
        End Select
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Socket.SendData("AF1" & Chr(2) & e.KeyCode)
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        Socket.SendData("AF2" & Chr(2) & e.KeyCode)
        MyBase.OnKeyUp(e)
    End Sub

    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

#Region "디스플레이 인코딩 바 이벤트"
    Private Sub PictureBox_Encoding_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Encoding.MouseDown
        Dim Point As Integer
        If e.Button = Windows.Forms.MouseButtons.Left = True Then
            Point = e.X - 4
            If Point < 0 Then Point = 0
            If Point > 40 Then Point = 40
            DisplayEncodingBar(Point, True)
            DisplayQuality = (Point + 10) * 2
            DisplayMessage("디스플레이 품질 " & DisplayQuality & "% 입니다.")
            Socket.SendData("AG" & DisplayQuality.ToString)
        End If
    End Sub

    Private Sub PictureBox_Encoding_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Encoding.MouseMove
        Dim Point As Integer
        DisplayMessage("디스플레이 품질 " & DisplayQuality & "% 입니다.")
        If e.Button = Windows.Forms.MouseButtons.Left = True Then
            Point = e.X - 4
            If Point < 0 Then Point = 0
            If Point > 40 Then Point = 40
            DisplayEncodingBar(Point, True)
            DisplayQuality = (Point + 10) * 2
            DisplayMessage("디스플레이 품질 " & DisplayQuality & "% 입니다.")
            Socket.SendData("AG" & DisplayQuality.ToString)
        End If
    End Sub

    Public Sub DisplayEncodingBar(ByVal Value As Integer, ByVal EnableFlag As Boolean)
        Dim MakeGraphics As Graphics
        Dim FinalBitmap As Bitmap
        MakeGraphics = PictureBox_Encoding.CreateGraphics()
        FinalBitmap = New Bitmap(99, 16)
        Dim PenGrey As New Pen(Color.FromArgb(175, 159, 117))
        Dim PenWhite As New Pen(Color.FromArgb(253, 248, 236))
        Dim GraphicsTemp As Graphics = Graphics.FromImage(FinalBitmap)
        GraphicsTemp.DrawImage(Resource_Messenger.인코딩바배경, 0, 0, PictureBox_Encoding.Width, PictureBox_Encoding.Height)
        GraphicsTemp.DrawLine(PenGrey, 0, 7, PictureBox_Encoding.Width, 7)
        GraphicsTemp.DrawLine(PenWhite, 0, 8, PictureBox_Encoding.Width, 8)
        If EnableFlag = True Then
            GraphicsTemp.DrawImage(Resource_Messenger.인코딩바, Value, 0, 8, 16)
            GraphicsTemp.DrawRectangle(Pens.Black, New Rectangle(Value, 0, 8, 15))
        Else
            GraphicsTemp.DrawImage(Resource_Messenger.인코딩바_비활성화, Value, 0, 8, 16)
            GraphicsTemp.DrawRectangle(Pens.Gray, New Rectangle(Value, 0, 8, 15))
        End If
        MakeGraphics.DrawImage(FinalBitmap, New Point(0, 0))
        MakeGraphics.Dispose()
        FinalBitmap.Dispose()
        GraphicsTemp.Dispose()
        PenGrey.Dispose()
        PenWhite.Dispose()
    End Sub
#End Region

    Private Sub Description_Label1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Description_Label1.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub Description_Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Description_Label1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left = True Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub Timer_Display_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Display.Tick
        Timer_Display.Enabled = False
        Description_Label1.Text = ""
    End Sub

    Private Sub MainMenu_홈페이지가기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
        Process.Start("http://www.soltato.com")
    End Sub

    Private Sub MainMenu_창닫기_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_창닫기.Click
        Me.Close()
    End Sub

    Private Sub MainMenu_항상위_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_항상위.Click
        MainMenu_항상위.Checked = Not MainMenu_항상위.Checked
        If MainMenu_항상위.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        SetAlwaysOnTop(MainMenu_항상위.Checked)
    End Sub

    Private Sub MainMenu_디스플레이_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu_디스플레이.Click
        Dim Index As Integer
        Index = sender.tag
        If Index <> 0 Then
            For Each TemporaryMenu As ToolStripMenuItem In MainMenu_디스플레이.DropDownItems
                TemporaryMenu.Checked = False
            Next
            sender.Checked = True
            CurrentDisplay = Index - 1
            DisplayMessage("현재 " & CurrentDisplay + 1 & " 번 디스플레이 입니다.")
        End If
    End Sub

    Private Sub Form_Control_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
        Me.Activate()
    End Sub
End Class
