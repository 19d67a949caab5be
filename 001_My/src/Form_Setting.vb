' A settings dialog that loads the messenger's options from the shared EnvironmentInfo object, the
' server address globals and MyInfo into its controls, and lists camera and microphone names from
' DirectShow and speaker names from GetPlayBackNames. Each page has its own Ok, Apply and Cancel
' buttons, and every button of a kind shares one handler. Every edit enables all six Apply
' buttons. WriteEnvironmentSetting copies the controls back, writes each value to the registry,
' restarts capture when resolution or audio devices changed, and, when logged in, sends the
' password change, the nickname and the link list over Form_Main.Socket.
#Region "Imports"

Imports System.IO

Imports DirectShowLib
#End Region

Partial Public Class Form_Setting
    Inherits System.Windows.Forms.Form

    '설정창 로드
    Private Sub EnvironmentSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '설정 정보 읽기
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        ' Clips the icon box to the outline GetRegion builds from the title icon resource.
        Me.PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)
        ' Parenting the label to the title picture makes it draw over that picture rather than
        ' over the form behind it.
        Me.Label_Title.Parent = Me.PictureBox_Title

        '//웹캠 장치명
        Dim Device As DsDevice
        Dim CurrentDeviceName As String

        ' The "no device" entry goes in first, at index 0, so a saved value with this exact text
        ' selects it again; WriteEnvironmentSetting compares the video device against the same
        ' text to decide whether to stop the camera.
        Me.ComboBox1.Items.Add("장치 없음")
        For Each Device In DsDevice.GetDevicesOfCat(FilterCategory.VideoInputDevice)

            Me.ComboBox1.Items.Add((Device.Name))
        Next

        '//마이크 장치명
        Dim AudioDevice As DsDevice

        Me.ComboBox3.Items.Add("장치 없음")
        For Each AudioDevice In DsDevice.GetDevicesOfCat(FilterCategory.AudioInputDevice)

            Me.ComboBox3.Items.Add(AudioDevice.Name)
        Next


        '//스피커 장치
        Me.ComboBox4.Items.Add("장치 없음")
        ' Speaker names come from GetPlayBackNames, not DirectShow, but share the same "no device"
        ' first entry.
        For Each CurrentDeviceName In GetPlayBackNames()

            Me.ComboBox4.Items.Add(CurrentDeviceName)
        Next


        Me.AutoStartCheck.Checked = EnvironmentInfo.AutoStart
        Me.AutoLoginCheck.Checked = EnvironmentInfo.AutoLogin
        Me.AutoOrgnExpandAll.Checked = EnvironmentInfo.AutoOrgnExpandAll
        ' SelectedIndex must be a valid index into the combo's items, or the assignment throws.
        ' Changing it from the initial -1 raises the SelectedIndexChanged handlers below, which
        ' can leave the Apply buttons enabled as soon as the form opens.
        Me.DoubleClickProcessCombo.SelectedIndex = EnvironmentInfo.DoubleClickProcess
        Me.UserViewTypeCombo.SelectedIndex = EnvironmentInfo.UserViewType

        Me.ToolTipViewType_UserPart.Checked = EnvironmentInfo.ToolTipViewType_UserPart
        Me.ToolTipViewType_UserID.Checked = EnvironmentInfo.ToolTipViewType_UserID
        Me.ToolTipViewType_UserName.Checked = EnvironmentInfo.ToolTipViewType_UserName
        Me.ToolTipViewType_UserTel.Checked = EnvironmentInfo.ToolTipViewType_UserTel
        Me.ToolTipViewType_UserHP.Checked = EnvironmentInfo.ToolTipViewType_UserHP
        Me.MemoReceiveCheck.Checked = EnvironmentInfo.MemoReceiveCheck
        Me.FileReceivePath.Text = EnvironmentInfo.FileReceivePath
        ' Stored value 0 selects the first radio button and any other value selects the second; on
        ' save they map back only to 0 or 1.
        If EnvironmentInfo.MemoReceiveType = 0 Then

            Me.MemoReceiveTypeRadio1.Checked = True
        Else

            Me.MemoReceiveTypeRadio2.Checked = True
        End If
        Me.MemoReceiveHideSecond.Text = EnvironmentInfo.MemoReceiveHideSecond


        Me.AlarmWindowHideFlagCheck.Checked = EnvironmentInfo.AlarmWindowHideFlag
        ' The hide-seconds box is usable only while the flag is checked, the same rule
        ' AlarmWindowHideFlagCheck_CheckedChanged applies later.
        If Me.AlarmWindowHideFlagCheck.Checked = True Then Me.AlarmWindowHideSecond.Enabled = True Else Me.AlarmWindowHideSecond.Enabled = False
        Me.AlarmWindowHideSecond.Text = EnvironmentInfo.AlarmWindowHideSecond
        Me.UserLoginAlarmCheck.Checked = EnvironmentInfo.UserLoginAlarm
        Me.DialogAlarmCheck.Checked = EnvironmentInfo.DialogAlarm
        Me.WaitFlagCheck.Checked = EnvironmentInfo.WaitFlag
        Me.WaitFlagMinute.Text = EnvironmentInfo.WaitFlagMinute
        ' Same rule for the away-minutes box, mirroring WaitFlagCheck_CheckedChanged.
        If Me.WaitFlagCheck.Checked = True Then Me.WaitFlagMinute.Enabled = True Else Me.WaitFlagMinute.Enabled = False
        Me.AlarmWaveEffect.Checked = EnvironmentInfo.AlarmWaveEffect
        Me.DialogEndProcessCombo.SelectedIndex = EnvironmentInfo.DialogEndProcess
        Me.CompanyGroupNicknameViewCheck.Checked = EnvironmentInfo.CompanyGroupNicknameView
        Me.PrivateGroupNicknameViewCheck.Checked = EnvironmentInfo.PrivateGroupNicknameView


        ' Saved device names and resolution are set through Text, after the device lists are
        ' filled, so a saved name can match an entry that was just added.
        ComboBox1.Text = EnvironmentInfo.VideoCaptureDevice
        Me.ComboBox2.Text = EnvironmentInfo.Resolution
        Me.ComboBox3.Text = EnvironmentInfo.AudioCaptureDevice
        Me.ComboBox4.Text = EnvironmentInfo.AudioOutputDevice


        '//메신저 접속 정보 읽기
        Me.MessengerServerIPText.Text = MessengerServerIP
        Me.MessengerServerPortNoText.Text = MessengerServerPortNo

        ' Server address and port can be edited only while logged out. Nickname and password
        ' fields can be used only while logged in. The colours follow this: White for editable
        ' fields and WhiteSmoke for locked ones.
        If MyInfo.LoginFlag = True Then '//로그인 되어있을 경우

            Me.MyNickNameText.Enabled = True
            Me.MyNickNameText.BackColor = Color.White
            Me.MyNickNameText.Text = MyInfo.NickName

            Me.MessengerServerIPText.BackColor = Color.WhiteSmoke
            Me.MessengerServerPortNoText.BackColor = Color.WhiteSmoke
            Me.TextBox_PrevPassword.BackColor = Color.White
            Me.TextBox_ChangePassword.BackColor = Color.White
            Me.MessengerServerIPText.Enabled = False '//서버 입력 disable
            Me.MessengerServerPortNoText.Enabled = False '//포트번호 입력 disable
            Me.TextBox_PrevPassword.Enabled = True '//비밀번호 입력 enable
            Me.TextBox_ChangePassword.Enabled = True '//비밀번호 입력 enable

        Else

            Me.MyNickNameText.Enabled = False
            Me.MyNickNameText.BackColor = Color.WhiteSmoke
            ' Logged out, the nickname box is emptied so no stale name is shown or later sent.
            Me.MyNickNameText.Text = ""


            Me.MessengerServerIPText.BackColor = Color.White
            Me.MessengerServerPortNoText.BackColor = Color.White

            Me.TextBox_PrevPassword.BackColor = Color.WhiteSmoke
            Me.TextBox_ChangePassword.BackColor = Color.WhiteSmoke

            Me.MessengerServerIPText.Enabled = True '//서버 입력 enable
            Me.MessengerServerPortNoText.Enabled = True '//포트번호 입력 enable
            Me.TextBox_PrevPassword.Enabled = False '//비밀번호 입력 disable
            Me.TextBox_ChangePassword.Enabled = False '//비밀번호 입력 disable
        End If

        '//링크 목록 보여주기
        If MyInfo.LoginFlag = True Then

            ' The grid edits a new BindingList built from LinkList.ToList, so rows added or
            ' removed in the grid change only TempLinkList until WriteEnvironmentSetting sends it.
            ' TempLinkList is only assigned here while logged in, and the send loop also runs only
            ' while logged in.
            TempLinkList = New System.ComponentModel.BindingList(Of LinkInfoType)(LinkList.ToList)
            Me.DataGridView1.DataSource = TempLinkList

            ' These three buttons are usable only while logged in, matching the grid being bound
            ' only then.
            Me.Button2.Enabled = True
            Me.Button5.Enabled = True
            Me.Button7.Enabled = True
        Else

            Me.Button2.Enabled = False
            Me.Button5.Enabled = False
            Me.Button7.Enabled = False
        End If
    End Sub


    '설정창 닫기
    Private Sub EnvironmentSetting_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every way the form closes: Ok, Cancel, Escape or the window's own close box.
        ReduceMemory()
    End Sub

    ' The window is disposed once its modal loop is over: Mono's loop never ends when the window
    ' is disposed inside it while a message box (a server reply) opens in that same loop.
    Public Shadows Function ShowDialog(ByVal Owner As IWin32Window) As DialogResult
        ' The function name holds the result. Because the form is disposed before returning,
        ' callers must not use this instance again after ShowDialog.
        ShowDialog = MyBase.ShowDialog(Owner)
        Me.Dispose()
    End Function

    'ESC 키 누를시 닫기
    Private Sub EnvironmentSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without saving, the same as Cancel.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    '확인 클릭
    Private Sub Ok_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button1.Click, Ok_Button2.Click, Ok_Button3.Click, Ok_Button4.Click, Ok_Button5.Click, Ok_Button6.Click

        ' Ok saves and then closes. If a check inside WriteEnvironmentSetting fails, it exits
        ' early and the form stays open.
        WriteEnvironmentSetting(True)
    End Sub

    '취소 클릭
    Private Sub Cancel_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button1.Click, Cancel_Button2.Click, Cancel_Button3.Click, Cancel_Button4.Click, Cancel_Button5.Click, Cancel_Button6.Click

        Me.Close()
    End Sub

    '적용 클릭
    Private Sub Apply_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply_Button1.Click, Apply_Button2.Click, Apply_Button3.Click, Apply_Button4.Click, Apply_Button5.Click, Apply_Button6.Click

        ' Apply saves with the form left open; its buttons are disabled again after a successful
        ' save.
        WriteEnvironmentSetting(False)
    End Sub

    '환경설정 등록
    Private Sub WriteEnvironmentSetting(ByVal IsClose As Boolean)

        ' Any exception below shows its message and leaves the form open. Values already copied
        ' into EnvironmentInfo or written to the registry before the failure stay in effect.
        Try

            ' The previous resolution and audio devices are kept before EnvironmentInfo is
            ' overwritten, so the checks after the registry writes can tell what changed.
            Dim OriginalResolution As String = EnvironmentInfo.Resolution '변경전 영상캡쳐 화질값 임시 저장
            Dim OriginalAudioCaptureDevice As String = EnvironmentInfo.AudioCaptureDevice '변경전 영상캡쳐 마이크장치 임시 저장
            Dim OriginalAudioOutputDevice As String = EnvironmentInfo.AudioOutputDevice '변경전 영상캡쳐 스피커장치 임시 저장


            EnvironmentInfo.AutoStart = Me.AutoStartCheck.Checked '시작프로그램 자동 실행 설정

            EnvironmentInfo.AutoLogin = Me.AutoLoginCheck.Checked '로그인 정보 자동 실행 설정
            EnvironmentInfo.AutoOrgnExpandAll = Me.AutoOrgnExpandAll.Checked '리스트 전체 펼치기 설정
            EnvironmentInfo.DoubleClickProcess = Me.DoubleClickProcessCombo.SelectedIndex '기본 더블클릭 처리 설정
            EnvironmentInfo.UserViewType = Me.UserViewTypeCombo.SelectedIndex '접속자 보여주는 설정

            EnvironmentInfo.ToolTipViewType_UserPart = Me.ToolTipViewType_UserPart.Checked '툴팀 항목 - 소속 설정
            EnvironmentInfo.ToolTipViewType_UserID = Me.ToolTipViewType_UserID.Checked '툴팀 항목 - ID 설정
            EnvironmentInfo.ToolTipViewType_UserName = Me.ToolTipViewType_UserName.Checked '툴팀 항목 - 이름 설정
            EnvironmentInfo.ToolTipViewType_UserTel = Me.ToolTipViewType_UserTel.Checked '툴팀 항목 - 전화번호 설정
            EnvironmentInfo.ToolTipViewType_UserHP = Me.ToolTipViewType_UserHP.Checked '툴팀 항목 - 핸드폰번호 설정
            EnvironmentInfo.MemoReceiveCheck = Me.MemoReceiveCheck.Checked '메모받기 허용 설정
            EnvironmentInfo.FileReceivePath = Me.FileReceivePath.Text '파일을 저장할 폴더 경로 설정
            If MemoReceiveTypeRadio1.Checked = True Then '메모 받았을 때 처리방법-1
                EnvironmentInfo.MemoReceiveType = 0 '메모 받았을 때 처리방법 설정
            Else '메모 받았을 때 처리방법-2
                EnvironmentInfo.MemoReceiveType = 1 '메모 받았을 때 처리방법 설정
            End If
            ' Val reads the leading number and CInt rounds it. For example, "12s" becomes 12,
            ' blank or "abc" becomes 0, and "2.5" becomes 2 (banker's rounding). The same
            ' conversion is used for the alarm seconds and away minutes.
            EnvironmentInfo.MemoReceiveHideSecond = CInt(Val(MemoReceiveHideSecond.Text)) '몇 초 후 창 사라지기 설정
            EnvironmentInfo.AlarmWindowHideFlag = Me.AlarmWindowHideFlagCheck.Checked '알림창 자동 사라지기 설정
            EnvironmentInfo.AlarmWindowHideSecond = CInt(Val(Me.AlarmWindowHideSecond.Text)) '알림창  사라지기 설정
            EnvironmentInfo.UserLoginAlarm = Me.UserLoginAlarmCheck.Checked '사용자 로그인시 알림 설정
            EnvironmentInfo.DialogAlarm = Me.DialogAlarmCheck.Checked '대화창 알림 설정
            EnvironmentInfo.WaitFlag = Me.WaitFlagCheck.Checked '접속종료시 자리비움 처리 설정
            EnvironmentInfo.WaitFlagMinute = CInt(Val(Me.WaitFlagMinute.Text)) '접속종료시 자리비움 처리시간 설정
            EnvironmentInfo.AlarmWaveEffect = Me.AlarmWaveEffect.Checked  '알림 수신시 물결 설정
            EnvironmentInfo.DialogEndProcess = Me.DialogEndProcessCombo.SelectedIndex  '대화 종료시 처리 설정
            EnvironmentInfo.CompanyGroupNicknameView = Me.CompanyGroupNicknameViewCheck.Checked '회사 그룹 닉네임 우선 보임
            EnvironmentInfo.PrivateGroupNicknameView = Me.PrivateGroupNicknameViewCheck.Checked '개인 그룹 닉네임 우선 보임

            ' Combo Text is stored as is, so the "no device" placeholder or an empty string can
            ' end up as a device name.
            EnvironmentInfo.VideoCaptureDevice = Me.ComboBox1.Text
            EnvironmentInfo.AudioCaptureDevice = Me.ComboBox3.Text
            EnvironmentInfo.AudioOutputDevice = Me.ComboBox4.Text
            EnvironmentInfo.Resolution = Me.ComboBox2.Text

            ' Every option is written as its own named value under the application's registry key,
            ' one WriteRegKey call per EnvironmentInfo field.
            WriteRegKey("Software\Soltato\Core Messenger", "AutoStart", EnvironmentInfo.AutoStart)
            If EnvironmentInfo.AutoStart = True Then '자동 시작 설정
                ' With auto start on, the standard Run key gets the current executable's path, so
                ' the program is launched at logon. With it off, that entry is deleted.
                WriteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Core Messenger", Process.GetCurrentProcess.MainModule.FileName)
            Else '자동 시작 취소
                DeleteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Core Messenger")
            End If
            WriteRegKey("Software\Soltato\Core Messenger", "AutoLogin", EnvironmentInfo.AutoLogin)
            WriteRegKey("Software\Soltato\Core Messenger", "AutoOrgnExpandAll", EnvironmentInfo.AutoOrgnExpandAll)
            WriteRegKey("Software\Soltato\Core Messenger", "DoubleClickProcess", EnvironmentInfo.DoubleClickProcess)
            WriteRegKey("Software\Soltato\Core Messenger", "UserViewType", EnvironmentInfo.UserViewType)
            WriteRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserPart", EnvironmentInfo.ToolTipViewType_UserPart)
            WriteRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserID", EnvironmentInfo.ToolTipViewType_UserID)
            WriteRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserName", EnvironmentInfo.ToolTipViewType_UserName)
            WriteRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserTel", EnvironmentInfo.ToolTipViewType_UserTel)
            WriteRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserHP", EnvironmentInfo.ToolTipViewType_UserHP)
            WriteRegKey("Software\Soltato\Core Messenger", "MemoReceiveCheck", EnvironmentInfo.MemoReceiveCheck)
            WriteRegKey("Software\Soltato\Core Messenger", "FileReceivePath", EnvironmentInfo.FileReceivePath)
            WriteRegKey("Software\Soltato\Core Messenger", "MemoReceiveType", EnvironmentInfo.MemoReceiveType)
            WriteRegKey("Software\Soltato\Core Messenger", "MemoReceiveHideSecond", EnvironmentInfo.MemoReceiveHideSecond)
            WriteRegKey("Software\Soltato\Core Messenger", "AlarmWindowHideFlag", EnvironmentInfo.AlarmWindowHideFlag)
            WriteRegKey("Software\Soltato\Core Messenger", "AlarmWindowHideSecond", EnvironmentInfo.AlarmWindowHideSecond)
            WriteRegKey("Software\Soltato\Core Messenger", "UserLoginAlarm", EnvironmentInfo.UserLoginAlarm)
            WriteRegKey("Software\Soltato\Core Messenger", "DialogAlarm", EnvironmentInfo.DialogAlarm)
            WriteRegKey("Software\Soltato\Core Messenger", "WaitFlag", EnvironmentInfo.WaitFlag)
            WriteRegKey("Software\Soltato\Core Messenger", "WaitFlagMinute", EnvironmentInfo.WaitFlagMinute)
            WriteRegKey("Software\Soltato\Core Messenger", "AlarmWaveEffect", EnvironmentInfo.AlarmWaveEffect)
            WriteRegKey("Software\Soltato\Core Messenger", "DialogEndProcess", EnvironmentInfo.DialogEndProcess)
            WriteRegKey("Software\Soltato\Core Messenger", "CompanyGroupNicknameView", EnvironmentInfo.CompanyGroupNicknameView)
            WriteRegKey("Software\Soltato\Core Messenger", "PrivateGroupNicknameView", EnvironmentInfo.PrivateGroupNicknameView)
            WriteRegKey("Software\Soltato\Core Messenger", "VideoCaptureDevice", EnvironmentInfo.VideoCaptureDevice)
            WriteRegKey("Software\Soltato\Core Messenger", "AudioCaptureDevice", EnvironmentInfo.AudioCaptureDevice)
            WriteRegKey("Software\Soltato\Core Messenger", "AudioOutputDevice", EnvironmentInfo.AudioOutputDevice)
            WriteRegKey("Software\Soltato\Core Messenger", "Resolution", EnvironmentInfo.Resolution)

            ' Capture is touched only when the resolution changed and IsVideoAudio is set. A
            ' change of video device alone, with the same resolution, does not restart the camera
            ' here.
            If OriginalResolution <> EnvironmentInfo.Resolution AndAlso IsVideoAudio = True Then '해상도가 변경 되었으면서 video와 audio 캡쳐가 설정되어 있으면

                ' Starts capture only for a real device and a non-empty resolution. For example,
                ' "no device" or a blank device name goes to the else branch, which stops the
                ' camera and rebuilds its graph.
                If EnvironmentInfo.VideoCaptureDevice <> "장치 없음" And EnvironmentInfo.VideoCaptureDevice <> "" And EnvironmentInfo.Resolution <> "" Then

                    Camera.Start()
                Else

                    Camera.Stop()
                    Camera.InitializeGraph()
                End If
            End If

            ' A new microphone or speaker is passed to Form_Video only while IsVideoAudio is set.
            ' Otherwise it only takes effect through the saved setting.
            If OriginalAudioCaptureDevice <> EnvironmentInfo.AudioCaptureDevice Then '마이크 장치가 변경 되었으면

                If IsVideoAudio = True Then
                    Form_Video.ChangeAudioIn()
                End If
            End If

            If OriginalAudioOutputDevice <> EnvironmentInfo.AudioOutputDevice Then '스피커 장치가 변경 되었으면

                If IsVideoAudio = True Then
                    Form_Video.ChangeAudioOut()
                End If
            End If

            '메신저 접속 정보 쓰기
            If Microsoft.VisualBasic.Trim(Me.MessengerServerIPText.Text) = "" Then '//서버 주소를 입력하지 않았을때
                ShowMessageBox("코어 메신저", "메신저 서버 주소가 없습니다.\n메신저 서버 주소를 입력해 주세요.", True)
                Exit Sub
            Else

                MessengerServerIP = Microsoft.VisualBasic.Trim(Me.MessengerServerIPText.Text) '//변경한 ip 적용
            End If

            ' The port goes through Val, so "8080x" is saved as 8080 and a blank box as 0.
            MessengerServerPortNo = CInt(Val(Me.MessengerServerPortNoText.Text)) '//포트 번호 변경
            WriteRegKey("Software\Soltato\Core Messenger", "MessengerServerIP", MessengerServerIP)
            WriteRegKey("Software\Soltato\Core Messenger", "MessengerServerPortNo", MessengerServerPortNo)

            '//로그인 되어 있다면
            If MyInfo.LoginFlag = True AndAlso (Microsoft.VisualBasic.Trim(TextBox_PrevPassword.Text) <> "" Or Microsoft.VisualBasic.Trim(TextBox_ChangePassword.Text) <> "") Then

                Dim StrSend As String

                ' The checks run in this order: current password present, new password present,
                ' new password at least 4 characters after trimming (so "abc" is rejected), then
                ' the current password matching MyInfo.LoginPassword. Each failure focuses the
                ' offending box and exits without sending anything.
                If Microsoft.VisualBasic.Trim(TextBox_PrevPassword.Text) = "" Then

                    ShowMessageBox("코어 메신저", "현재 비밀번호가 없습니다.\n현재 비밀번호를 입력해 주세요.", True)
                    TextBox_PrevPassword.Focus()
                    Exit Sub
                End If

                If Microsoft.VisualBasic.Trim(TextBox_ChangePassword.Text) = "" Then

                    ShowMessageBox("코어 메신저", "변경할 비밀번호가 없습니다.\n변경할 비밀번호를 입력해 주세요.", True)
                    TextBox_ChangePassword.Focus()
                    Exit Sub
                End If

                If Microsoft.VisualBasic.Trim(TextBox_ChangePassword.Text).Length < 4 Then

                    ShowMessageBox("코어 메신저", "비밀번호는 최소 4자 이상을 입력해야 합니다.", True)
                    TextBox_ChangePassword.Focus()
                    Exit Sub
                End If

                If MyInfo.LoginPassword <> Microsoft.VisualBasic.Trim(TextBox_PrevPassword.Text) Then

                    ShowMessageBox("코어 메신저", "비밀번호가 틀립니다.\n비밀번호를 확인해 주세요.", True)
                    TextBox_PrevPassword.Focus()
                    Exit Sub
                End If

                ' The message is "CC", then the MD5Encode result of the stored password, a Chr(3)
                ' separator, and the MD5Encode result of the trimmed new password. The stored
                ' password can be used because the previous check proved it equals the typed one.
                ' MyInfo.LoginPassword itself is not updated here.
                StrSend = "CC" & MD5Encode(MyInfo.LoginPassword) & Chr(3) & MD5Encode(Microsoft.VisualBasic.Trim(TextBox_ChangePassword.Text))
                Form_Main.Socket.SendData(StrSend)
                ' The boxes are cleared so a later Apply does not send the same change again.
                Me.TextBox_PrevPassword.Text = "" '//비번 변경 입력 값 지우기
                Me.TextBox_ChangePassword.Text = "" '//비번 변경 입력 값 지우기
            End If


            ' The receive folder is created on every save. An empty path throws and is reported by
            ' the Catch, after the server settings were already written.
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
            ' Called only after the display-related options are in EnvironmentInfo.
            Call RefreshUser()

            If MyInfo.LoginFlag = True Then

                ' While logged in, the nickname is taken from the box and sent with the "AD"
                ' prefix on every save, whether or not it changed.
                MyInfo.NickName = Microsoft.VisualBasic.Trim(MyNickNameText.Text)

                Dim StrSend As String

                StrSend = "AD" & MyInfo.NickName
                Form_Main.Socket.SendData(StrSend)

                '//접속종료시 자리비움 처리를 설정 했다면
                If EnvironmentInfo.WaitFlag = True Then

                    ' Stopping both timers and then starting StateTimer restarts its interval from
                    ' now. WaitTimer is left stopped until the program starts it elsewhere.
                    Form_Main.StateTimer.Stop()
                    Form_Main.WaitTimer.Stop()
                    Form_Main.StateTimer.Start()
                Else '//설정하지 않았다면

                    ' With away handling off, both timers are stopped.
                    Form_Main.StateTimer.Stop()
                    Form_Main.WaitTimer.Stop()
                End If

            End If

            If MyInfo.LoginFlag = True Then

                Dim SendString As String = ""
                ' Each link adds its name, Chr(3), its URL and Chr(3). For example, links (a, u1)
                ' and (b, u2) give "CA" followed by a, u1, b and u2, each ended by Chr(3). An
                ' empty list sends just "CA". The whole list is sent each time, not only changes.
                For Each Link As LinkInfoType In TempLinkList
                    SendString = SendString & Link.Name & Chr(3) & Link.URL & Chr(3)
                Next
                SendString = "CA" & SendString
                Form_Main.Socket.SendData(SendString)

            End If

            ' Reached only after a save with no early exit. All Apply buttons are disabled until
            ' the next edit re-enables them.
            Apply_Button1.Enabled = False
            Apply_Button2.Enabled = False
            Apply_Button3.Enabled = False
            Apply_Button4.Enabled = False
            Apply_Button5.Enabled = False
            Apply_Button6.Enabled = False


            ' Only the Ok path closes the form.
            If IsClose = True Then

                Me.Close()
            End If

        Catch ex As Exception

            ShowMessageBox("코어 메신저", ex.Message, True)
        End Try
    End Sub

    '폴더(옵션옵션-기타설정)
    Private Sub FolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderButton.Click

        Me.FolderBrowserDialog.Description = "파일을 저장할 폴더를 선택해 주세요." & vbNewLine & "모든 받은 파일들은 선택한 폴더에 저장됩니다."
        ' The dialog's result is not checked. The path box changes only when SelectedPath is
        ' non-empty, which can also be a path left from an earlier choice.
        Me.FolderBrowserDialog.ShowDialog(Me)
        If Me.FolderBrowserDialog.SelectedPath.Length > 0 Then

            Me.FileReceivePath.Text = Me.FolderBrowserDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Only the first memo handling mode uses the hide-after-seconds box, so it is enabled only
    ''' while this radio button is checked.
    ''' </summary>
    Private Sub MemoReceiveTypeRadio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveTypeRadio1.CheckedChanged

        If MemoReceiveTypeRadio1.Checked = True Then

            MemoReceiveHideSecond.Enabled = True
        Else

            MemoReceiveHideSecond.Enabled = False
        End If

        ' Like every change handler here, this marks the form as changed by enabling the Apply
        ' button on all six pages.
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the hide-seconds box usable only while the auto-hide flag is checked, the same rule
    ''' the Load handler applies.
    ''' </summary>
    Private Sub AlarmWindowHideFlagCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmWindowHideFlagCheck.CheckedChanged

        If Me.AlarmWindowHideFlagCheck.Checked = True Then

            Me.AlarmWindowHideSecond.Enabled = True
        Else

            Me.AlarmWindowHideSecond.Enabled = False
        End If

        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' The away-minutes box follows the away flag. Its value is read at save time with Val, so a
    ''' disabled box still keeps the number that is saved.
    ''' </summary>
    Private Sub WaitFlagCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitFlagCheck.CheckedChanged

        If Me.WaitFlagCheck.Checked = True Then

            Me.WaitFlagMinute.Enabled = True
        Else

            Me.WaitFlagMinute.Enabled = False
        End If

        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub



    ''' <summary>
    ''' This handler and the ones after it do nothing except enable the Apply buttons. Saving reads
    ''' every control again, so no per-control state is tracked.
    ''' </summary>
    Private Sub AutoStartCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoStartCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub AutoLoginCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoLoginCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub DoubleClickProcessCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoubleClickProcessCombo.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub UserViewTypeCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserViewTypeCombo.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub ToolTipViewType_UserPart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserPart.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub ToolTipViewType_UserID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserID.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub ToolTipViewType_UserName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserName.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub ToolTipViewType_UserTel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserTel.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub ToolTipViewType_UserHP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipViewType_UserHP.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub MemoReceiveCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    ''' <summary>
    ''' Fires on each keystroke, and also when FolderButton fills the path or the Load handler sets
    ''' it.
    ''' </summary>
    Private Sub FileReceivePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileReceivePath.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub MemoReceiveTypeRadio2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveTypeRadio2.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    ''' <summary>
    ''' Only selection changes raise this event.
    ''' </summary>
    Private Sub MemoReceiveHideSecond_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoReceiveHideSecond.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub AlarmWindowHideSecond_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmWindowHideSecond.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub UserLoginAlarmCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserLoginAlarmCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    Private Sub DialogAlarmCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DialogAlarmCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
    ''' <summary>
    ''' Like the other selection handlers, this only enables the Apply buttons. The minutes value is
    ''' read from the box's Text when the settings are saved.
    ''' </summary>
    Private Sub WaitFlagMinute_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitFlagMinute.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True

    End Sub
End Class
