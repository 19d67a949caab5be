Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO


Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " 로그 아웃 처리 "

    ''' <summary>
    ''' Returns the window to its logged-out state. Any exception is swallowed, so the steps after a
    ''' failing one are skipped, but the Finally block always clears LogoutProcessFlag.
    ''' </summary>
    Private Sub LogoutProcess()
        Try
            '로그 아웃 프로세스 시작
            LogoutProcessFlag = True
            UpdateFlag = True
            ' Each pass closes one open window of this name and looks it up again, so up to 101
            ' instances are closed. The loop ends early once none remain. The same pattern repeats
            ' for each form type below.
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_UserList") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_UserList").Close()
                End If
            Next
            ' These forms are closed through their default instances, one call each, rather than
            ' searched for in OpenForms.
            Form_Video.Close()
            Form_Agent.Close()
            Form_Control.Close()
            Form_Setting.Close()
            Form_MemoBox.Close()
            Form_ProgramInfo.Close()
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_MemoReceive") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_MemoReceive").Close()
                End If
            Next
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_MemoSend") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_MemoSend").Close()
                End If
            Next
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_Dialog") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_Dialog").Close()
                End If
            Next
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_Popup") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_Popup").Close()
                End If
            Next
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_MessageBox") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_MessageBox").Close()
                End If
            Next
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_QuestionBox") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_QuestionBox").Close()
                End If
            Next
            For i As Integer = 0 To 100
                If My.Application.OpenForms("Form_UserProfile") Is Nothing = True Then
                    Exit For
                Else
                    My.Application.OpenForms("Form_UserProfile").Close()
                End If
            Next
            ' The timers stop before Socket.Close, so no timer tick runs between the disconnect
            ' and the reset of the UI and state below.
            ActionTimer.Stop()
            StateTimer.Stop()
            WaitTimer.Stop()
            Socket.Close()
            ' Swaps back to the login panel. The remote-control, video/audio and extension values
            ' are cleared so no session state carries over to the next login.
            LoggingPanel.Visible = False
            LoginPanel.Visible = True
            IsRemoteControl = False
            IsVideoAudio = False
            ExtendDestinationID = ""
            ExtendGuID = ""
            MainMenu_로그아웃.Enabled = False
            MainMenu_쪽지보관함열기.Enabled = False
            MainMenu_친구추가.Enabled = False
            MainMenu_친구삭제.Enabled = False
            MainMenu_그룹추가.Enabled = False
            MainMenu_그룹이름변경.Enabled = False
            MainMenu_그룹삭제.Enabled = False
            MainMenu_내상태설정.Enabled = False
            MainMenu_내대화명설정.Enabled = False
            MiniPopupMenu_내대화명설정.Enabled = False
            MiniPopupMenu_내상태설정.Enabled = False
            MiniPopupMenu_로그아웃.Enabled = False
            TrayPopupMenu_내상태설정.Enabled = False
            TrayPopupMenu_로그인.Enabled = True
            TrayPopupMenu_로그아웃.Enabled = False
            TrayIcon.Icon = Resource_Messenger.오프라인아이콘
            TrayIcon.Text = "코어 메신저 - 오프라인 상태입니다."
            ' Both contact trees are emptied; they are presumably filled again from server data
            ' after the next login.
            CompanyTree.Nodes.Clear()
            PrivateTree.Nodes.Clear()
            Dim WorkingArea As Rectangle = My.Computer.Screen.WorkingArea
            ' Rebuilds the mini dialog slot table. The second dimension is how many popups fit
            ' stacked on the screen, using integer division. For example, a working-area bottom of
            ' 1040 and a popup height of 130 give 8, so the array spans indices 0..3 by 0..8.
            ReDim MiniDialogBoxList(3, WorkingArea.Bottom \ Form_Popup.Height)
            ' The first slot is seeded with the working area's right and bottom edges, the screen
            ' corner the popup positions are measured from.
            MiniDialogBoxList(0, 0) = WorkingArea.Right
            MiniDialogBoxList(0, 1) = WorkingArea.Bottom
            ' Calls the click handler directly with Nothing for both sender and event args, so
            ' that handler must not depend on either.
            Picture_Company_Click(Nothing, Nothing)
            MyNickNameLabel.Text = ".."
            MyName.Text = ".."
            ' The default picture is shown unscaled, and the region is rebuilt from it so the
            ' control's shape matches the new image.
            MyImage.SizeMode = PictureBoxSizeMode.Normal
            MyImage.Image = Resource_Messenger.메인화면_내사진
            MyImage.Region = GetRegion(MyImage.Image, False)
            ' Clears the user's own login info. LoginState 0 and empty strings are the logged-out
            ' values.
            MyInfo.LoginFlag = False
            MyInfo.LoginState = 0
            MyInfo.LoginName = ""
            MyInfo.Position = ""
            MyInfo.NickName = ""
            TreeViewUserType = True
            ' Only the password is cleared; the ID stays and gets focus, ready for the next login.
            LoginPassword.Text = ""
            LoginID.Focus()
        Catch
        Finally
            '로그 아웃 프로세스 종료
            LogoutProcessFlag = False
        End Try
    End Sub

#End Region

#Region " 서버 결과 처리 "

#Region " 중복 로그인 처리 "

    ''' <summary>
    ''' Called when the server reports that the same ID has logged in elsewhere. The full logout
    ''' runs before the notice is shown.
    ''' </summary>
    Private Sub ResultDuplicationLogout()
        '로그 아웃 처리
        LogoutProcess()
        ShowMessageBox("코어 메신저", "강제 로그 아웃 되었습니다.\n동일한 아이디로 현재 로그인 중입니다.", False)
    End Sub

#End Region

#Region " 프로필 정보 표시하기(결과) "

    ''' <summary>
    ''' Handles the server's profile reply. Code 1 opens a profile window; codes 2, 3 and 9 each
    ''' show a specific failure message; any other code does nothing.
    ''' </summary>
    Private Sub ResultUserProfile(ByVal ResultCode As String, ByVal Data As String)
        '아이디 + Chr(2) + 이름 + Chr(2) + 부서 + Chr(2) + 직위 + Chr(2) + 계급 + Chr(2) + 전화 + Chr(2) + 이메일 + Chr(2) + 사진 이진 데이터
        Dim DataArray() As String = Split(Data, Chr(2))
        Select Case ResultCode
            Case "1"
                Try
                    Dim FormUserProfile As New Form_Profile
                    With FormUserProfile
                        .Label_Title.Text = DataArray(1) & " 님의 프로필"
                        .Label18.Text = DataArray(0)
                        .Label11.Text = DataArray(1)
                        .Label5.Text = DataArray(2)
                        .Label12.Text = DataArray(3)
                        .Label13.Text = DataArray(4)
                        .Label14.Text = DataArray(5)
                        .Label15.Text = DataArray(6)
                        ' An empty eighth field means no stored photo, so the default picture is
                        ' used instead.
                        If DataArray(7).Length > 0 Then
                            .ProfileImage.Visible = True
                            ' Invalid Base64 or bytes that are not an image throw here and fall
                            ' through to the Catch.
                            Dim bytes As Byte() = Convert.FromBase64String(DataArray(7))
                            Using ms As System.IO.MemoryStream = New System.IO.MemoryStream(bytes)
                                Using images As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                                    ' The photo is redrawn onto a bitmap the size of the picture box. The
                                    ' box then holds a bitmap with its own pixels, independent of the
                                    ' decoded image.
                                    Dim bm As Bitmap = New Bitmap(.ProfileImage.Width, .ProfileImage.Height)
                                    Using g As Graphics = Graphics.FromImage(bm)
                                        ' A white background shows through any transparent areas of the photo.
                                        g.Clear(Color.White)
                                        g.InterpolationMode = InterpolationMode.HighQualityBicubic
                                        ' The photo is stretched to the box without keeping its aspect ratio.
                                        ' The target starts at -1,-1 and is one pixel larger, so for a 100x120
                                        ' box it covers -1..100 by -1..120. This overdraw keeps interpolation
                                        ' from leaving a light line along the edges.
                                        g.DrawImage(images, New Rectangle(-1, -1, .ProfileImage.Width + 1, .ProfileImage.Height + 1), New Rectangle(0, 0, images.Width, images.Height), GraphicsUnit.Pixel)
                                        .ProfileImage.Image = bm
                                    End Using
                                End Using
                            End Using
                        Else
                            .ProfileImage.Visible = True
                            .ProfileImage.Image = Resource_Messenger.프로필_내사진
                        End If
                    End With
                    ' Only when the profile is the user's own does the picture get a hand cursor
                    ' and a change-image tooltip; other profiles clear both.
                    If DataArray(0) = MyInfo.LoginID Then
                        '자신의 사진일 경우
                        FormUserProfile.ProfileImage.Cursor = Cursors.Hand
                        FormUserProfile.ToolTip1.SetToolTip(FormUserProfile.ProfileImage, "프로필 이미지를 변경합니다.")
                    Else
                        FormUserProfile.ProfileImage.Cursor = Cursors.Default
                        FormUserProfile.ToolTip1.SetToolTip(FormUserProfile.ProfileImage, "")
                    End If
                    ' Restoring, showing, raising and activating in turn puts the new profile
                    ' window on top with focus.
                    FormUserProfile.WindowState = FormWindowState.Normal
                    FormUserProfile.Show()
                    FormUserProfile.BringToFront()
                    FormUserProfile.Activate()
                Catch
                    ' Any failure while filling the form or decoding the photo ends here. The form
                    ' may already have been created, but it is not shown.
                    ShowMessageBox("코어 메신저", "프로필 정보 처리 중 오류가 발생 했습니다.", True)
                End Try
            Case "2"
                ShowMessageBox("코어 메신저", "프로필 조회를 실패 했습니다.\n서버오류: 데이터베이스 조회 오류", True)
            Case "3"
                ShowMessageBox("코어 메신저", "프로필 조회를 실패 했습니다.\n서버오류: 서버 내부 오류", True)
            Case "9"
                ShowMessageBox("코어 메신저", "프로필 조회를 실패 했습니다.\n서버오류: 데이터베이스 접속 오류", True)
        End Select
    End Sub

#End Region

#End Region

End Class
