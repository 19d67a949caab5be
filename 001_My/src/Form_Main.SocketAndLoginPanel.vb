Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each flag is ORed onto the base parameters, so every style the form already sets is kept.
    ''' WS_MINIMIZEBOX adds the title-bar minimize button. CS_DBLCLKS makes the window class receive
    ''' double-click messages.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim Params As CreateParams
            Params = MyBase.CreateParams
            Const WS_MINIMIZEBOX As Integer = &H20000
            Const CS_DBLCLKS As Integer = &H8
            Params.Style = Params.Style Or WS_MINIMIZEBOX
            Params.ClassStyle = Params.ClassStyle Or CS_DBLCLKS
            Return Params
        End Get
    End Property

    '//=========================================================================
    '// 클로즈된 윈도우즈 메시지를 처리한다.
    '//=========================================================================
    Protected Overrides Sub WndProc(ByRef Message As System.Windows.Forms.Message)
        ' Only WM_DEVICECHANGE is inspected here. Every other message goes straight on to the base
        ' handler below.
        Select Case Message.Msg
            Case &H218 'WM_DeviceChange Message
                ' WParam carries the kind of device event. Only the three values below are acted
                ' on; any other value falls through with no action.
                Select Case Message.WParam.ToInt32
                    Case 7 'DBT_DevNodesChanged
                        ' A change in the device tree always ends the session first. A reconnect
                        ' follows only when auto-login is on and both stored credentials are
                        ' non-blank after trimming.
                        Call LogoutProcess()
                        If EnvironmentInfo.AutoLogin = True Then
                            LoginID.Text = Trim(MyInfo.LoginID)
                            LoginPassword.Text = Trim(MyInfo.LoginPassword)
                            ' Both fields were just filled through Trim, so credentials made only
                            ' of spaces count as empty and no connection is tried.
                            If LoginID.Text.Length > 0 And LoginPassword.Text.Length > 0 Then
                                Call ServerConnectProcess()
                            End If
                        End If
                    Case 0
                        Call LogoutProcess()
                    Case 4
                        Call LogoutProcess()
                End Select
        End Select
        ' This runs for every message, the handled ones included, so the default processing still
        ' happens after the logout or reconnect work.
        MyBase.WndProc(Message)  ' 이걸 추가해주어야 기존의 이벤트도 유지된다.
    End Sub

    '로그인중 에러 발생시 
    '자동 로그인 시작
    Private Sub ReLoginTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReLoginTimer.Tick
        ' The timer is disabled first, so each enable yields exactly one attempt. The next attempt
        ' comes only when SocketErrorProcess enables the timer again.
        ReLoginTimer.Enabled = False
        ' Cleared so that a failure of this attempt is handled as a normal failure, not as a user
        ' cancel that would suppress the error box.
        LoginCancelFlag = False
        ' The old connection is closed before host and port are reset and the new connect begins.
        Socket.Close()
        Socket.RemoteHost = MessengerServerIP
        Socket.RemotePort = MessengerServerPortNo
        Socket.Connect()
    End Sub

    Private Sub ActionTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActionTimer.Tick
        ' Keep-alive frame: the code AA followed directly by the login ID. It is sent on every
        ' tick with no check of the login state in this method.
        Dim SendMsg As String = "AA" & MyInfo.LoginID
        Socket.SendData(SendMsg)
    End Sub

    '//=========================================================================
    '//FUNCTION : SocketErrorProcess(CloseCode As Integer)
    '//DESCRIPTION :
    '//CloseCode = 1 (서버와 연결중 또는 연결 실패
    '//CloseCode = 2 (서버로부터 강제로 종료를 당함
    '//=========================================================================
    Private Sub SocketErrorProcess(ByVal CloseCode As Integer)
        ' CloseCode 1 means the connect itself failed; CloseCode 2 means the server dropped an
        ' existing connection.
        Select Case CloseCode
            Case 1  '서버에 붙지 않음
                ' While a re-login is under way, a failed connect only schedules another attempt
                ' and keeps the relogin labels and logging panel on screen. The loop ends only
                ' when the cancel picture clears ReLoginFlag.
                If ReLoginFlag = True Then
                    ReLoginTimer.Enabled = True
                    Label_Relogin1.Visible = True
                    Label_Relogin2.Visible = True
                    LoggingPanel.Visible = True
                Else
                    Call LogoutProcess()
                    ' LoginCancelFlag is set by the cancel picture, so a failure that follows the
                    ' user's own cancel logs out silently instead of showing the message box.
                    If LoginCancelFlag = False Then
                        Call ShowMessageBox("코어 메신저", "서버에 접속할 수 없습니다.\n잠시 후 다시 시도해 주세요.", True)
                    End If
                End If
            Case 2  '서버로부터 강제로 종료당함
                ' A drop while logged in turns into automatic re-login. ReLoginFlag is set here,
                ' so every later CloseCode 1 failure re-enables the timer. A drop before login
                ' only logs out.
                If MyInfo.LoginFlag = True Then
                    Call LogoutProcess()
                    ReLoginTimer.Enabled = True
                    ReLoginFlag = True
                    Label_Relogin1.Visible = True
                    Label_Relogin2.Visible = True
                    LoggingPanel.Visible = True
                Else
                    Call LogoutProcess()
                End If
        End Select
    End Sub

    '//=========================================================================
    '//FUNCTION : SocketDataArrivalProcess(WorkClass As Object,SocketData As String)
    '//DESCRIPTION : 서버 데이터 수신처리
    '//=========================================================================
    Public Sub SocketDataArrivalProcess(ByVal WorkClass As Object, ByVal SocketData As String)
        ' Entry point for every received frame. WorkClass is forwarded only for daemon connect and
        ' disconnect; every other handler gets just the flag and body.
        Dim BodyMsg As String = ""
        ' Characters 1-2 hold the product code and 3-4 the message code. Mid is 1-based and
        ' returns an empty string past the end, so a frame too short for a four-character header
        ' matches no inner case and nothing is handled.
        Dim ProductCD As String = Mid(SocketData, 1, 2)
        Dim RecvMsg As String = Mid(SocketData, 3, 2)
        Dim ResponseFlag As String
        Select Case ProductCD
            Case "MS" '서버로부터 온메시지 처리
                ' Server frames carry a one-character response flag at position 5 and an encrypted
                ' body from 6 onward. For example, "MSAB1xyz" gives RecvMsg "AB", ResponseFlag "1"
                ' and BodyMsg = DecryptData("xyz"), routed to ResultLogin.
                ResponseFlag = Mid(SocketData, 5, 1)
                BodyMsg = DecryptData(Mid(SocketData, 6))
                Select Case RecvMsg
                    Case "AA" '초기화
                        Call ResultRefresh(ResponseFlag, BodyMsg)
                    Case "AB" 'LOGIN
                        Call ResultLogin(ResponseFlag, BodyMsg)
                    Case "AD" 'USER 닉네임 변경
                        Call ResultUserNickNameChange(ResponseFlag, BodyMsg)
                    Case "AE" '사용자 상태 변화
                        Call ResultUserStateChange(ResponseFlag, BodyMsg)
                    Case "AG" '사용자 목록 변경
                        Call ResultRefreshUserList(ResponseFlag, BodyMsg)
                    Case "AI" '그룹생성
                        Call ResultPrivateGroupCreate(ResponseFlag, BodyMsg)
                    Case "AJ" '그룹수정
                        Call ResultPrivateGroupRename(ResponseFlag, BodyMsg)
                    Case "AK" '그룹삭제
                        Call ResultPrivateGroupDelete(ResponseFlag, BodyMsg)
                    Case "AN" '사용자 추가
                        Call ResultPrivateFriendAdd(ResponseFlag, BodyMsg)
                    Case "AO" '사용자 그룹에서 삭제
                        Call ResultPrivateFriendDelete(ResponseFlag, BodyMsg)
                    Case "AP" '사용자 그룹 수정
                        Call ResultPrivateFriendReplace(ResponseFlag, BodyMsg)
                    Case "AQ" '메시지 수신
                        ' The third argument tells ResultReceiveMessage which kind of frame
                        ' arrived: 0 here, 1 for AV, 2 for BD, 3 for RA and 4 for SA, as the
                        ' codes' own labels describe.
                        Call ResultReceiveMessage(ResponseFlag, BodyMsg, 0)
                    Case "AS" '메모 수신
                        Call ResultReceiveMemo(ResponseFlag, BodyMsg)
                    Case "AZ" '메모 전송여부 결과
                        Call ResultSendMemoCheck(ResponseFlag, BodyMsg)
                    Case "AV" '멀티메시지 수신
                        Call ResultReceiveMessage(ResponseFlag, BodyMsg, 1)
                    Case "AX" '메모 삭제
                        ' AX and BC both end in ResultMemoDelete, so a change to that handler
                        ' affects both message codes.
                        Call ResultMemoDelete(ResponseFlag, BodyMsg)
                    Case "AR" '중복 로그인 결과
                        ' The only server handler called with neither flag nor body. The body is
                        ' still decrypted above but goes unused.
                        Call ResultDuplicationLogout()
                    Case "AT" '사용자 프로파일 변경으로 인한 변경
                        Call ResultUserProfile(ResponseFlag, BodyMsg)
                    Case "BA" '메모박스 가져오기
                        Call ResultGetMemoBox(ResponseFlag, BodyMsg)
                    Case "BB" '메모박스 저장(닉네임 / 전송함)
                        Call ResultSendMemoBox(ResponseFlag, BodyMsg)
                    Case "BC" '메모 삭제(메모 통합 후)
                        Call ResultMemoDelete(ResponseFlag, BodyMsg)
                    Case "BD" '그룹으로 멀티메시지 수신
                        Call ResultReceiveMessage(ResponseFlag, BodyMsg, 2)
                    Case "BE" '멀티메시지 대화참여 취소
                        Call ResultMultiDialogExit(ResponseFlag, BodyMsg)
                    Case "BF" '메시지 입력
                        Call ResultMessageInput(ResponseFlag, BodyMsg)
                    Case "BG" '파일전송제어메시지
                        Call ResultFileControllMessage(ResponseFlag, BodyMsg)
                    Case "BI" '메모파일전송
                        Call ResultMemoFileData(ResponseFlag, BodyMsg)
                    Case "BK" '파일다운로드
                        Call ResultMemoDownFileData(ResponseFlag, BodyMsg)
                    Case "BL" '대화메모 가져오기
                        Call ResultGetMemoData(ResponseFlag, BodyMsg)
                    Case "BM" '대화메모 전송
                        Call ResultSendMemoData(ResponseFlag, BodyMsg)
                    Case "BN" '대화내용 가져오기
                        Call ResultDialogData(ResponseFlag, BodyMsg)
                    Case "CA" '링크정보
                        Call ResultLinkUpdate(ResponseFlag, BodyMsg)
                    Case "CB" '프로파일 이미지 변경
                        ' CB and CC pass only the flag; any body text that came with them is
                        ' decrypted and then dropped.
                        Call ResultProfileImage(ResponseFlag)
                    Case "CC" '비밀번호 변경
                        Call ResultPasswordChange(ResponseFlag)
                    Case "DB" '대화방 목록
                        Call ResultDialogBox(ResponseFlag, BodyMsg)
                    Case "DC" '대화방 삭제
                        Call ResultDialogDelete(ResponseFlag, BodyMsg)
                    Case "RA" '원격도움
                        Call ResultReceiveMessage(ResponseFlag, BodyMsg, 3)
                    Case "RB" '원격제어 메시지
                        Call ResultRemoteControlMessage(ResponseFlag, BodyMsg)
                    Case "SA" '역방향 웹캠
                        Call ResultReceiveMessage(ResponseFlag, BodyMsg, 4)
                    Case "SB" '역방향 화상대화
                        Call ResultVideoAudioMessage(ResponseFlag, BodyMsg)


                End Select
            Case "MC" '서버 데몬에서 온 메시지 처리
                ' Daemon frames have no flag character and no encryption. The body starts at
                ' position 5 and the flag is fixed at "1". For example, "MCABxyz" calls
                ' ResultDisConnect(WorkClass, "xyz").
                ResponseFlag = "1"
                BodyMsg = Mid(SocketData, 5)
                Select Case RecvMsg
                    Case "AA"
                        Call ResultConnect(WorkClass, BodyMsg)
                    Case "AB" '접속 해제
                        Call ResultDisConnect(WorkClass, BodyMsg)
                    Case "BG" '파일 수신여부
                        ' BG reaches ResultFileControllMessage from both sources. That handler
                        ' therefore receives a plaintext daemon body with flag "1" as well as a
                        ' decrypted server body with the server's flag.
                        Call ResultFileControllMessage(ResponseFlag, BodyMsg)
                End Select
        End Select
    End Sub


    '프로파일 이미지 변경을위한 서버 정보요청
    Private Sub MyImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyImage.Click
        Dim SendMsg As String
        ' Request frame: AT followed directly by the login ID, sent without waiting for any reply
        ' in this method.
        SendMsg = "AT" & MyInfo.LoginID
        Socket.SendData(SendMsg)
    End Sub

    Private Sub Picture_LoginCancel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture_LoginCancel.MouseDown
        ' The cancel picture swaps among three images: the pressed one here, the hover one, and
        ' the normal one on leave and release.
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소3
    End Sub

    Private Sub Picture_LoginCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_LoginCancel.MouseHover
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소2
    End Sub

    Private Sub Picture_LoginCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picture_LoginCancel.MouseLeave
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소1
    End Sub

    Private Sub Picture_LoginCancel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picture_LoginCancel.MouseUp
        Picture_LoginCancel.Image = Resource_Messenger.메인화면_로그인취소1
        ' The timer is stopped and ReLoginFlag is cleared before LogoutProcess runs. A connect
        ' failure reported after this takes the plain logout path instead of rescheduling, and
        ' LoginCancelFlag keeps it from showing the error box.
        ReLoginTimer.Enabled = False
        ReLoginFlag = False
        LoginCancelFlag = True
        Call LogoutProcess()
    End Sub

    Private Sub LoginButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginButton.MouseDown
        ' The login button uses the same three-image press, hover and normal scheme as the cancel
        ' picture.
        LoginButton.Image = Resource_Messenger.메인화면_로그인3
    End Sub

    Private Sub LoginButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginButton.MouseHover
        LoginButton.Image = Resource_Messenger.메인화면_로그인2
    End Sub

    Private Sub LoginButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginButton.MouseLeave
        LoginButton.Image = Resource_Messenger.메인화면_로그인1
    End Sub

    Private Sub LoginButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginButton.MouseUp
        LoginButton.Image = Resource_Messenger.메인화면_로그인1
        ' Unlike Enter in the password box, releasing the button starts a connect without checking
        ' LoggingPanel.
        Call ServerConnectProcess()
    End Sub

    Private Sub LoginID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginID.GotFocus
        ' Selecting the whole text on focus and on click lets the next keystroke replace the
        ' stored ID instead of appending to it.
        LoginID.SelectionStart = 0
        LoginID.SelectionLength = LoginID.Text.Length
    End Sub

    Private Sub LoginID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LoginID.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the ID box only moves focus to the password box; it never starts a login by
            ' itself.
            LoginPassword.Focus()
        End If
    End Sub

    Private Sub LoginID_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginID.MouseClick
        LoginID.SelectionStart = 0
        LoginID.SelectionLength = LoginID.Text.Length
    End Sub

    Private Sub LoginPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginPassword.GotFocus
        LoginPassword.SelectionStart = 0
        LoginPassword.SelectionLength = LoginPassword.Text.Length
    End Sub

    Private Sub LoginPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LoginPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Guarded by LoggingPanel, which SocketErrorProcess shows during re-login, so pressing
            ' Enter does not start another connect on top of a pending retry.
            If LoggingPanel.Visible = False Then Call ServerConnectProcess()
        End If
    End Sub

    Private Sub LoginPassword_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoginPassword.MouseClick
        ' The same select-all as the ID box, so retyping the password overwrites the trimmed value
        ' filled in for auto-login.
        LoginPassword.SelectionStart = 0
        LoginPassword.SelectionLength = LoginPassword.Text.Length
    End Sub

End Class
