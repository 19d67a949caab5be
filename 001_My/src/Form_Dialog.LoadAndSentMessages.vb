Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

#Region "창 열고 닫기 관련 루틴들"
    ' 대화 창의 로딩시에 발생
    ' 대화 창 크기 조절하고 각종 설정값 읽어오기
    Private Sub MessengerDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WorkingRect As Rectangle
        Dim TempArray() As String

        ' 작업 영역의 크기를 읽어온다
        WorkingRect = Screen.PrimaryScreen.WorkingArea

        ' 기본값으로 쓸 창의 크기를 작업영역 중앙으로 계산
        Me.Left = ReadRegKey("Software\Soltato\Core Messenger", "MessengerDialogLeft", (WorkingRect.Width \ 2) - (Me.Width \ 2))
        Me.Top = ReadRegKey("Software\Soltato\Core Messenger", "MessengerDialogTop", (WorkingRect.Height \ 2) - (Me.Height \ 2))
        Me.Width = ReadRegKey("Software\Soltato\Core Messenger", "MessengerDialogWidth", Me.Width)
        Me.Height = ReadRegKey("Software\Soltato\Core Messenger", "MessengerDialogHeight", Me.Height)

        ' 값 범위 조정 (모니터에 보이도록)
        If Me.Left + Me.Width > WorkingRect.Width Then Me.Left = WorkingRect.Width - Me.Width
        If Me.Top + Me.Height > WorkingRect.Height Then Me.Top = WorkingRect.Height - Me.Height
        If Me.Left < 0 Then Me.Left = 0
        If Me.Top < 0 Then Me.Top = 0
        If Me.Width > WorkingRect.Width Then Me.Width = WorkingRect.Width
        If Me.Height > WorkingRect.Height Then Me.Height = WorkingRect.Height

        ' 대화창 맨위 설정
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        MainMenu_항상위.Checked = Me.TopMost

        ' 사용자 부재상태
        Me.MainMenu_온라인.Checked = Form_Main.MainMenu_온라인.Checked
        Me.MainMenu_자리비움.Checked = Form_Main.MainMenu_자리비움.Checked
        Me.MainMenu_다른작업중.Checked = Form_Main.MainMenu_다른작업중.Checked
        Me.MainMenu_통화중.Checked = Form_Main.MainMenu_통화중.Checked
        Me.MainMenu_회의중.Checked = Form_Main.MainMenu_회의중.Checked
        Me.MainMenu_외근중.Checked = Form_Main.MainMenu_외근중.Checked

        ' 사용자 대화상대 이름 표시도 정렬
        Me.Label_Title.Parent = Me.PictureBox_Title


        ' 창 모습 설정
        Me.PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)
        Me.Memo_Button.Region = GetRegion(Me.Memo_Button.Image, False)
        Me.Remote_Button.Region = GetRegion(Me.Remote_Button.Image, True)
        Me.Video_Button.Region = GetRegion(Me.Video_Button.Image, True)
        Me.PictureBox_파일.Region = GetRegion(Me.PictureBox_파일.Image, False)
        Me.LowerImage.Region = GetRegion(Me.LowerImage.Image, True)
        Me.PictureBox_글꼴.Region = GetRegion(Me.PictureBox_글꼴.Image, True)
        Me.PictureBox_초대.Region = GetRegion(Me.PictureBox_초대.Image, True)
        Me.DialogTitle.Region = GetRegion(Me.DialogTitle.Image, True)

        ' 투명도 설정
        DisplayOpacityBar(1)

        ' 상대방 화면에너블 일단 막자
        ' Mono keeps a handle made before its parent's on a hidden window, so the band's panel gets its own first.
        Dim BandHandle As IntPtr = Me.UserOther.Handle
        Try
            SetWindowLong(Me.UserOtherText.Handle, -20, 32)
        Catch
        End Try

        ' 글꼴 정보 읽어오기
        If ReadRegKey("Software\Soltato\Core Messenger", "FontInfo", "") <> "" Then
            TempArray = Split(CStr(ReadRegKey("Software\Soltato\Core Messenger", "FontInfo", Nothing)), CStr(Chr(3)))
            DisplayFont = New System.Drawing.Font(TempArray(0), CSng(TempArray(1)), CType(CInt(TempArray(2)), FontStyle))
        End If
        FontDialog.Font = DisplayFont
        ' FontColor is stored as a 32-bit ARGB integer. The default of 0 yields Color.FromArgb(0),
        ' which has alpha 0.
        DisplayColor = System.Drawing.Color.FromArgb(CInt(ReadRegKey("Software\Soltato\Core Messenger", "FontColor", 0)))
        FontDialog.Color = DisplayColor

        ' 자동 폰트복귀를 위한 트릭
        RichTextBox.ImeMode = Windows.Forms.ImeMode.Alpha
        RichTextBox.ImeMode = Windows.Forms.ImeMode.Disable

        ' 타이머 시작
        Timer.Start()
    End Sub

#End Region

#Region "사용자가 입력함(일만 TextBox에 처리)"
    ' 상대방에게 발송 후 나의 화면에 표시
    Public Sub InternalDisplayMessage(ByVal Message As String, ByVal SystemMessageType As Integer)
        ' 문자열이 없으면 처리를 보류
        If Message.Length = 0 Then Exit Sub

        ' 보내는 문자열이 공백 및 엔터뿐일 경우 보류
        If Trim(Replace(Message, vbCrLf, "")) = "" Then
            TextBox.Clear()
            Exit Sub
        End If

        ' Mono's RichTextBox gives a line break as CR LF where RichEdit gives LF, and the lines are split at LF.
        Message = Replace(Message, vbCrLf, vbLf)

        ' 외부 디스플레이 루틴 호출
        OutternalDisplayMessage("", Message, Nothing, 0, SystemMessageType, 1)
    End Sub

    ' http, www, ftp, mailto
    Private Sub DetectUrlProcess(ByVal Message As String, ByVal MessageFont As Font, ByVal MessageColor As Color)
        Dim Focus, EndFocus As Integer
        Dim UrlString As String

        ' The prefixes are searched for in the lower-cased text, but the positions found are used
        ' to cut the original Message. This works because LCase does not change the length of
        ' these characters.
        If InStr(1, LCase(Message), "http:") > 0 Or InStr(1, LCase(Message), "www.") > 0 Or _
            InStr(1, LCase(Message), "ftp:") > 0 Or InStr(1, LCase(Message), "mailto:") > 0 Then

            Do

                If InStr(1, LCase(Message), "http:") > 0 Then
                    Try
                        Focus = InStr(1, LCase(Message), "http:")
                        EndFocus = InStr(Focus, Message, Chr(32))        'Space 가 있는 경우
                        If EndFocus = 0 Then EndFocus = InStr(Focus, Message, Chr(10))    '\n(Enter) 가 있는 경우
                        If EndFocus > 0 Then
                            UrlString = Mid(Message, Focus, EndFocus - Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)

                            ' The remainder starts at the delimiter, so the space or LF is
                            ' appended as ordinary text on a later pass.
                            Message = Mid(Message, EndFocus)
                        Else
                            ' With no delimiter, the URL runs to the end of the message. The caret
                            ' then moves to the end, and the message's font, colour and left
                            ' alignment are restored so the closing line break does not inherit
                            ' the link formatting.
                            UrlString = Mid(Message, Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left   '이 문장은 꼭 있어야 한다.
                            RichTextBox.AppendText(vbCrLf)

                            Exit Do
                        End If
                    Catch
                    End Try

                ElseIf InStr(1, LCase(Message), "www.") > 0 Then    ' 'http' 로 시작하는 문자열은 없고 'www' 로 시작하는 문자열이 있는 경우
                    ' This branch is reached only when no "http:" remains in the unprocessed text.
                    Try
                        Focus = InStr(1, LCase(Message), "www.")
                        EndFocus = InStr(Focus, Message, Chr(32))        'Space 가 있는 경우
                        If EndFocus = 0 Then EndFocus = InStr(Focus, Message, Chr(10))    '\n(Enter) 가 있는 경우
                        If EndFocus > 0 Then
                            UrlString = Mid(Message, Focus, EndFocus - Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)

                            Message = Mid(Message, EndFocus)
                        Else
                            UrlString = Mid(Message, Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)

                            Exit Do
                        End If
                    Catch
                    End Try

                ElseIf InStr(1, LCase(Message), "ftp:") > 0 Then
                    Try
                        Focus = InStr(1, LCase(Message), "ftp:")
                        EndFocus = InStr(Focus, Message, Chr(32))    'Space 가 있는 경우
                        If EndFocus = 0 Then EndFocus = InStr(Focus, Message, Chr(10))    '\n(Enter) 가 있는 경우
                        If EndFocus > 0 Then
                            UrlString = Mid(Message, Focus, EndFocus - Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)

                            Message = Mid(Message, EndFocus)
                        Else
                            UrlString = Mid(Message, Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)

                            Exit Do
                        End If
                    Catch
                    End Try

                ElseIf InStr(1, LCase(Message), "mailto:") > 0 Then
                    Try
                        Focus = InStr(1, LCase(Message), "mailto:")
                        EndFocus = InStr(Focus, Message, Chr(32))    'Space 가 있는 경우
                        If EndFocus = 0 Then EndFocus = InStr(Focus, Message, Chr(10))    '\n(Enter) 가 있는 경우
                        If EndFocus > 0 Then
                            UrlString = Mid(Message, Focus, EndFocus - Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)

                            Message = Mid(Message, EndFocus)
                        Else
                            UrlString = Mid(Message, Focus)
                            RichTextBox.AppendText(Mid(Message, 1, Focus - 1))
                            RichTextBox.InsertLink(RichTextBox.SelectionFont, UrlString, "F" & UrlString)
                            RichTextBox.SelectionStart = RichTextBox.TextLength
                            RichTextBox.SelectionFont = MessageFont
                            RichTextBox.SelectionColor = MessageColor
                            RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                            RichTextBox.AppendText(vbCrLf)

                            Exit Do
                        End If
                    Catch
                    End Try
                Else
                    ' Once no prefix remains, the rest of the message (for example " now") is
                    ' appended as plain text with a CRLF, and the loop ends.
                    RichTextBox.AppendText(Message & vbCrLf)
                    Exit Do
                End If

            Loop

        Else    'Url 문자열이 없는 경우

            ' When the message contains no link prefix at all, it is appended whole with a
            ' trailing CRLF. MessageFont and MessageColor are not applied on this path.
            RichTextBox.AppendText(Message & vbCrLf)

        End If
    End Sub


#End Region

End Class
