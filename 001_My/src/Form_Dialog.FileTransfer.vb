Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a peer's start notice for one of our outgoing files. The Chr(2)-split message gives
    ''' the peer ID in field 1 and the file handle in field 4. Only the first matching entry is
    ''' processed.
    ''' </summary>
    Public Sub FileSendStart(ByVal Data As String) '파일전송 시작
        Dim SplitData() As String

        Dim TempUserID As String

        Dim RetryUserList As String = ""

        Dim i As Integer

        SplitData = Split(Data, Chr(2))

        For i = 1 To UBound(FileSendInfoList)
            If FileSendInfoList(i).IsUse = True And FileSendInfoList(i).FileHandle = SplitData(4) Then
                Try
                    ' A peer counts as directly reachable only if it has an entry in
                    ' UserSocketList and that socket reports IsConnect. In every method here, the
                    ' progress Graph's Mode is True for the direct route and False for the server
                    ' route.
                    If Form_Main.Socket.UserSocketList.ContainsKey(SplitData(1)) = True AndAlso Form_Main.Socket.UserSocketList.Item(SplitData(1)).IsConnect = True Then

                        For Each User As FileSendSubInfoType In FileSendInfoList(i).UserInfo
                            If User.UserID = SplitData(1) Then
                                User.Graph.Mode = True
                                ' Leaves the whole method once the direct-route recipient is
                                ' marked. The Exit For below runs only if no recipient with that
                                ' ID was found.
                                Exit Sub
                            End If
                        Next

                        Exit For
                    Else
                        For Each User As FileSendSubInfoType In FileSendInfoList(i).UserInfo
                            If User.UserID = SplitData(1) Then
                                User.Graph.Mode = False
                                Exit For
                            End If
                        Next
                    End If
                Catch
                    ' On any failure, the whole transfer is abandoned for every recipient: the
                    ' stream is closed, the log entry is overwritten, and the server is notified.
                    If FileSendInfoList(i).FileStream Is Nothing = False Then
                        FileSendInfoList(i).FileStream.Close()
                    End If

                    ' EventIndex is the character position of this transfer's entry in the chat
                    ' log. A fixed-length span there is replaced with status text padded with
                    ' spaces, so later positions in the log do not shift.
                    RichTextBox.SelectionStart = FileSendInfoList(i).EventIndex
                    RichTextBox.SelectionLength = 36
                    RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                    RichTextBox.SelectedText = "파일 전송중 오류가 발생 했습니다.                 "

                    ' Lets the window repaint and process queued messages before the notice is
                    ' sent.
                    System.Windows.Forms.Application.DoEvents()

                    ' Builds the recipient list as every dialog member followed by Chr(3). For
                    ' example, members "a" and "b" give "a" & Chr(3) & "b" & Chr(3).
                    For Each TempUserID In DialogUserList.Keys
                        RetryUserList = RetryUserList & TempUserID & Chr(3)
                    Next

                    FileSendInfoList(i).IsUse = False


                    Form_Main.Socket.SendData("BG2" & Chr(2) & MyInfo.LoginID & Chr(2) & RetryUserList & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(i).FileHandle & Chr(2))


                    TextBox.Focus()

                End Try

                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Serves one chunk request from a recipient. Field 5 is the requested byte offset. The method
    ''' seeks the shared stream there, reads up to 16 KB, and sends the bytes back Base64-encoded.
    ''' It updates that recipient's progress bar and, once the read reaches the end of the file,
    ''' retires the recipient and possibly the whole transfer.
    ''' </summary>
    Public Sub FileDataSend(ByVal Data As String) '파일전송시 메세지 전송
        Dim SplitData() As String

        Dim TempUserID As String

        Dim RetryUserList As String = ""

        Dim i As Integer
        Dim j As Integer

        Dim FileData As String
        ' The chunk size is 16 KB, so a file of 40,000 bytes is served as chunks of 16,384, 16,384
        ' and 7,232 bytes.
        Dim Buffer(1024 * 16 - 1) As Byte

        Dim TempUserInfo As UserInfoType

        SplitData = Split(Data, Chr(2))

        For i = 1 To UBound(FileSendInfoList)

            If FileSendInfoList(i).IsUse = True And FileSendInfoList(i).FileHandle = SplitData(4) Then
                Try

                    ' Every request seeks first, so one stream can serve several recipients who
                    ' are at different offsets. Val turns a malformed offset into 0.
                    FileSendInfoList(i).FileStream.Seek(Val(SplitData(5)), IO.SeekOrigin.Begin)
                    ' j holds the byte count actually read, which is less than 16 KB only for the
                    ' last chunk. The loop below reuses j as an index.
                    j = FileSendInfoList(i).FileStream.Read(Buffer, 0, Buffer.Length)
                    Dim ReadEndPosition As Long = FileSendInfoList(i).FileStream.Position

                    FileData = Convert.ToBase64String(Buffer, 0, j)

                    For j = 1 To UBound(FileSendInfoList(i).UserInfo)
                        If FileSendInfoList(i).UserInfo(j).UserID = SplitData(1) Then


                            ' Progress is redrawn only when the stream position lands exactly on a
                            ' 64 KB boundary, which is every fourth full chunk. For example,
                            ' serving offset 49,152 of a 262,144-byte file leaves the position at
                            ' 65,536, giving 25 percent and a FilePosition of "064 KB".
                            If FileSendInfoList(i).FileStream.Position Mod (1024 * 64) = 0 Then
                                FileSendInfoList(i).UserInfo(j).Graph.Percent = FileSendInfoList(i).FileStream.Position / FileSendInfoList(i).FileSize * 100
                                FileSendInfoList(i).UserInfo(j).Graph.FilePosition = Format(FileSendInfoList(i).FileStream.Position / 1024, "#,000") & " KB"

                                FileSendInfoList(i).UserInfo(j).Graph.Refresh()


                            End If

                            Exit For
                        End If
                    Next


                    ' The reply takes the same route rule as the start notice: the peer's own
                    ' socket when it is connected, otherwise the server socket. The payload is the
                    ' echoed offset, then Chr(3), then the Base64 data.
                    If Form_Main.Socket.UserSocketList.ContainsKey(SplitData(1)) = True AndAlso Form_Main.Socket.UserSocketList.Item(SplitData(1)).IsConnect = True Then
                        Form_Main.Socket.UserSocketList.Item(SplitData(1)).SendData("BG4" & Chr(2) & MyInfo.LoginID & Chr(2) & SplitData(1) & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(i).FileHandle & Chr(2) & SplitData(5) & Chr(3) & FileData)
                    Else
                        Form_Main.Socket.SendData("BG4" & Chr(2) & MyInfo.LoginID & Chr(2) & SplitData(1) & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(i).FileHandle & Chr(2) & SplitData(5) & Chr(3) & FileData)
                    End If

                    System.Windows.Forms.Application.DoEvents()

                    ' The end of file is judged by where the shared stream stands after this read,
                    ' so the recipient whose request covered the last bytes is the one marked
                    ' complete.
                    If ReadEndPosition >= FileSendInfoList(i).FileSize Then

                        ' Looks up the requesting user before that user's entry is updated.
                        TempUserInfo = GetUserInfo(SplitData(1))

                        For j = 1 To UBound(FileSendInfoList(i).UserInfo)
                            If FileSendInfoList(i).UserInfo(j).UserID <> "" Then
                                If FileSendInfoList(i).UserInfo(j).UserID = SplitData(1) Then

                                    RichTextBox.SelectionStart = FileSendInfoList(i).UserInfo(j).EventIndex
                                    RichTextBox.SelectionLength = 33
                                    RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                                    RichTextBox.SelectedText = "님께 파일 전송을 완료 했습니다.               "

                                    If Me.Controls.Contains(FileSendInfoList(i).UserInfo(j).Graph) = True Then
                                        Me.Controls.Remove(FileSendInfoList(i).UserInfo(j).Graph)
                                    End If

                                    ' Clearing UserID marks the recipient slot as finished. All
                                    ' scans skip empty IDs, so a later duplicate request or cancel
                                    ' for this user no longer matches.
                                    FileSendInfoList(i).UserInfo(j).UserID = ""

                                    FileSendInfoList(i).UserCount -= 1
                                    ' The timer is started after every completion, error and
                                    ' cancellation of a transfer.
                                    Timer.Start()
                                    Exit For
                                End If
                            End If
                        Next


                        ' The stream stays open until no recipients remain. Only then is the entry
                        ' freed and the overall log entry replaced.
                        If FileSendInfoList(i).UserCount <= 0 Then
                            FileSendInfoList(i).IsUse = False

                            If FileSendInfoList(i).FileStream Is Nothing = False Then
                                FileSendInfoList(i).FileStream.Close()
                            End If

                            RichTextBox.SelectionStart = FileSendInfoList(i).EventIndex
                            RichTextBox.SelectionLength = 26
                            RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                            RichTextBox.SelectedText = "파일 전송을 완료 했습니다.           "
                            Timer.Start()
                        End If


                        TextBox.Focus()
                    End If

                Catch
                    ' Any exception while reading or sending ends the transfer for all remaining
                    ' recipients.
                    If FileSendInfoList(i).FileStream Is Nothing = False Then
                        FileSendInfoList(i).FileStream.Close()
                    End If

                    RichTextBox.SelectionStart = FileSendInfoList(i).EventIndex
                    RichTextBox.SelectionLength = 26
                    RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                    RichTextBox.SelectedText = "파일 전송중 오류가 발생 했습니다.       "

                    TextBox.Focus()

                    For Each TempUserID In DialogUserList.Keys
                        RetryUserList = RetryUserList & TempUserID & Chr(3)
                    Next

                    ' Retires every recipient still pending. Each one's log entry is overwritten
                    ' and its progress control removed, and UserCount is reduced once per
                    ' recipient.
                    For k As Integer = 1 To UBound(FileSendInfoList(i).UserInfo)
                        If FileSendInfoList(i).UserInfo(k).UserID <> "" Then
                            FileSendInfoList(i).UserInfo(k).UserID = ""
                            FileSendInfoList(i).UserCount = FileSendInfoList(i).UserCount - 1

                            RichTextBox.SelectionStart = FileSendInfoList(i).UserInfo(k).EventIndex
                            RichTextBox.SelectionLength = 33
                            RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                            RichTextBox.SelectedText = "님께 파일 전송중 오류가 발생 했습니다.           "

                            If Me.Controls.Contains(FileSendInfoList(i).UserInfo(k).Graph) = True Then
                                Me.Controls.Remove(FileSendInfoList(i).UserInfo(k).Graph)
                            End If
                        End If
                    Next
                    Timer.Start()

                    System.Windows.Forms.Application.DoEvents()

                    ' The entry is freed before the BG2 notice goes to the server, listing all
                    ' dialog members.
                    FileSendInfoList(i).IsUse = False


                    Form_Main.Socket.SendData("BG2" & Chr(2) & MyInfo.LoginID & Chr(2) & RetryUserList & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(i).FileHandle & Chr(2))
                End Try
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one received chunk to disk. It then either finishes the download or asks the sender
    ''' for the next offset with a BG3 message, using the direct socket when the sender is connected
    ''' and the server otherwise. Each BG3 reply triggers the sender's next chunk, so the download
    ''' proceeds one chunk per round trip.
    ''' </summary>
    Public Sub FileDataReceive(ByVal Data As String) '파일수신
        Dim SplitData() As String
        Dim SplitSubData() As String
        Dim FileData() As Byte

        Dim i As Integer
        Dim j As Integer

        FileData = Nothing

        SplitData = Split(Data, Chr(2))

        For i = 1 To UBound(FileGetInfoList)
            If FileGetInfoList(i).IsUse = True And FileGetInfoList(i).FileHandle = SplitData(4) Then
                Try

                    ' Field 5 holds the offset and the Base64 data separated by Chr(3). A missing
                    ' separator, bad Base64 or a missing field raises an exception and ends in the
                    ' error branch.
                    SplitSubData = Split(SplitData(5), Chr(3))
                    FileData = Convert.FromBase64String(SplitSubData(1))

                    Dim FileDataOffset As Double = Val(SplitSubData(0))
                    ' A chunk is rejected unless its offset is a non-negative whole number and it
                    ' fits inside the announced size. For example, with FileSize 20,000, a
                    ' 16,384-byte chunk at offset 16,384 would end at 32,768 and is refused by the
                    ' IOException thrown here.
                    If FileDataOffset < 0 OrElse FileDataOffset <> Math.Floor(FileDataOffset) OrElse FileDataOffset + FileData.Length > FileGetInfoList(i).FileSize Then
                        Throw New IO.IOException()
                    End If

                    FileGetInfoList(i).FileStream.Seek(CLng(FileDataOffset), IO.SeekOrigin.Begin)
                    FileGetInfoList(i).FileStream.Write(FileData, 0, FileData.Length)
                    ' FileOffset adds up the chunk lengths instead of reading the stream position.
                    ' An empty chunk therefore leaves it unchanged, and the same offset is
                    ' requested again.
                    FileGetInfoList(i).FileOffset += FileData.Length

                    ' With a zero-byte file, the first reply completes at once, because 0 >= 0.
                    If FileGetInfoList(i).FileOffset >= FileGetInfoList(i).FileSize Then
                        FileGetInfoList(i).FileStream.Close()

                        RichTextBox.SelectionStart = FileGetInfoList(i).EventIndex
                        RichTextBox.SelectionLength = 49
                        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                        RichTextBox.SelectedText = "파일 다운로드를 완료 했습니다.                                "

                        If Me.Controls.Contains(FileGetInfoList(i).Graph) = True Then
                            Me.Controls.Remove(FileGetInfoList(i).Graph)
                        End If

                        TextBox.Focus()
                        Timer.Start()

                        FileGetInfoList(i).IsUse = False

                        ' Claims the first free slot among 1 to 100 for the open link, so
                        ' FileOpenInfoList must reach index 100. If every slot is in use, the file
                        ' still completes but no links are inserted.
                        For j = 1 To 100
                            If FileOpenInfoList(j).IsUse = False Then
                                FileOpenInfoList(j).IsUse = True
                                FileOpenInfoList(j).FileName = FileGetInfoList(i).FileName

                                ' Links are inserted at fixed character offsets from the start of
                                ' the entry: "(열기)" at +19 with ID "E" plus the slot number, a
                                ' space at +28, and the folder link at +29 with ID "O" plus this
                                ' transfer's index.
                                RichTextBox.InsertLink(New System.Drawing.Font("굴림", 9), "(열기)", "E" & Format(j, "000"), FileGetInfoList(i).EventIndex + 19)

                                RichTextBox.SelectionStart = FileGetInfoList(i).EventIndex + 28
                                RichTextBox.SelectionLength = 1
                                RichTextBox.SelectedText = " "

                                RichTextBox.InsertLink(New System.Drawing.Font("굴림", 9), "(다운받은 폴더열기)", "O" & Format(i, "000"), FileGetInfoList(i).EventIndex + 29)

                                Exit For
                            End If
                        Next

                    ElseIf FileGetInfoList(i).FileOffset < FileGetInfoList(i).FileSize Then

                        ' The first chunk switches the entry into download mode. It rewrites the
                        ' log text, creates the progress control with the route flag, embeds it at
                        ' offset +15 and adds a "(취소)" link whose ID is "D" plus the transfer
                        ' index.
                        If FileGetInfoList(i).Mode = FileGetMode.FileWaitOK Then
                            FileGetInfoList(i).Mode = FileGetMode.FileDownload

                            RichTextBox.SelectionStart = FileGetInfoList(i).EventIndex
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                            RichTextBox.SelectedText = "다운로드중..                                         "

                            FileGetInfoList(i).Graph = New Control_Progress

                            If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(i).SenderID) = True AndAlso Form_Main.Socket.UserSocketList.Item(FileGetInfoList(i).SenderID).IsConnect = True Then
                                FileGetInfoList(i).Graph.Mode = True
                            Else
                                FileGetInfoList(i).Graph.Mode = False
                            End If

                            Me.Controls.Add(FileGetInfoList(i).Graph)

                            RichTextBox.InsertControl(FileGetInfoList(i).Graph, FileGetInfoList(i).EventIndex + 15)

                            RichTextBox.InsertLink(New System.Drawing.Font("굴림", 9), "(취소)", "D" & Format(i, "000"), FileGetInfoList(i).EventIndex + 19)

                        ElseIf FileGetInfoList(i).Mode = FileGetMode.FileDownload Then
                            ' As on the sending side, progress is redrawn only on 64 KB boundaries
                            ' of the running byte count.
                            If FileGetInfoList(i).FileOffset Mod (1024 * 64) = 0 Then
                                ' The zero-size guard avoids dividing by zero when the percent is
                                ' computed.
                                If FileGetInfoList(i).FileSize <> 0 Then
                                    FileGetInfoList(i).Graph.Percent = FileGetInfoList(i).FileOffset / FileGetInfoList(i).FileSize * 100
                                Else
                                    FileGetInfoList(i).Graph.Percent = 0
                                End If

                                FileGetInfoList(i).Graph.FilePosition = Format(FileGetInfoList(i).FileOffset / 1024, "#,000") & " KB"

                                FileGetInfoList(i).Graph.Refresh()
                            End If
                        End If

                        If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(i).SenderID) = True AndAlso Form_Main.Socket.UserSocketList.Item(FileGetInfoList(i).SenderID).IsConnect = True Then
                            ' The BG3 request carries the total bytes received so far as the next
                            ' offset the sender should read from.
                            Form_Main.Socket.UserSocketList.Item(FileGetInfoList(i).SenderID).SendData("BG3" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(i).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(i).FileHandle & Chr(2) & FileGetInfoList(i).FileOffset.ToString)
                        Else
                            Form_Main.Socket.SendData("BG3" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(i).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(i).FileHandle & Chr(2) & FileGetInfoList(i).FileOffset.ToString)
                        End If

                        ' Lets the window handle queued messages before this method returns.
                        System.Windows.Forms.Application.DoEvents()
                    End If
                Catch
                    ' The slot is freed first, so any further chunks for this handle no longer
                    ' match and are ignored.
                    FileGetInfoList(i).IsUse = False

                    If FileGetInfoList(i).FileStream Is Nothing = False Then
                        FileGetInfoList(i).FileStream.Close()
                    End If

                    If Me.Controls.Contains(FileGetInfoList(i).Graph) = True Then
                        Me.Controls.Remove(FileGetInfoList(i).Graph)
                    End If

                    If FileGetInfoList(i).Graph Is Nothing = False Then
                        FileGetInfoList(i).Graph = Nothing
                    End If

                    RichTextBox.SelectionStart = FileGetInfoList(i).EventIndex

                    ' The error text is written only while the entry is in FileWaitOK or
                    ' FileDownload mode.
                    If FileGetInfoList(i).Mode = FileGetMode.FileWaitOK Then
                        RichTextBox.SelectionLength = 49
                        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                        RichTextBox.SelectedText = "파일 다운로드중 오류가 발생 했습니다.                            "
                    ElseIf FileGetInfoList(i).Mode = FileGetMode.FileDownload Then
                        RichTextBox.SelectionLength = 49
                        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                        RichTextBox.SelectedText = "파일 다운로드중 오류가 발생 했습니다.                            "
                    End If

                    Timer.Start()
                End Try
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Cancels incoming downloads in FileGetInfoList. With no ExtraData, it takes the file handle
    ''' from field 4 of the message and stops at the first match. With ExtraData, it cancels every
    ''' active download whose SenderID equals ExtraData.
    ''' </summary>
    Public Sub FileSendCancel(ByVal Data As String, Optional ByVal ExtraData As String = "")
        Dim SplitData() As String
        Dim i As Integer

        If ExtraData = "" Then
            SplitData = Split(Data, Chr(2))

            For i = 1 To UBound(FileGetInfoList)
                ' The Try is inside the loop, so a failure on one entry is swallowed and the scan
                ' moves on to the next entry.
                Try
                    If FileGetInfoList(i).IsUse = True And FileGetInfoList(i).FileHandle = SplitData(4) Then
                        FileGetInfoList(i).IsUse = False

                        If FileGetInfoList(i).FileStream Is Nothing = False Then
                            FileGetInfoList(i).FileStream.Close()
                        End If

                        If Me.Controls.Contains(FileGetInfoList(i).Graph) = True Then
                            Me.Controls.Remove(FileGetInfoList(i).Graph)
                        End If

                        ' Dropping the Graph reference after removing it from Controls leaves no
                        ' progress control attached to the freed slot.
                        If FileGetInfoList(i).Graph Is Nothing = False Then
                            FileGetInfoList(i).Graph = Nothing
                        End If

                        RichTextBox.SelectionStart = FileGetInfoList(i).EventIndex
                        RichTextBox.SelectionLength = 49
                        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                        RichTextBox.SelectedText = "파일 다운로드가 취소 되었습니다.                               "
                        Exit For
                    End If
                Catch
                End Try
            Next
        Else
            ' No Exit For on this path, because one sender can have several downloads in progress.
            For i = 1 To UBound(FileGetInfoList)
                Try
                    If FileGetInfoList(i).IsUse = True And FileGetInfoList(i).SenderID = ExtraData Then

                        FileGetInfoList(i).IsUse = False

                        If FileGetInfoList(i).FileStream Is Nothing = False Then
                            FileGetInfoList(i).FileStream.Close()
                        End If

                        If Me.Controls.Contains(FileGetInfoList(i).Graph) = True Then
                            Me.Controls.Remove(FileGetInfoList(i).Graph)
                        End If

                        If FileGetInfoList(i).Graph Is Nothing = False Then
                            FileGetInfoList(i).Graph = Nothing
                        End If

                        RichTextBox.SelectionStart = FileGetInfoList(i).EventIndex
                        RichTextBox.SelectionLength = 49
                        RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                        RichTextBox.SelectedText = "파일 다운로드가 취소 되었습니다.                               "
                    End If
                Catch
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Removes one recipient from outgoing transfers in FileSendInfoList. It matches by the handle
    ''' in field 4 and the user in field 1, or, when ExtraData is given, by the user ID in every
    ''' active transfer. The shared stream is closed only when UserCount reaches zero.
    ''' </summary>
    Public Sub FileDownloadCancel(ByVal Data As String, Optional ByVal ExtraData As String = "")
        Dim SplitData() As String
        Dim i As Integer
        Dim j As Integer

        If ExtraData = "" Then
            SplitData = Split(Data, Chr(2))

            For i = 1 To UBound(FileSendInfoList)
                Try
                    If FileSendInfoList(i).IsUse = True And FileSendInfoList(i).FileHandle = SplitData(4) Then

                        For j = 1 To UBound(FileSendInfoList(i).UserInfo)
                            If FileSendInfoList(i).UserInfo(j).UserID <> "" Then
                                If FileSendInfoList(i).UserInfo(j).UserID = SplitData(1) Then

                                    RichTextBox.SelectionStart = FileSendInfoList(i).UserInfo(j).EventIndex
                                    RichTextBox.SelectionLength = 33
                                    RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                                    RichTextBox.SelectedText = "님께 파일 전송이 취소 되었습니다.              "

                                    If Me.Controls.Contains(FileSendInfoList(i).UserInfo(j).Graph) = True Then
                                        Me.Controls.Remove(FileSendInfoList(i).UserInfo(j).Graph)
                                    End If

                                    ' Clearing the ID stops later chunk requests from this user
                                    ' from updating a recipient slot that has already been
                                    ' retired.
                                    FileSendInfoList(i).UserInfo(j).UserID = ""


                                    FileSendInfoList(i).UserCount -= 1
                                    Exit For
                                End If
                            End If
                        Next

                        ' Other recipients keep receiving chunks from the still-open stream until
                        ' their own count reaches zero.
                        If FileSendInfoList(i).UserCount <= 0 Then
                            FileSendInfoList(i).IsUse = False

                            If FileSendInfoList(i).FileStream Is Nothing = False Then
                                FileSendInfoList(i).FileStream.Close()
                            End If

                            RichTextBox.SelectionStart = FileSendInfoList(i).EventIndex
                            RichTextBox.SelectionLength = 26
                            RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                            RichTextBox.SelectedText = "파일 전송이 취소 되었습니다.          "
                        End If
                        Exit For
                    End If
                Catch
                End Try
            Next
        Else
            ' The ExtraData path checks every active transfer, so a departing user is removed from
            ' all files being sent to them.
            For i = 1 To UBound(FileSendInfoList)
                Try
                    If FileSendInfoList(i).IsUse = True Then
                        For j = 1 To UBound(FileSendInfoList(i).UserInfo)
                            If FileSendInfoList(i).UserInfo(j).UserID <> "" Then
                                If FileSendInfoList(i).UserInfo(j).UserID = ExtraData Then

                                    RichTextBox.SelectionStart = FileSendInfoList(i).UserInfo(j).EventIndex
                                    RichTextBox.SelectionLength = 33
                                    RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                                    RichTextBox.SelectedText = "님께 파일 전송이 취소 되었습니다.              "

                                    If Me.Controls.Contains(FileSendInfoList(i).UserInfo(j).Graph) = True Then
                                        Me.Controls.Remove(FileSendInfoList(i).UserInfo(j).Graph)
                                    End If

                                    FileSendInfoList(i).UserInfo(j).UserID = ""


                                    FileSendInfoList(i).UserCount -= 1
                                    Exit For
                                End If
                            End If
                        Next

                        If FileSendInfoList(i).UserCount <= 0 Then
                            FileSendInfoList(i).IsUse = False

                            If FileSendInfoList(i).FileStream Is Nothing = False Then
                                FileSendInfoList(i).FileStream.Close()
                            End If

                            RichTextBox.SelectionStart = FileSendInfoList(i).EventIndex
                            RichTextBox.SelectionLength = 26
                            RichTextBox.SelectionFont = New System.Drawing.Font("굴림", 9)
                            RichTextBox.SelectedText = "파일 전송이 취소 되었습니다.          "

                        End If
                    End If
                Catch
                End Try
            Next
        End If
    End Sub

    Private Sub MainMenu_창닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_창닫기.Click
        Me.Close()
    End Sub

    Private Sub MainMenu_받은파일폴더열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_받은파일폴더열기.Click
        Try
            ' Creates the folder first so that opening it in the shell does not fail when nothing
            ' has been received yet. Any failure is silently ignored.
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
            System.Diagnostics.Process.Start(EnvironmentInfo.FileReceivePath)
        Catch
        End Try
    End Sub

    Private Sub MainMenu_대화내용저장하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_대화내용저장하기.Click
        ' Saving happens only when the dialog title text is non-empty.
        If DialogTitleData.Length > 0 Then
            DialogDataSave()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub MainMenu_지난대화보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_지난대화보기.Click
        Dim SendData As String

        ' DisplayType is set before Show only when the memo box is hidden. Below, it is set again
        ' in either case.
        If My.Forms.Form_MemoBox.Visible = False Then My.Forms.Form_MemoBox.DisplayType = DisplayList.대화내용보기 : My.Forms.Form_MemoBox.Show()
        My.Forms.Form_MemoBox.WindowState = FormWindowState.Normal
        My.Forms.Form_MemoBox.BringToFront()
        My.Forms.Form_MemoBox.Activate()


        With My.Forms.Form_MemoBox
            .DataGridView1.Visible = True
            .DataGridView2.Visible = False
            .DataGridView3.Visible = False
            .ComboBox.Visible = False
            ' The user selector is reset to its first entry and the tree selection is moved to the
            ' first child of the second root node.
            .UserComboBox.SelectedIndex = 0
            .UserComboBox.Visible = True
            .DisplayType = DisplayList.대화내용보기
            .UserComboBox.SelectedIndex = 0
            .TreeView.SelectedNode = .TreeView.Nodes(1).Nodes(0)
            ' The grid is emptied before the "DB" request goes to the server over the main socket.
            .DataGridView1.Rows.Clear()


            SendData = "DB"
            Form_Main.Socket.SendData(SendData)
        End With
    End Sub

    Private Sub MainMenu_초대하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_초대하기.Click
        ' Reuses the invite picture box handler, passing along the menu's sender and event
        ' arguments.
        PictureBox_초대_Click(sender, e)
    End Sub

    Private Sub MainMenu_쪽지보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_쪽지보내기.Click
        ' Collects every dialog member except the logged-in user, each followed by Chr(3). For
        ' members "me", "a" and "b", with "me" logged in, the result is "a" & Chr(3) & "b" &
        ' Chr(3). If the user is alone in the chat, the list is empty.
        Dim SendUserList As String = ""
        Dim TempID As String

        For Each TempID In DialogUserList.Keys
            If TempID <> MyInfo.LoginID Then
                SendUserList = SendUserList & TempID & Chr(3)
            End If
        Next

        ShowMemoSend(SendUserList)
    End Sub
End Class
