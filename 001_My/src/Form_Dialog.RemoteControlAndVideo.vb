Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

#Region "전역변수"


#End Region

#Region "쪽지 창 크기 조절"

    Private Sub Form_Dialog_Resize( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                        Handles Me.Resize
        ' The flag is set outside this handler; any resize to the normal state clears it and puts
        ' the max button's image and tooltip back to the "크게" state.
        If WindowFormState AndAlso WindowState = FormWindowState.Normal Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub
#End Region

#Region "새로운 쪽지 보내기"
    Private Sub LinkLabel_쪽지쓰기_LinkClicked(ByVal sender As Object, _
                         ByVal e As System.Windows.Forms. _
                         LinkLabelLinkClickedEventArgs) _
            Handles LinkLabel_쪽지쓰기.LinkClicked

        ' Shares the memo button's handler, so both controls behave the same.
        Memo_Button_Click(sender, e)
    End Sub
#End Region

#Region "대화창 닫기"
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
        Handles PictureBox_Icon.DoubleClick

        Me.Close()
    End Sub

    Private Sub UserOtherText_VScroll(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
        Handles UserOtherText.VScroll

        ' Both the panel and the text box are repainted on every vertical scroll.
        UserOther.Refresh()
        UserOtherText.Refresh()
    End Sub


#End Region

#Region " DisplayOpacityBar (불투명바) "

    Public Sub DisplayOpacityBar(ByVal Value As Double)
        ' The strip is drawn on an off-screen 69×16 bitmap and copied in one DrawImage, because
        ' CreateGraphics output is not kept; Panel1_Paint redraws it.
        Dim g As Graphics = PictureBox_Encoding.CreateGraphics()
        Dim bg As New Bitmap(69, 16)
        ' pen1 and pen2 are used for the track lines only and are disposed at the end.
        Dim pen1 As New Drawing.Pen(Color.FromArgb(170, 170, 170))
        Dim pen2 As New Drawing.Pen(Color.FromArgb(240, 240, 240))
        Dim bufg As Graphics = Graphics.FromImage(bg)
        bufg.DrawImage(Resource_Messenger.대화창_투명도조절배경, 0, 0, PictureBox_Encoding.Width, PictureBox_Encoding.Height)
        ' A dark line at y=7 and a light line at y=8 form the track the thumb slides on.
        bufg.DrawLine(pen1, 0, 7, PictureBox_Encoding.Width, 7)
        bufg.DrawLine(pen2, 0, 8, PictureBox_Encoding.Width, 8)
        ' The thumb's x is Value*100-40, so opacity 0.40..1.00 maps to x 0..60; with its 8-pixel
        ' width the thumb ends at 68, inside the 69-pixel bitmap.
        bufg.DrawImage(Resource_Messenger.대화창_투명도조절배경, CInt(Value * 100 - 40), 0, 8, 16)
        bufg.DrawRectangle(Drawing.Pens.Black, New Rectangle(CInt(Value * 100 - 40), 0, 8, 15))
        g.DrawImage(bg, New Point(0, 0))
        g.Dispose()
        bg.Dispose()
        bufg.Dispose()
        pen1.Dispose()
        pen2.Dispose()
        ' Drawing and applying the opacity happen in one call, so the thumb and the form's real
        ' opacity always match.
        Me.Opacity = Value
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Redraws from the form's current Opacity, so a repaint never moves the thumb.
        DisplayOpacityBar(Me.Opacity)
    End Sub

    Private Sub PictureBox_Encoding_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Encoding.MouseClick
        ' Subtracting 4 centres the 8-pixel thumb on the cursor; clamping to 0..60 keeps opacity
        ' between 0.40 and 1.00. For example, e.X=34 gives i=30, opacity 0.70, and a thumb drawn
        ' from x 30 to 38.
        Dim i As Double = e.X - 4
        If i < 0 Then i = 0
        If i > 60 Then i = 60
        i = (i + 40) / 100
        DisplayOpacityBar(i)
    End Sub

    Private Sub PictureBox_Encoding_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Encoding.MouseMove
        ' Dragging uses the same mapping as a click, but only while the left button is held.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim i As Double = e.X - 4
            If i < 0 Then i = 0
            If i > 60 Then i = 60
            i = (i + 40) / 100
            DisplayOpacityBar(i)
        End If
    End Sub

#End Region

#Region " 주 메뉴 "

    Private Sub MainMenu_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_홈페이지가기.Click
        Try
            ' Opens CompanyWebSite through the shell; any exception from the launch is caught, so
            ' the menu then does nothing.
            Process.Start(CompanyWebSite)
        Catch
        End Try
    End Sub

#End Region

#Region " 메뉴 (우 클릭 메뉴)"

    Private Sub PopupMenu_대화내용복사_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles PopupMenu_대화내용복사.Click
        Try
            ' The popup menu's copy and select-all act on the conversation box, RichTextBox.
            RichTextBox.Copy()
        Catch
        End Try
    End Sub

    Private Sub PopupMenu_대화내용모두선택_Click(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) _
                                                Handles PopupMenu_대화내용모두선택.Click

        ' Focus comes first because a RichTextBox hides its selection while unfocused by default.
        RichTextBox.Focus()
        RichTextBox.SelectAll()
    End Sub


    Private Sub MiniPopupMenu_잘라내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_잘라내기.Click
        ' The mini menu acts on the input box, TextBox, not on the conversation.
        TextBox.Cut()
    End Sub

    Private Sub MiniPopupMenu_붙여넣기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_붙여넣기.Click
        TextBox.Paste()
    End Sub

    Private Sub MiniPopupMenu_모두선택_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiniPopupMenu_모두선택.Click
        TextBox.SelectAll()
    End Sub


#End Region

#Region "원격제어 관련"

    Public Sub RemoteControlRequestCancel(Optional ByVal ExtraData As String = "")   ' 원격제어 요청 취소 (요청자가 보낸 취소때문에)
        IsRemoteControlRequest = False
        IsRemoteControlAccept = False

        ' Replaces the 33 characters of the request notice that starts at RemoteControlIndex.
        RichTextBox.SelectionStart = RemoteControlIndex
        RichTextBox.SelectionLength = 33

        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
        ' The text is 17 characters plus 16 spaces, 33 in total, equal to SelectionLength, so the
        ' conversation's length and every later offset stay unchanged.
        RichTextBox.SelectedText = "원격제어 요청을 취소 했습니다.                "
        TextBox.Focus()
    End Sub

    Public Sub VideoAudioRequestCancel(Optional ByVal ExtraData As String = "")
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False

        ' Same in-place replacement as the remote-control cancel: 33 characters from
        ' VideoAudioIndex.
        RichTextBox.SelectionStart = VideoAudioIndex
        RichTextBox.SelectionLength = 33

        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
        RichTextBox.SelectedText = "화상채팅 요청을 취소 했습니다.                "
        TextBox.Focus()
    End Sub


    Public Sub RemoteControlAccept()
        ' Marks a running session and clears the pending flags, so later requests are refused with
        ' the "in progress" message.
        IsRemoteControl = True          ' Dialog - 원격제어중입니다.
        IsRemoteControlRequest = False        ' Dialog - 원격제어 요청중입니다.
        IsRemoteControlAccept = False

        ' The partner ID and dialog key are stored in shared fields, so the session is tied to
        ' this dialog.
        ExtendDestinationID = DestinationID
        ExtendGuID = DialogGuid

        RichTextBox.SelectionStart = RemoteControlIndex
        ' Accept and reject replace 23 characters; the new text is 17 characters padded with 6
        ' spaces, which keeps the length the same.
        RichTextBox.SelectionLength = 23

        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
        RichTextBox.SelectedText = "원격제어 요청을 허용 했습니다.      "
        TextBox.Focus()


        ' Any open Form_Control is closed first, then the form is shown, raised and activated.
        If Not Form_Control Is Nothing Then
            Form_Control.Close()
        End If
        Form_Control.Show()
        Form_Control.BringToFront()
        Form_Control.Activate()

        ' Announces the start with the partner's position and login name taken from
        ' GetUserInfo(DestinationID).
        Dim uInfo As UserInfoType = GetUserInfo(DestinationID)
        InternalDisplayMessage("[" & uInfo.Position & "] " & uInfo.LoginName & " 님과의 원격제어를 시작합니다.", IconNum.RemoteControl)
    End Sub

    Public Sub VideoAudioAccept()
        IsVideoAudio = True
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False

        ExtendDestinationID = DestinationID
        ExtendGuID = DialogGuid

        RichTextBox.SelectionStart = VideoAudioIndex
        RichTextBox.SelectionLength = 23

        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
        RichTextBox.SelectedText = "화상채팅 요청을 허용 했습니다.      "
        TextBox.Focus()

        ' Unlike the remote-control path, Form_Video is only shown, not brought to front or
        ' activated.
        If Not Form_Video Is Nothing Then
            Form_Video.Close()
        End If
        Form_Video.Show()

        Dim uInfo As UserInfoType = GetUserInfo(DestinationID)
        InternalDisplayMessage("[" & uInfo.Position & "] " & uInfo.LoginName & " 님과의 화상채팅을 시작합니다.", IconNum.VideoAudio)
    End Sub

    Public Sub RemoteControlReject(Optional ByVal ExtraData As String = "") ' 원격제어 요청 거부
        IsRemoteControlRequest = False        ' Dialog - 원격제어 요청중입니다.
        IsRemoteControlAccept = False

        ' Overwrites the same 23-character span as accept, from RemoteControlIndex.
        RichTextBox.SelectionStart = RemoteControlIndex
        RichTextBox.SelectionLength = 23

        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
        RichTextBox.SelectedText = "원격제어 요청을 거부 했습니다.      "
        TextBox.Focus()
    End Sub


    Public Sub VideoAudioReject(Optional ByVal ExtraData As String = "")
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False

        ' Overwrites the video request notice from VideoAudioIndex with text of equal length.
        RichTextBox.SelectionStart = VideoAudioIndex
        RichTextBox.SelectionLength = 23

        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
        RichTextBox.SelectedText = "화상채팅 요청을 거부 했습니다.      "
        TextBox.Focus()
    End Sub

    Public Sub RemoteControlDisConnect(Optional ByVal ExtraData As String = "") ' 원격제어 연결 해제
        ' Clears the running flag and both pending flags, so a new request is allowed again.
        IsRemoteControl = False        ' Dialog - 원격제어중입니다.
        IsRemoteControlRequest = False        ' Dialog - 원격제어 요청중입니다.
        IsRemoteControlAccept = False

        InternalDisplayMessage("원격제어 연결이 종료 되었습니다.", IconNum.RemoteControl)

        ' Both the agent and control windows are closed, whichever side of the session this form
        ' was on.
        If Not Form_Agent Is Nothing Then
            Form_Agent.Close()
        End If
        If Not Form_Control Is Nothing Then
            Form_Control.Close()
        End If
    End Sub

    Public Sub VideoAudioDisConnect(Optional ByVal ExtraData As String = "")  ' 화상채팅 연결 해제
        IsVideoAudio = False
        IsVideoAudioRequest = False
        IsVideoAudioAccept = False

        InternalDisplayMessage("화상채팅 연결이 종료 되었습니다.", IconNum.VideoAudio)

        ' Only the video window is closed; the remote-control windows are not touched.
        If Not Form_Video Is Nothing Then
            Form_Video.Close()
        End If
    End Sub

#End Region

    Private Sub LinkLabel_원격제어_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_원격제어.LinkClicked

        ' Reuses the button handler; sender and e are passed as Nothing because the handler
        ' ignores them.
        Remote_Button_Click(Nothing, Nothing)
    End Sub

    Private Sub Remote_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remote_Button.Click, MainMenu_원격제어요청.Click

        ' Requests are allowed only in one-to-one dialogs; a multi-party dialog is refused before
        ' any flag is checked.
        If DialogType = DialogTypeEnum.MultipleDialog Then
            InternalDisplayMessage("다중 대화중에는 원격제어를 요청할 수 없습니다.", IconNum.RemoteControl)
            Exit Sub
        End If

        ' Checks run in order and the first True flag sets the message, so if both sessions are
        ' running, this button reports remote control. Remote-control refusals use the remote icon
        ' and video refusals the video icon.
        If IsRemoteControl = True Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 원격제어중 입니다.", IconNum.RemoteControl)
            Exit Sub
        End If

        If IsRemoteControlRequest = True Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 원격제어 요청중 입니다.", IconNum.RemoteControl)
            Exit Sub
        End If

        If IsRemoteControlAccept = True Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 원격제어 허용 대기중 입니다.", IconNum.RemoteControl)
            Exit Sub
        End If

        If IsVideoAudio = True Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 화상채팅중 입니다.", IconNum.VideoAudio)
            Exit Sub
        End If

        If IsVideoAudioRequest = True Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 화상채팅 요청중 입니다.", IconNum.VideoAudio)
            Exit Sub
        End If

        If IsVideoAudioAccept = True Then
            InternalDisplayMessage("원격제어를 요청할 수 없습니다. 현재 화상채팅 허용 대기중 입니다.", IconNum.VideoAudio)
            Exit Sub
        End If

        ' Reached only when all six flags are False; setting the flag makes a second click refuse.
        IsRemoteControlRequest = True

        ' Posts the marker "RemoteControl" with the request icon, not a readable sentence.
        InternalDisplayMessage("RemoteControl", IconNum.메시지_원격제어요청)
    End Sub

    Private Sub Video_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Video_Button.Click, MainMenu_화상채팅요청.Click

        If DialogType = DialogTypeEnum.MultipleDialog Then
            InternalDisplayMessage("다중 대화중에는 화상채팅을 요청할 수 없습니다.", IconNum.VideoAudio)
            Exit Sub
        End If

        ' Mirrors the remote-control guards, but checks the video flags first.
        If IsVideoAudio = True Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 화상채팅중 입니다.", IconNum.VideoAudio)
            Exit Sub
        End If

        If IsVideoAudioRequest = True Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 화상채팅 요청중 입니다.", IconNum.VideoAudio)
            Exit Sub
        End If

        If IsVideoAudioAccept = True Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 화상채팅 허용 대기중 입니다.", IconNum.VideoAudio)
            Exit Sub
        End If

        If IsRemoteControl = True Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 원격제어중 입니다.", IconNum.RemoteControl)
            Exit Sub
        End If

        If IsRemoteControlRequest = True Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 원격제어 요청중 입니다.", IconNum.RemoteControl)
            Exit Sub
        End If

        If IsRemoteControlAccept = True Then
            InternalDisplayMessage("화상채팅을 요청할 수 없습니다. 현재 원격제어 허용 대기중 입니다.", IconNum.RemoteControl)
            Exit Sub
        End If

        ' Reached only when no session is running or pending for either feature.
        IsVideoAudioRequest = True

        InternalDisplayMessage("VideoAudio", IconNum.메시지_화상채팅요청)
    End Sub

    Private Sub LinkLabel_화상채팅_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_화상채팅.LinkClicked
        ' Same path as the video button and its menu item.
        Video_Button_Click(Nothing, Nothing)
    End Sub
End Class
