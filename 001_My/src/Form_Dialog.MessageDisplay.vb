Imports System.IO

Partial Public Class Form_Dialog
    Inherits Form

    '메신저 대화창에 데이터를 출력합니다 (타인과 대화 중)
    Public Sub OutternalDisplayMessage(ByVal SenderID As String, ByVal Message As String, ByVal SenderFontInfo As Font, ByVal SenderFontColor As Integer, ByVal SystemMessageType As Integer, Optional ByVal OwnerType As Integer = 0)
        Dim TempString As String, HasError As Boolean = False, DisplayMessage As String = ""
        Dim TempLong As Long, StyleValue As Integer
        Dim SenderInfo As UserInfoType
        Dim TempString3 As String = "", TempString1 As String
        Dim TempLine() As String, TempLines As Integer
        Dim TempStrings() As String, StringCount As Integer
        Dim DestinationUserList As String = ""
        Dim TempSplit() As String
        Dim Index As Integer, Index2 As Integer, StringCount2 As Integer

        ' OwnerType selects the direction: 0 handles a message received from the server (no input
        ' is consumed), and any other value draws the user's own outgoing message, then sends it
        ' and clears the input box; each SystemMessageType number means a different kind of entry
        ' in each direction.
        If OwnerType = 0 Then '눈에 보이지 않으나, 서버로부터 받은 메시지 입니다.

            ' The receive time is stored in the shared LastNow field before the label text is
            ' built, so the label and the field always show the same moment.
            LastNow = Now

            ' Format gives the Korean date pattern; for example, 2:05:09 PM on the 3rd of March
            ' shows as 03월03일 14시05분09초 after the year.
            InfoLabel.Text = "마지막 메시지를 받은 시간 : " & Format(LastNow, "yyyy년MM월dd일 HH시mm분ss초")

            ' Type 0 is a plain chat line; types 1 to 4 below are a system notice, a file offer, a
            ' remote-control request and a video-chat request.
            If SystemMessageType = 0 Then

                ' The empty Catch means any failure, such as a lookup or drawing error, skips the
                ' rest of this branch; the scrolling, alert sound and PrevMessage updates after
                ' the If still run.
                Try
                    SenderInfo = GetUserInfo(SenderID)

                    '이전 메시지가 시스템 메시지이거나, 메시지 송신자가 서로 다르다면 위쪽 여백을 만들어준다
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    ' The caret is moved to the end and reset to a regular 9-point 굴림 font so the
                    ' header does not inherit the font of the previous sender's last line.
                    RichTextBox.SelectionFont = New Font("굴림", 9, FontStyle.Regular)

                    '이전 메시지가 시스템 메시지이거나, 메시지 송신자가 서로 다르다면 위쪽 여백을 만들어준다
                    If (PrevMessageType <> 0) Or (PrevMessageUserID <> SenderID) Then

                        RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                        RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                        RichTextBox.SelectionIndent = 3
                        ' The blank-space image gives vertical spacing at indent 3, and the header
                        ' text that follows is gray at the same indent.
                        RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                        RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                        ' When the user has a nickname, it is shown in parentheses after the login
                        ' name; otherwise the header is only the position and the login name.
                        If SenderInfo.NickName.Length > 0 Then

                            RichTextBox.AppendText("[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님의 말 : " & vbNewLine)
                            ' TempString3 keeps the header without its line break, and it can
                            ' become the dialog title further down.
                            TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님의 말 : "

                        Else

                            RichTextBox.AppendText("[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님의 말 : " & vbNewLine)
                            TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님의 말 : "

                        End If

                    End If

                    '각 줄들을 돌아가며
                    TempLine = Split(Message, vbLf)
                    ' Each LF-separated line gets its own start-marker image at indent 19, so a
                    ' message ending in LF produces one extra marker with empty text.
                    For TempLines = 0 To TempLine.GetUpperBound(0)

                        RichTextBox.SelectionStart = RichTextBox.TextLength
                        RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                        RichTextBox.SelectionIndent = 19
                        RichTextBox.InsertImage(Resource_Messenger.대화창_시작점)

                        ' The sender's own font and colour are set on the empty selection at the
                        ' end before the line text is appended, so received text keeps the
                        ' sender's styling.
                        RichTextBox.SelectionFont = SenderFontInfo
                        RichTextBox.SelectionColor = Color.FromArgb(SenderFontColor)

                        DetectUrlProcess(TempLine(TempLines), SenderFontInfo, Color.FromArgb(SenderFontColor))

                    Next

                    ' DialogTitleData is filled only while it is still empty, so the first
                    ' displayed entry sets the title; later entries never replace it.
                    If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

                Catch
                End Try


            ElseIf SystemMessageType = 1 Then

                Try

                    ' A type 1 notice is drawn as one gray line at indent 3, and the Message text
                    ' itself is shown with no sender header.
                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(SenderFontColor)

                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    RichTextBox.AppendText(Message & vbNewLine)

                    ' For a notice, the raw message text is used as the title candidate.
                    If DialogTitleData.Length = 0 Then DialogTitleData = Message

                Catch
                End Try


            ElseIf SystemMessageType = 2 Then

                Try
                    ' A type 2 offer first writes a gray line saying who is sending files, then
                    ' draws one block per file.
                    SenderInfo = GetUserInfo(SenderID)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    If SenderInfo.NickName.Length > 0 Then
                        TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님이 파일을 전송합니다."
                    Else
                        TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님이 파일을 전송합니다."
                    End If

                    RichTextBox.AppendText(TempString3 & vbNewLine)

                    ' The payload is a run of Chr(3)-separated triples: name, size in bytes,
                    ' sender-side handle. A string such as a.txt␃2048␃7␃ splits into four parts,
                    ' UBound is 3, and the Step 3 loop runs once at Index 0.
                    TempSplit = Split(Message, Chr(3))

                    For Index = 0 To UBound(TempSplit) - 1 Step 3

                        ' The first free entry in FileGetInfoList, from index 1 upward, is claimed
                        ' for each offered file; entry 0 is never used. If every entry is in use,
                        ' that file gets no block and no notice.
                        For Index2 = 1 To UBound(FileGetInfoList)
                            With FileGetInfoList(Index2)

                                If .IsUse = False Then

                                    .IsUse = True
                                    .Mode = 1
                                    .SenderID = SenderID
                                    .FileName = TempSplit(Index)
                                    ' CLng or CInt throws on a non-numeric size or handle, and the
                                    ' Try then drops the remaining files of the offer.
                                    .FileSize = CLng(TempSplit(Index + 1))
                                    .FileHandle = CInt(TempSplit(Index + 2))

                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    RichTextBox.SelectionIndent = 3
                                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                                    RichTextBox.AppendText(vbNewLine)

                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    RichTextBox.SelectionIndent = 19

                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                                    ' The size is shown in KB with one decimal; 1,536,000 bytes
                                    ' gives 1,500.0KB.
                                    RichTextBox.AppendText(" " & .FileName & " (" & Format(.FileSize / 1024, "#,##0.0") & "KB)" & vbNewLine)

                                    ' EventIndex stores the character offset where the status line
                                    ' for this entry starts, which is just after the file-name
                                    ' line.
                                    .EventIndex = RichTextBox.TextLength

                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    RichTextBox.SelectionIndent = 19
                                    RichTextBox.AppendText("파일 다운로드를 대기중 입니다.  ")
                                    ' Each link tag is an action letter followed by the
                                    ' three-digit slot number: slot 5 gives B005 for download,
                                    ' H005 for save-as and C005 for cancel.
                                    RichTextBox.InsertLink(New Font("굴림", 9), "(다운로드)", "B" & Format(Index2, "000"))
                                    RichTextBox.AppendText(" ")
                                    RichTextBox.InsertLink(New Font("굴림", 9), "(다른이름으로)", "H" & Format(Index2, "000"))
                                    RichTextBox.AppendText(" ")
                                    RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "C" & Format(Index2, "000"))
                                    RichTextBox.AppendText(vbNewLine)

                                    RichTextBox.SelectionStart = RichTextBox.TextLength
                                    RichTextBox.SelectionIndent = 3
                                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                                    RichTextBox.AppendText(vbNewLine)

                                    Exit For

                                End If

                            End With
                        Next

                    Next

                    If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

                Catch
                End Try


            ElseIf SystemMessageType = 3 Then

                Try
                    ' A type 3 request draws the requester line, then a framed block with accept
                    ' and decline links.
                    SenderInfo = GetUserInfo(SenderID)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    If SenderInfo.NickName.Length > 0 Then
                        TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님이 원격제어를 요청합니다."
                    Else
                        TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님이 원격제어를 요청합니다."
                    End If

                    RichTextBox.AppendText(TempString3 & vbNewLine)

                    DestinationUserList = ""
                    ' The loop overwrites DestinationUserList for every participant who is not the
                    ' local user, so only the last such participant's position and name are kept.
                    ' In a one-to-one dialog that is the other person.
                    For Each TempGuid As String In DialogUserList.Keys
                        SenderInfo = GetUserInfo(TempGuid)
                        If SenderInfo.LoginID <> MyInfo.LoginID Then DestinationUserList = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                    Next

                    ' IsRemoteControlAccept is set to True whenever a remote-control request block
                    ' is drawn.
                    IsRemoteControlAccept = True

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbNewLine)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 19

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.InsertImage(Resource_Messenger.대화창_원격제어)
                    RichTextBox.AppendText(" " & DestinationUserList & " 님이 원격제어 허용을 요청했습니다." & vbNewLine)
                    ' RemoteControlIndex stores the offset of the waiting status line. A later
                    ' request in the same dialog overwrites it.
                    RemoteControlIndex = RichTextBox.TextLength
                    RichTextBox.AppendText("원격제어 허용을 대기중 입니다.  ")
                    ' The J link accepts and the K link declines.
                    RichTextBox.InsertLink(New Font("굴림", 9), "(허용)", "J" & Format(Index2, "000"))
                    RichTextBox.AppendText(" ")
                    RichTextBox.InsertLink(New Font("굴림", 9), "(거부)", "K" & Format(Index2, "000"))
                    RichTextBox.AppendText(vbNewLine)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbNewLine)

                    If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

                Catch
                End Try


            ElseIf SystemMessageType = 4 Then

                Try
                    ' A type 4 video-chat request follows the same layout as type 3. It uses the
                    ' video image, sets IsVideoAudioAccept and VideoAudioIndex, and has M (accept)
                    ' and N (decline) links.
                    SenderInfo = GetUserInfo(SenderID)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionFont = SenderFontInfo
                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    If SenderInfo.NickName.Length > 0 Then
                        TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " (" & SenderInfo.NickName & ") 님이 화상채팅을 요청합니다."
                    Else
                        TempString3 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName & " 님이 화상채팅을 요청합니다."
                    End If

                    RichTextBox.AppendText(TempString3 & vbNewLine)

                    DestinationUserList = ""
                    For Each TempGuid As String In DialogUserList.Keys
                        SenderInfo = GetUserInfo(TempGuid)
                        ' As in the remote-control branch, only the last participant who is not
                        ' the local user ends up in DestinationUserList.
                        If SenderInfo.LoginID <> MyInfo.LoginID Then DestinationUserList = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                    Next

                    IsVideoAudioAccept = True

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbNewLine)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 19

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.InsertImage(Resource_Messenger.대화창_화상채팅)
                    RichTextBox.AppendText(" " & DestinationUserList & " 님이 화상채팅 허용을 요청했습니다." & vbNewLine)
                    VideoAudioIndex = RichTextBox.TextLength
                    RichTextBox.AppendText("화상채팅 허용을 대기중 입니다.  ")
                    RichTextBox.InsertLink(New Font("굴림", 9), "(허용)", "M" & Format(Index2, "000"))
                    RichTextBox.AppendText(" ")
                    RichTextBox.InsertLink(New Font("굴림", 9), "(거부)", "N" & Format(Index2, "000"))
                    RichTextBox.AppendText(vbNewLine)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                    RichTextBox.AppendText(vbNewLine)

                    If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

                Catch
                End Try

            End If

            ' The view scrolls to the caret, which is at the end of the text after the appends
            ' above.
            RichTextBox.ScrollToCaret()

            ' The alert sound plays in the background when no form of this application is active,
            ' or when this dialog is minimized. It never plays when
            ' EnvironmentInfo.AlarmWaveEffect is False.
            If Form.ActiveForm Is Nothing Then

                If EnvironmentInfo.AlarmWaveEffect = True Then My.Computer.Audio.Play(Resource_Messenger.효과음_대화창, AudioPlayMode.Background)

            Else

                If Me.WindowState = FormWindowState.Minimized Then
                    If EnvironmentInfo.AlarmWaveEffect = True Then My.Computer.Audio.Play(Resource_Messenger.효과음_대화창, AudioPlayMode.Background)
                End If

                ' Focus moves back to the input box only when this dialog itself is the active
                ' form, so focus is never taken from another window of the application.
                If Form.ActiveForm Is Me Then
                    TextBox.Focus()
                End If


            End If

            ' These two fields decide whether the next incoming or outgoing plain line needs a new
            ' header, as checked in the header conditions above.
            PrevMessageType = SystemMessageType
            PrevMessageUserID = SenderID

        Else '눈에 보이되, 서버로부터 받은 메시지가 아닌 내가 보내야 할 메시지 


            ' Outgoing messages share one frame: a two-letter command, then DialogGuid, the
            ' sender's LoginID, the Chr(3)-terminated list of every participant key, a font
            ' section and the body, with Chr(2) between sections.
            If SystemMessageType = 0 Then

                '서버로 전송해줄 데이터를 모아서, 뒤쪽 처리해준다
                DisplayMessage = "AQ" & DialogGuid & Chr(2) & MyInfo.LoginID & Chr(2)

                '상대 메시지 송출
                For Each TempGuid As String In DialogUserList.Keys
                    ' The recipient list includes every key in DialogUserList, and that can
                    ' include the local user's own ID; each key is followed by Chr(3).
                    DisplayMessage = DisplayMessage & TempGuid & Chr(3)
                Next

                DisplayMessage = DisplayMessage & Chr(2)

                ' The style bits match the FontStyle values. Bold=1, Italic=2, Underline=4 and
                ' Strikeout=8 are combined with Or, so bold plus underline gives 5.
                StyleValue = IIf(DisplayFont.Bold, 1, 0) Or IIf(DisplayFont.Italic, 2, 0) Or IIf(DisplayFont.Strikeout, 8, 0) Or IIf(DisplayFont.Underline, 4, 0)
                ' The font section holds name, size, style bits and the ARGB colour as a signed
                ' integer, separated by Chr(3); opaque black becomes -16777216. The receiving side
                ' gets that colour as an integer for Color.FromArgb.
                DisplayMessage = DisplayMessage & DisplayFont.Name & Chr(3) & DisplayFont.Size & Chr(3) & StyleValue.ToString & Chr(3) & DisplayColor.ToArgb.ToString & Chr(2)

                '이전 메시지가 시스템 메시지이거나, 메시지 송신자가 서로 다르다면 위쪽 여백을 만들어준다
                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9, FontStyle.Regular)

                '이전 메시지가 시스템 메시지이거나, 메시지 송신자가 서로 다르다면 위쪽 여백을 만들어준다
                If (PrevMessageType <> 0) Or (PrevMessageUserID <> MyInfo.LoginID) Then

                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 3
                    RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                    RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                    If MyInfo.NickName.Length > 0 Then

                        RichTextBox.AppendText("[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님의 말 : " & vbNewLine)
                        TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님의 말 : "

                    Else

                        RichTextBox.AppendText("[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님의 말 : " & vbNewLine)
                        TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님의 말 : "

                    End If

                End If

                '각 줄들을 돌아가며
                TempStrings = Split(Message, vbLf)
                For StringCount = 0 To TempStrings.GetUpperBound(0)

                    RichTextBox.SelectionStart = RichTextBox.TextLength
                    RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                    RichTextBox.SelectionIndent = 19
                    RichTextBox.InsertImage(Resource_Messenger.대화창_시작점)

                    RichTextBox.SelectionFont = DisplayFont
                    RichTextBox.SelectionColor = DisplayColor

                    ' The local user's lines are drawn with DisplayFont and DisplayColor, the same
                    ' values that were just packed into the font section.
                    DetectUrlProcess(TempStrings(StringCount), DisplayFont, DisplayColor)

                Next

                ' The raw message is sent with its LF separators still in place, after it has been
                ' drawn.
                DisplayMessage = DisplayMessage & Message

                If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

                ' Sending happens only after the text has been drawn locally. If an exception
                ' occurs while drawing, nothing is sent.
                Form_Main.Socket.SendData(DisplayMessage)

            ElseIf SystemMessageType = 1 Then

                '서버로 전송해줄 데이터를 모아서, 뒤쪽 처리해준다
                DisplayMessage = "AV" & DialogGuid & Chr(2) & MyInfo.LoginID & Chr(2)

                '상대 메시지 송출
                For Each TempGuid As String In DialogUserList.Keys
                    DisplayMessage = DisplayMessage & TempGuid & Chr(3)
                Next

                DisplayMessage = DisplayMessage & Chr(2)
                DisplayMessage = DisplayMessage & Chr(2)

                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.AppendText(Message & vbNewLine)

                DisplayMessage = DisplayMessage & Message

                If DialogTitleData.Length = 0 Then DialogTitleData = Message

                Form_Main.Socket.SendData(DisplayMessage)

            ElseIf SystemMessageType = 2 Then

                '서버로 전송해줄 데이터를 모아서, 뒤쪽 처리해준다
                DisplayMessage = "BD" & DialogGuid & Chr(2) & MyInfo.LoginID & Chr(2)

                '상대 메시지 송출
                For Each TempGuid As String In DialogUserList.Keys

                    DisplayMessage = DisplayMessage & TempGuid & Chr(3)

                    If TempGuid <> MyInfo.LoginID Then DestinationUserList = DestinationUserList & TempGuid & Chr(3)

                Next

                DisplayMessage = DisplayMessage & Chr(2)
                DisplayMessage = DisplayMessage & Chr(2)

                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                If MyInfo.NickName.Length > 0 Then

                    TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 파일을 전송합니다."

                Else

                    TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 파일을 전송합니다."

                End If

                RichTextBox.AppendText(TempString3 & vbNewLine)

                ' Message holds full local paths, each ending with Chr(3), so the UBound-1 limit
                ' skips the empty part after the last separator.
                TempStrings = Split(Message, Chr(3))
                For StringCount = 0 To UBound(TempStrings) - 1

                    TempString = TempStrings(StringCount)
                    HasError = False

                    ' GetFileInfo is called before a slot is searched, so the size is known even
                    ' when no slot is free. There is no Try in this branch, so a missing file
                    ' raises to the caller.
                    TempLong = My.Computer.FileSystem.GetFileInfo(TempStrings(StringCount)).Length

                    For StringCount2 = 1 To UBound(FileSendInfoList)
                        With FileSendInfoList(StringCount2)

                            If .IsUse = False Then

                                ' FileHandle is a shared counter that goes up only when a slot is
                                ' claimed, which gives each file being sent a new handle number
                                ' for the frame.
                                FileHandle = FileHandle + 1

                                .IsUse = True

                                .FileName = TempStrings(StringCount)
                                .FileSize = My.Computer.FileSystem.GetFileInfo(TempStrings(StringCount)).Length
                                .FileHandle = FileHandle
                                ' The file is opened for reading with FileShare.ReadWrite, and the
                                ' stream stays in the slot after this method returns.
                                .FileStream = New FileStream(.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)

                                RichTextBox.SelectionIndent = 3
                                RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                                RichTextBox.AppendText(vbNewLine)

                                RichTextBox.SelectionIndent = 19

                                RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                                RichTextBox.AppendText(" " & Path.GetFileName(.FileName) & " (" & Format(.FileSize / 1024, "#,##0.0") & "KB)" & vbNewLine)

                                .EventIndex = RichTextBox.TextLength

                                RichTextBox.AppendText("파일 전송을 대기중 입니다.  ")

                                ' The sender-side cancel tag is A followed by the three-digit slot
                                ' number, for example A003.
                                RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "A" & Format(StringCount2, "000"))
                                RichTextBox.AppendText(vbNewLine)

                                .UserCount = 0
                                ' UserInfo is reset to a single unused element 0, and each
                                ' recipient is then appended from index 1 using ReDim Preserve.
                                ReDim .UserInfo(.UserCount)

                                RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                                RichTextBox.AppendText(vbNewLine)

                                For Each TempGuid As String In DialogUserList.Keys

                                    If TempGuid <> MyInfo.LoginID Then

                                        .UserCount = .UserCount + 1
                                        ReDim Preserve .UserInfo(.UserCount)

                                        .UserInfo(.UserCount).UserID = TempGuid

                                        SenderInfo = GetUserInfo(TempGuid)

                                        RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                                        RichTextBox.AppendText(" [" & SenderInfo.Position & "] " & SenderInfo.LoginName & " ")

                                        ' Each recipient's EventIndex is the offset right after
                                        ' the name, where a space and the progress control follow.
                                        .UserInfo(.UserCount).EventIndex = RichTextBox.TextLength
                                        RichTextBox.AppendText(" ")

                                        ' A new Control_Progress is added to the form's Controls
                                        ' and then embedded at the current end of the rich text,
                                        ' one for each recipient.
                                        .UserInfo(.UserCount).Graph = New Control_Progress
                                        Me.Controls.Add(.UserInfo(.UserCount).Graph)

                                        RichTextBox.InsertControl(.UserInfo(.UserCount).Graph, RichTextBox.TextLength)

                                        RichTextBox.AppendText("  ")
                                        ' The per-recipient cancel tag joins the slot (three
                                        ' digits) and the recipient index (two digits); slot 2,
                                        ' recipient 1 gives G00201.
                                        RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "G" & Format(StringCount2, "000") & Format(.UserCount, "00"))
                                        RichTextBox.AppendText("                   ")
                                        RichTextBox.AppendText(vbNewLine)

                                    End If

                                Next

                                ' Only the file name, without its folder, goes on the wire,
                                ' followed by size and handle, each ending with Chr(3), for
                                ' example report.pdf␃2048␃5␃.
                                DisplayMessage = DisplayMessage & Path.GetFileName(.FileName) & Chr(3) & .FileSize & Chr(3) & .FileHandle & Chr(3)

                                ' Despite its name, HasError becomes True here when a slot was
                                ' claimed. The check below shows the transfer-buffer-full notice
                                ' only while it is False.
                                HasError = True

                                Exit For

                            End If

                        End With
                    Next


                    If HasError = False Then

                        RichTextBox.SelectionIndent = 3
                        RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                        RichTextBox.AppendText(vbNewLine)

                        RichTextBox.SelectionIndent = 19

                        RichTextBox.InsertImage(Resource_Messenger.대화창_첨부파일)
                        ' The notice uses the size and path captured before the slot search,
                        ' because no slot entry exists for this file.
                        RichTextBox.AppendText(" " & Path.GetFileName(TempString) & " (" & Format(TempLong / 1024, "#,##0.0") & "KB)" & vbNewLine)
                        RichTextBox.AppendText("전송 버퍼 초과로 파일 전송을 할 수 없습니다." & vbNewLine)

                    Else

                        RichTextBox.SelectionIndent = 3
                        RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                        RichTextBox.AppendText(vbNewLine)

                    End If

                Next

                ' One frame is sent after every selected file has been processed, including files
                ' that got no slot.
                Form_Main.Socket.SendData(DisplayMessage)

                If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

            ElseIf SystemMessageType = 3 Then

                '서버로 전송해줄 데이터를 모아서, 뒤쪽 처리해준다
                DisplayMessage = "RA" & DialogGuid & Chr(2) & MyInfo.LoginID & Chr(2)

                ExtendDestinationID = DestinationID

                '상대 메시지 송출
                For Each TempGuid As String In DialogUserList.Keys

                    DisplayMessage = DisplayMessage & TempGuid & Chr(3)

                    If TempGuid <> MyInfo.LoginID Then DestinationUserList = DestinationUserList & TempGuid & Chr(3)

                Next

                DisplayMessage = DisplayMessage & Chr(2)
                DisplayMessage = DisplayMessage & Chr(2)

                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                If MyInfo.NickName.Length > 0 Then

                    TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 원격제어를 요청합니다."

                Else

                    TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 원격제어를 요청합니다."

                End If

                RichTextBox.AppendText(TempString3 & vbNewLine)

                TempString1 = ""
                For Each TempString4 As String In DialogUserList.Keys
                    SenderInfo = GetUserInfo(TempString4)
                    ' TempString1 keeps the last participant other than the local user, and that
                    ' label is shown in the request line.
                    If SenderInfo.LoginID <> MyInfo.LoginID Then TempString1 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                Next

                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                RichTextBox.AppendText(vbNewLine)

                RichTextBox.SelectionIndent = 19

                RichTextBox.InsertImage(Resource_Messenger.대화창_원격제어)
                RichTextBox.AppendText(" " & TempString1 & " 님에게 원격제어를 요청했습니다." & vbNewLine)
                ' RemoteControlIndex marks the start of the waiting status line. Its only link is
                ' I, which cancels the request.
                RemoteControlIndex = RichTextBox.TextLength
                RichTextBox.AppendText("원격제어 허용을 대기중 입니다.  ")
                RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "I" & Format(Index2, "000"))
                RichTextBox.AppendText(vbNewLine)

                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                RichTextBox.AppendText(vbNewLine)

                DisplayMessage = DisplayMessage & Message

                Form_Main.Socket.SendData(DisplayMessage)

                If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

            ElseIf SystemMessageType = 4 Then

                ' Type 4 in the outgoing direction is display only: it draws the message as a gray
                ' line and sends nothing.
                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.AppendText(Message & vbNewLine)


            ElseIf SystemMessageType = 5 Then 'Face VideoAudio

                ' An SA frame sends a video-chat request, using the same layout and frame shape as
                ' the RA remote-control request, with L as its cancel link.
                DisplayMessage = "SA" & DialogGuid & Chr(2) & MyInfo.LoginID & Chr(2)

                ExtendDestinationID = DestinationID

                '상대 메시지 송출
                For Each TempGuid As String In DialogUserList.Keys

                    DisplayMessage = DisplayMessage & TempGuid & Chr(3)

                    If TempGuid <> MyInfo.LoginID Then DestinationUserList = DestinationUserList & TempGuid & Chr(3)

                Next

                DisplayMessage = DisplayMessage & Chr(2)
                DisplayMessage = DisplayMessage & Chr(2)

                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)

                If MyInfo.NickName.Length > 0 Then

                    TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " (" & MyInfo.NickName & ") 님이 화상채팅을 요청합니다."

                Else

                    TempString3 = "[" & MyInfo.Position & "] " & MyInfo.LoginName & " 님이 화상채팅을 요청합니다."

                End If

                RichTextBox.AppendText(TempString3 & vbNewLine)

                TempString1 = ""
                For Each TempString4 As String In DialogUserList.Keys
                    SenderInfo = GetUserInfo(TempString4)
                    If SenderInfo.LoginID <> MyInfo.LoginID Then TempString1 = "[" & SenderInfo.Position & "] " & SenderInfo.LoginName
                Next

                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                RichTextBox.AppendText(vbNewLine)

                RichTextBox.SelectionIndent = 19

                RichTextBox.InsertImage(Resource_Messenger.대화창_화상채팅)
                RichTextBox.AppendText(" " & TempString1 & " 님에게 화상채팅을 요청했습니다." & vbNewLine)
                ' VideoAudioIndex marks the start of the outgoing request's waiting status line,
                ' and it overwrites any earlier value.
                VideoAudioIndex = RichTextBox.TextLength
                RichTextBox.AppendText("화상채팅 허용을 대기중 입니다.  ")
                RichTextBox.InsertLink(New Font("굴림", 9), "(취소)", "L" & Format(Index2, "000"))
                RichTextBox.AppendText(vbNewLine)

                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_파일전송구분선)
                RichTextBox.AppendText(vbNewLine)

                DisplayMessage = DisplayMessage & Message

                Form_Main.Socket.SendData(DisplayMessage)

                If DialogTitleData.Length = 0 Then DialogTitleData = TempString3

            ElseIf SystemMessageType = 6 Then

                ' Type 6, like type 4, only draws a gray notice locally and nothing is sent to the
                ' server.
                RichTextBox.SelectionStart = RichTextBox.TextLength
                RichTextBox.SelectionFont = New Font("굴림", 9)
                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox.SelectionIndent = 3
                RichTextBox.InsertImage(Resource_Messenger.대화창_빈공간)

                RichTextBox.SelectionColor = Color.FromArgb(100, 100, 100)
                RichTextBox.AppendText(Message & vbNewLine)


            End If

            RichTextBox.ScrollToCaret()
            ' The input box is cleared and given focus after every outgoing type, including the
            ' display-only types 4 and 6.
            TextBox.Clear()
            TextBox.Focus()

            PrevMessageType = SystemMessageType
            ' The previous-sender field is set to the local user's ID so that a following own
            ' plain line skips its header.
            PrevMessageUserID = MyInfo.LoginID

        End If

    End Sub

End Class
