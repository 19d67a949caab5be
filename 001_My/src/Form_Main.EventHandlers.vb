Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " 변수들 "

#End Region

#Region " 이벤트 처리기 "

#Region " 트리관련 "

    Private Sub PrivateTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PrivateTree.MouseUp
        '-------------------------------------------------------------------------------------------------------------------------
        '-- 설명 : 마우스 버튼 업 이벤트에대한 처리 이 방식으로 처리하는 이유는 핸들바에서 마우스 업 이벤트가 발생하기 때문이다.
        '-------------------------------------------------------------------------------------------------------------------------
        Dim PopPoint As Point
        Dim TempUserInfo As Module_Main.UserInfoType
        If Me.PrivateTree.SelectedNode Is Nothing = False Then
            If Me.PrivateTree.SelectedNodes.Count = 1 Then
                TempUserInfo = CType(Me.PrivateTree.SelectedNode.Tag, UserInfoType)
                If Mid(TempUserInfo.LoginID, 1, 1) = "U" Then
                    Me.PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
                    Me.PopupMenu_대화하기.Text = "대화 하기(&D)"
                    Me.PopupMenu_파일보내기.Text = "파일 보내기(&F)"
                    If TempUserInfo.LoginState <> 0 Then
                        Me.PopupMenu_대화하기.Enabled = True
                        Me.PopupMenu_파일보내기.Enabled = True
                    Else
                        Me.PopupMenu_대화하기.Enabled = False
                        Me.PopupMenu_파일보내기.Enabled = False
                    End If

                    Me.MainMenu_친구삭제.Enabled = True
                    Me.MainMenu_그룹이름변경.Enabled = False
                    Me.MainMenu_그룹삭제.Enabled = False

                    Me.PopupMenu_쪽지보내기.Enabled = True

                    Me.PopupMenu_친구삭제.Enabled = True
                    Me.PopupMenu_그룹이름변경.Enabled = False
                    Me.PopupMenu_그룹삭제.Enabled = False

                    Me.PopupMenu_프로필.Enabled = True
                Else
                    Me.PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                    Me.PopupMenu_대화하기.Text = "그룹으로 대화 하기(&D)"
                    Me.PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"

                    Me.MainMenu_친구삭제.Enabled = False
                    Me.MainMenu_그룹이름변경.Enabled = True
                    Me.MainMenu_그룹삭제.Enabled = True

                    Me.PopupMenu_쪽지보내기.Enabled = True

                    Me.PopupMenu_친구삭제.Enabled = False
                    Me.PopupMenu_그룹이름변경.Enabled = True
                    Me.PopupMenu_그룹삭제.Enabled = True
                    Me.PopupMenu_대화하기.Enabled = True
                    Me.PopupMenu_파일보내기.Enabled = True

                    Me.PopupMenu_프로필.Enabled = False
                End If
            ElseIf Me.PrivateTree.SelectedNodes.Count > 1 Then
                Me.PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                Me.PopupMenu_대화하기.Text = "그룹으로 대화하기(&D)"
                Me.PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"

                Me.MainMenu_친구삭제.Enabled = True
                Me.MainMenu_그룹이름변경.Enabled = False
                Me.MainMenu_그룹삭제.Enabled = False

                Me.PopupMenu_쪽지보내기.Enabled = True

                Me.PopupMenu_친구삭제.Enabled = True
                Me.PopupMenu_그룹이름변경.Enabled = False
                Me.PopupMenu_그룹삭제.Enabled = False
                Me.PopupMenu_대화하기.Enabled = True
                Me.PopupMenu_파일보내기.Enabled = True

                Me.PopupMenu_프로필.Enabled = True
            End If
        Else
            Me.PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
            Me.PopupMenu_대화하기.Text = "대화 하기(&D)"
            Me.PopupMenu_파일보내기.Text = "파일 보내기(&F)"

            Me.MainMenu_친구삭제.Enabled = False
            Me.MainMenu_그룹이름변경.Enabled = False
            Me.MainMenu_그룹삭제.Enabled = False

            Me.PopupMenu_쪽지보내기.Enabled = False
            Me.PopupMenu_친구삭제.Enabled = False
            Me.PopupMenu_그룹이름변경.Enabled = False
            Me.PopupMenu_그룹삭제.Enabled = False
            Me.PopupMenu_대화하기.Enabled = False
            Me.PopupMenu_파일보내기.Enabled = False

            Me.PopupMenu_프로필.Enabled = False
        End If

        If e.Button = MouseButtons.Right Then
            PopPoint.X = e.X
            PopPoint.Y = e.Y
            Me.PopupMenu.Show(Me.PrivateTree, PopPoint)
        End If
    End Sub

    Private Sub CompanyTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CompanyTree.MouseUp
        '-------------------------------------------------------------------------------------------------------------------------
        '-- 설명 : 마우스 버튼 업 이벤트에대한 처리 이 방식으로 처리하는 이유는 핸들바에서 마우스 업 이벤트가 발생하기 때문이다.
        '-------------------------------------------------------------------------------------------------------------------------
        Dim PopPoint As Point
        Dim TempUserInfo As Module_Main.UserInfoType

        If Me.CompanyTree.SelectedNode Is Nothing = False Then
            If Me.CompanyTree.SelectedNodes.Count = 1 Then
                TempUserInfo = CType(Me.CompanyTree.SelectedNode.Tag, UserInfoType)
                If Mid(TempUserInfo.LoginID, 1, 1) = "U" Then
                    Me.PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
                    Me.PopupMenu_대화하기.Text = "대화 하기(&D)"
                    Me.PopupMenu_파일보내기.Text = "파일 보내기(&F)"
                    If TempUserInfo.LoginState <> 0 Then
                        Me.PopupMenu_대화하기.Enabled = True
                        Me.PopupMenu_파일보내기.Enabled = True
                    Else
                        Me.PopupMenu_대화하기.Enabled = False
                        Me.PopupMenu_파일보내기.Enabled = False
                    End If

                    Me.MainMenu_친구추가.Enabled = True

                    Me.PopupMenu_친구추가.Enabled = True
                    Me.PopupMenu_쪽지보내기.Enabled = True
                    Me.PopupMenu_프로필.Enabled = True
                Else
                    Me.PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                    Me.PopupMenu_대화하기.Text = "그룹으로 대화 하기(&D)"
                    Me.PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"

                    Me.PopupMenu_대화하기.Enabled = True
                    Me.PopupMenu_파일보내기.Enabled = True


                    Me.MainMenu_친구추가.Enabled = False

                    Me.PopupMenu_친구추가.Enabled = False
                    Me.PopupMenu_쪽지보내기.Enabled = True
                    Me.PopupMenu_프로필.Enabled = False

                End If
            ElseIf Me.CompanyTree.SelectedNodes.Count > 1 Then
                Me.PopupMenu_쪽지보내기.Text = "그룹으로 쪽지 보내기(&M)"
                Me.PopupMenu_대화하기.Text = "그룹으로 대화 하기(&D)"
                Me.PopupMenu_파일보내기.Text = "그룹으로 파일 보내기(&F)"

                Me.PopupMenu_대화하기.Enabled = True
                Me.PopupMenu_파일보내기.Enabled = True

                Me.MainMenu_친구추가.Enabled = True
                Me.PopupMenu_친구추가.Enabled = True
                Me.PopupMenu_쪽지보내기.Enabled = True
                Me.PopupMenu_프로필.Enabled = True
            End If
        Else
            Me.CompanyTree.SelectedNode = Nothing

            Me.PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
            Me.PopupMenu_대화하기.Text = "대화 하기(&D)"
            Me.PopupMenu_파일보내기.Text = "파일 보내기(&F)"

            Me.MainMenu_친구삭제.Enabled = False
            Me.MainMenu_그룹이름변경.Enabled = False
            Me.MainMenu_그룹삭제.Enabled = False

            Me.PopupMenu_쪽지보내기.Enabled = False
            Me.PopupMenu_친구추가.Enabled = False
            Me.PopupMenu_친구삭제.Enabled = False
            Me.PopupMenu_그룹이름변경.Enabled = False
            Me.PopupMenu_그룹삭제.Enabled = False
            Me.PopupMenu_대화하기.Enabled = False
            Me.PopupMenu_파일보내기.Enabled = False

            Me.PopupMenu_프로필.Enabled = False
        End If

        If e.Button = MouseButtons.Right Then
            PopPoint.X = e.X
            PopPoint.Y = e.Y
            Me.PopupMenu.Show(Me.CompanyTree, PopPoint)
        End If
    End Sub

    Private Sub PopupMenu_그룹전체열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹전체열기.Click
        'COMMENT : 모든 노드를 펼쳐 친구 리스트를 출력한다.
        If Me.CompanyTree.Visible = True Then
            Me.CompanyTree.BeginUpdate()
            Me.CompanyTree.ExpandAll()
            Me.CompanyTree.SelectedNode = Me.CompanyTree.Nodes.Item(0)
            Me.CompanyTree.EndUpdate()
        Else
            Me.PrivateTree.BeginUpdate()
            Me.PrivateTree.ExpandAll()
            Me.PrivateTree.SelectedNode = Me.PrivateTree.Nodes.Item(0)
            Me.PrivateTree.EndUpdate()
        End If
    End Sub

    Private Sub PopupMenu_그룹전체닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_그룹전체닫기.Click
        'COMMENT : 모든 노드를 닫아 친구 리스트를 축소한다.      
        If Me.CompanyTree.Visible = True Then
            Me.CompanyTree.BeginUpdate()
            Me.CompanyTree.CollapseAll()
            Me.CompanyTree.Nodes(0).Expand() '그룹에 속한 사람들
            Me.CompanyTree.SelectedNode = Me.CompanyTree.Nodes.Item(0)
            Me.CompanyTree.EndUpdate()
        Else
            Me.PrivateTree.BeginUpdate()
            Me.PrivateTree.CollapseAll()
            Me.PrivateTree.SelectedNode = Me.PrivateTree.Nodes.Item(0)
            Me.PrivateTree.EndUpdate()
        End If
    End Sub

    Private Sub MemoLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoLabel.Click, Picture_Memo.Click
        '-------------------------------------------------------------------------------------------------------------------------
        '-- 설명 : 메모 보이기
        '-------------------------------------------------------------------------------------------------------------------------
        If Form_MemoBox.Visible = False Then
            Form_MemoBox.MemoIndex = 0
            Form_MemoBox.Show()
        End If
        Form_MemoBox.WindowState = FormWindowState.Normal
        Form_MemoBox.BringToFront()
        Form_MemoBox.Activate()
    End Sub

    Private Sub TrayPopupMenu_로그인_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrayPopupMenu_로그인.Click
        Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.BringToFront()
        Me.Activate()
        Me.LoginID.Focus()
    End Sub

    Private Sub StateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateTimer.Tick
        '-------------------------------------------------------------------------------------------------------------------------
        '-- 설명 : 대기시간을 체크한다.
        '--        일정시간투안 마우스 동작이나 키이입력이 이루어지지 않으면
        '-------------------------------------------------------------------------------------------------------------------------
        '-- 대기사항 사용
        If EnvironmentInfo.WaitFlag = True Then
            If KeyBoardCheck() = False And MouseCheck() = False Then
                '-------------------------------------------------------------------------------------------------------------------------
                'COMMENT : 로그인 상태일때만 체크한다.
                '-------------------------------------------------------------------------------------------------------------------------
                If MyInfo.LoginState = 1 Then
                    '-------------------------------------------------------------------------------------------------------------------------
                    'COMMENT : 대기 시간 체크를 시작하지 않았다면 대기시간을 체크할 수 있도록 초기화 한다.
                    '-------------------------------------------------------------------------------------------------------------------------
                    If WaitTimer.Enabled = False Then
                        WaitTimer.Stop()
                        WaitTimer.Interval = 60000
                        WaitTimer.Tag = EnvironmentInfo.WaitFlagMinute
                        WaitTimer.Start()
                    End If
                End If
            Else
                '-------------------------------------------------------------------------------------------------------------------------
                'COMMENT : 마우스나 키이를 입력하면 대기시간 체크를 종료하고
                '대기시간 만료로 설정되어있으면 접속상태로 변경한다.
                '-------------------------------------------------------------------------------------------------------------------------
                WaitTimer.Stop()
                If TimerWaitFlag = True Then
                    If MyInfo.LoginState <> 1 Then
                        MyStateProcess(1, False)
                    End If
                End If
            End If
        Else
            '-------------------------------------------------------------------------------------------------------------------------
            'COMMENT : 대기사항을 설정하지 않으면 대기시간 체크 타이머를 중지한다.
            '-------------------------------------------------------------------------------------------------------------------------
            StateTimer.Stop()
        End If
    End Sub

    Private Sub WaitTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitTimer.Tick
        WaitTimer.Tag -= 1
        If WaitTimer.Tag = 0 Then
            If MyInfo.LoginState <> 2 Then
                TimerWaitFlag = True
                MyStateProcess(2, True)
            End If
        End If

    End Sub

#End Region

#End Region

#Region " 패널 "

#Region " 패널 -> Ribbon Menu "

    Private Sub MainMenu_메신저정보_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_메신저정보.Click
        Form_ProgramInfo.ShowDialog(Me)
    End Sub

#End Region
#Region " 패널 - > File  "

    Private Sub PopupMenu_파일보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupMenu_파일보내기.Click
        ShowDialogWindow(True, True)
    End Sub

#End Region

#End Region

#Region " 상단 버튼 (최소화, 전체화면화, 종료) "
    ''' <summary> 마우스 다운 이벤트 </summary>
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        Me.PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    ''' <summary> 마우스 호버 이벤트 </summary>
    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        Me.PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    ''' <summary> 마우스 리브 이벤트 </summary>
    Private Sub PictureBox_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    ''' <summary> 마우스 업 이벤트 </summary>
    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        Me.PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary> 마우스 다운 이벤트 </summary>
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    ''' <summary> 마우스 호버 이벤트 </summary>
    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    ''' <summary> 마우스 리브 이벤트 </summary>
    Private Sub PictureBox_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub

    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
            Me.ToolTip.SetToolTip(Me.PictureBox_Max, "크게")

            Me.WindowState = FormWindowState.Normal
            WindowFormState = False
        Else
            Me.PictureBox_Max.Image = Resource_Messenger.이전크기1
            Me.ToolTip.SetToolTip(Me.PictureBox_Max, "이전크기로")

            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True
        End If
    End Sub

#End Region

#Region " 리스트 트리 이미지 썸네일 기능 처리 "

    Private Sub FavoriteTree_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoriteTree.MouseDoubleClick
        Dim NodeRect As Rectangle
        Dim WorkNode As TreeNode = Me.FavoriteTree.GetNodeAt(e.X, e.Y)
        Dim WorkNode1 As TreeNode
        If WorkNode Is Nothing = False Then
            NodeRect = WorkNode.Bounds
            If (e.X >= NodeRect.Left And e.X <= NodeRect.Right) Then
                WorkNode1 = Me.FavoriteTree.SelectedNode

                Dim TempUserInfo As Module_Main.UserInfoType = CType(WorkNode1.Tag, UserInfoType)
                If Mid(TempUserInfo.LoginID, 1, 1) = "U" Then
                    Try
                        Process.Start(TempUserInfo.LoginName)
                    Catch
                    End Try
                End If
            End If
        End If
    End Sub

#End Region

#Region " 대화창 -> 리사이즈 "

    Private Sub Form_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowFormState = True AndAlso Me.WindowState = FormWindowState.Normal Then
            Me.WindowFormState = False
            Me.PictureBox_Max.Image = Resource_Messenger.최대화1
            Me.ToolTip.SetToolTip(Me.PictureBox_Max, "크게")
        End If
    End Sub

#End Region

#Region " 버튼 만들기 "
    Private Sub Label_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        Me.PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        If (e.Button = MouseButtons.Left) Then Call ControlDrag(Me.Handle)
    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        Me.PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If (e.Button = MouseButtons.Left) Then Call ControlDrag(Me.Handle)
    End Sub

    ''' <summary> 마우스 다운 이벤트 </summary>
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        Me.PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    ''' <summary> 마우스 호버 이벤트 </summary>
    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        Me.PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    ''' <summary> 마우스 리브 이벤트 </summary>
    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary> 마우스 업 이벤트 </summary>
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

#End Region

#Region " 창 리사이징 "

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        If (e.Button = MouseButtons.Left) Then Call ControlResize(Me.Handle)
    End Sub
#End Region

#Region " 닉네임 변경 미니 메뉴 "

    Private Sub MyNickNameLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyNickNameLabel.Click, MyName.Click
        Dim PopPoint As Point = New Point(0, 17)
        Me.MiniPopupMenu.Show(Me.MyName, PopPoint)
    End Sub

#End Region

#Region " 테두리 "

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim vGraphics As Graphics = Panel1.CreateGraphics()
        vGraphics.FillRectangle(Brushes.White, 0, 0, Me.Panel1.Width, Me.Panel1.Height)
        ControlPaint.DrawBorder(vGraphics, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        vGraphics.Dispose()
    End Sub

    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Dim vGraphics As Graphics = Panel1.CreateGraphics()
        ControlPaint.DrawBorder(vGraphics, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        vGraphics.Dispose()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint
        Dim vGraphics As Graphics = Panel2.CreateGraphics()
        vGraphics.FillRectangle(Brushes.White, 0, 0, Me.Panel2.Width, Me.Panel2.Height)
        ControlPaint.DrawBorder(vGraphics, Panel2.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        vGraphics.Dispose()
    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint
        Dim vGraphics As Graphics = Panel4.CreateGraphics()
        vGraphics.FillRectangle(Brushes.White, 0, 0, Me.Panel4.Width, Me.Panel4.Height)
        ControlPaint.DrawBorder(vGraphics, Panel4.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)
        vGraphics.Dispose()
    End Sub

#End Region

#Region " 그룹 토글 "

    Private Sub Label_GroupToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_GroupToggle.Click
        If Me.CompanyTree.Visible = True Then
            Me.Picture_Private_Click(sender, e)
        ElseIf Me.PrivateTree.Visible = True Then
            Me.Picture_Favorite_Click(sender, e)
        ElseIf Me.FavoriteTree.Visible = True Then
            Me.Picture_Company_Click(sender, e)
        End If
    End Sub

#End Region

#Region " 왼쪽 상단 아이콘 더블클릭 "

    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

#End Region

#Region " 사용자 정의 "

    Private Sub ServerConnectProcess() '외부에서 호출
        MyInfo.LoginID = LCase(Me.LoginID.Text.Trim)
        MyInfo.LoginPassword = Me.LoginPassword.Text.Trim
        If MyInfo.LoginID.Length = 0 Then
            ShowMessageBox("코어 메신저", "로그인 아이디를 입력해 주세요.", True)
            Exit Sub
        ElseIf MyInfo.LoginPassword.Length = 0 Then
            ShowMessageBox("코어 메신저", "로그인 비밀번호를 입력해 주세요.", True)
            Exit Sub
        End If
        Me.LoginID.Text = MyInfo.LoginID
        LoginCancelFlag = False
        Label_Relogin1.Visible = False
        Label_Relogin2.Visible = False
        Me.LoggingPanel.Visible = True

        Me.Socket.Close()
        Me.Socket.RemoteHost = MessengerServerIP
        Me.Socket.RemotePort = MessengerServerPortNo
        Me.Socket.Connect()
    End Sub

    Private Sub ResultConnect(ByVal WorkClass As Class_User, ByVal Data As String)
        Try
            If Me.Socket.UserSocketList.ContainsKey(Data) = False Then
                WorkClass.UserID = Data
                Me.Socket.UserSocketList.Add(Data, WorkClass)
            Else
                WorkClass.Close()
            End If
        Catch
        End Try
    End Sub

    Private Sub ResultDisConnect(ByVal WorkClass As Class_User, ByVal Data As String)
        Try
            Me.Socket.UserSocketList.Remove(WorkClass.UserID)
            WorkClass.UserID = ""
        Catch
        End Try
    End Sub

    Private Sub ResultRefresh(ByVal ResultCode As String, ByVal Data As String)
        'COMMENT : 새로운 메모 개수 출력
        Dim ListData() As String = Split(Data, Chr(2))
        Dim MemoCount As Integer = CInt(ListData(0))
        Try
            If ResultCode = "1" Then
                MemoLabel.Text = "(" & Format(MemoCount, "#,##0") & ")"
                MemoLabel.Left = Panel_Main.Width - MemoLabel.Width - 3
                Picture_Memo.Left = MemoLabel.Left - 18
                MyName.Width = Picture_Memo.Left - 63
            End If
        Catch
        End Try
    End Sub

#End Region

End Class
