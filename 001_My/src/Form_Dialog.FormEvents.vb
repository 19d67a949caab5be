Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The extra bits are ORed onto the base parameters rather than replacing them, so every style
    ''' the base Form already chose stays set.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cpnew As CreateParams = MyBase.CreateParams
            cpnew.Style = cpnew.Style Or &H20000  ' WS_MINIMIZEBOX
            cpnew.ClassStyle = cpnew.ClassStyle Or &H8  ' CS_DBLCLKS
            Return cpnew
        End Get
    End Property

    '대화 내용 저장
    Private Sub DialogDataSave()
        ' Builds one "DA" packet with its fields separated by Chr(2): dialog guid, own login ID,
        ' participant IDs, title, then the RTF text. For example, users "a" and "b" with title "t"
        ' give "DA" & guid & Chr(2) & id & Chr(2) & "a" & Chr(3) & "b" & Chr(3) & Chr(2) & "t" &
        ' Chr(2) & rtf.
        Dim SendPacket As String

        Dim MStream As New System.IO.MemoryStream
        Dim TempUserList As String = ""

        ' Any failure while saving or sending is swallowed, so the closing sequence that calls
        ' this always continues.
        Try
            RichTextBox.SaveFile(MStream, RichTextBoxStreamType.RichText)

            ' Each ID is followed by Chr(3), including the last one; an empty DialogUserList
            ' yields an empty field.
            For Each TempID As String In DialogUserList.Keys
                TempUserList = TempUserList + TempID + Chr(&H3)
            Next

            ' Mid from position 1 with length 100 keeps at most the first 100 characters; a
            ' shorter title is sent whole.
            SendPacket = "DA" & DialogGuid & Chr(2) & Module_Main.MyInfo.LoginID & Chr(2) & TempUserList & Chr(2) & Mid(DialogTitleData, 1, 100) & Chr(2) & System.Text.Encoding.UTF8.GetString(MStream.ToArray())
            MStream.Dispose()
            Form_Main.Socket.SendData(SendPacket)

            System.Threading.Thread.Sleep(10)
        Catch

        End Try
    End Sub

    Private Sub Form_MessengerDialog_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Redraws the opacity bar once the user finishes resizing, using the form's current
        ' opacity.
        DisplayOpacityBar(Me.Opacity)
    End Sub

    Private Sub Form_MessengerDialog_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.TextBox.Focus()
    End Sub

    ' 입력창 EnableDragAndDrop
    Private Sub RichTextBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox.DragDrop
        Dim FileCount As Integer
        Dim FileList As String = ""

        Try
            ' While the input box is hidden, drops are ignored; DragEnter refuses them under the
            ' same condition.
            If Me.TextBox.Visible = False Then Exit Sub

            ' A string payload is treated as a contact ID. It is invited only when it equals
            ' UserinGroup, and the method exits either way, so a string drop never reaches the
            ' file branch.
            If e.Data.GetDataPresent("System.String", True) = True Then
                Dim InviteID As String = CStr(e.Data.GetData("System.String"))

                If UserinGroup = InviteID Then DragInvite(InviteID)

                Exit Sub
            End If

            '파일객체에서 경로 만들기
            If e.Data.GetDataPresent(DataFormats.FileDrop, True) = True Then
                Dim LoopCount As Integer
                Dim DragFileList() As String

                DragFileList = CType(e.Data.GetData(DataFormats.FileDrop), String())

                ' Keeps only paths that exist as files and are longer than 0 bytes; folders fail
                ' FileExists. Dropping a.txt (10 bytes) and empty.txt (0 bytes) gives FileList
                ' "a.txt" & Chr(3) and FileCount 1.
                For LoopCount = 0 To DragFileList.Length - 1
                    With My.Computer.FileSystem
                        If .FileExists(DragFileList(LoopCount)) = True Then
                            '파일크기 0바이트면 패스ㅋ
                            If .GetFileInfo(DragFileList(LoopCount)).Length > 0 Then
                                FileCount = FileCount + 1

                                FileList = FileList + DragFileList(LoopCount) + Chr(&H3)
                            End If
                        End If
                    End With
                Next

                ' Mode 2 passes the Chr(3)-joined path list on; when no file qualifies, nothing is
                ' shown.
                If FileCount > 0 Then InternalDisplayMessage(FileList, MessageType.SendFile)
            End If

        Catch

        Finally
            ' Runs on every path, including the early exits, so the drop never reports an effect
            ' back to the source.
            e.Effect = DragDropEffects.None
        End Try
    End Sub

    Private Sub RichTextBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles RichTextBox.DragEnter
        Try
            If Me.TextBox.Visible = False Then
                e.Effect = DragDropEffects.None

                Exit Sub
            End If

            ' File lists are checked before strings; files get Copy, and users dragged from the
            ' main window's trees get Move, the only effect those drags allow.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy

                Exit Sub
            End If
            If e.Data.GetDataPresent("System.String") Then
                e.Effect = DragDropEffects.Move

                Exit Sub
            End If
            e.Effect = DragDropEffects.None

        Catch

        End Try
    End Sub

    ' Dialog 폼 포커스
    Private Sub MessengerDialog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.TextBox.Focus()
    End Sub

    Private Sub MessengerDialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim SendPacket As String
        Dim LoopCount As Integer
        Dim ReceiveCount As Integer

        Dim Receivepath As String = My.Application.Info.DirectoryPath

        Dim TransferCount As Integer

        '파일 전송 체크
        For LoopCount = 1 To UBound(FileSendInfoList)
            If FileSendInfoList(LoopCount).IsUse = True Then TransferCount = TransferCount + 1
        Next
        For LoopCount = 1 To UBound(FileGetInfoList)
            If FileGetInfoList(LoopCount).IsUse = True Then ReceiveCount = ReceiveCount + 1
        Next

        ' The three branches differ only in the warning text. During logout, no question is asked.
        ' Declining sets e.Cancel and exits before any packet is sent or state is changed.
        If TransferCount > 0 Or ReceiveCount > 0 Then
            If TransferCount > 0 And ReceiveCount = 0 Then
                If LogoutProcessFlag = False Then
                    If ShowQuestionBox("코어 메신저", "현재 파일을 전송 중 입니다. 대화창을 닫으면 파일\n전송이 중지됩니다.", False) = False Then
                        e.Cancel = True
                        TextBox.Focus()

                        Exit Sub
                    End If
                End If
            ElseIf TransferCount = 0 And ReceiveCount > 0 Then
                If LogoutProcessFlag = False Then
                    If ShowQuestionBox("코어 메신저", "현재 파일을 다운로드 중 입니다. 대화창을 닫으면 파일\n다운로드가 중지됩니다.", False) = False Then
                        e.Cancel = True
                        TextBox.Focus()

                        Exit Sub
                    End If
                End If
            Else
                If LogoutProcessFlag = False Then
                    If ShowQuestionBox("코어 메신저", "현재 파일을 송수신중 입니다. 대화창을 닫으면 파일\n송수신이 중지됩니다.", False) = False Then
                        e.Cancel = True
                        TextBox.Focus()

                        Exit Sub
                    End If
                End If
            End If
        End If

        Dim MyList As String = "", UserID As String

        ' Same Chr(3)-terminated participant list as in DialogDataSave, reused by the BE, BF and
        ' BG2 packets.
        For Each UserID In DialogUserList.Keys
            MyList = MyList + UserID + Chr(&H3)
        Next

        'Dialog종료
        If DialogType = 1 Then
            SendPacket = "BE" + DialogGuid + Chr(2) + MyList
            Form_Main.Socket.SendData(SendPacket)
        End If

        '자동 접속 종료
        If CurrentType <> 0 Then
            SendPacket = "BF" + DialogGuid + Chr(2) + "0" + Chr(2) + MyList
            Form_Main.Socket.SendData(SendPacket)
        End If

        '파일 전송 및 다운로드 정지
        For LoopCount = 1 To UBound(FileSendInfoList)
            If FileSendInfoList(LoopCount).IsUse = True Then
                FileSendInfoList(LoopCount).IsUse = False

                If Not FileSendInfoList(LoopCount).FileStream Is Nothing Then FileSendInfoList(LoopCount).FileStream.Close()

                Form_Main.Socket.SendData("BG2" & Chr(2) & MyInfo.LoginID & Chr(2) & MyList & Chr(2) & DialogGuid & Chr(2) & CType(FileSendInfoList(LoopCount).FileHandle, String) & Chr(2))
                Application.DoEvents()
            End If
        Next
        For LoopCount = 1 To UBound(FileGetInfoList)
            If FileGetInfoList(LoopCount).IsUse = True Then
                FileGetInfoList(LoopCount).IsUse = False

                If Not FileGetInfoList(LoopCount).FileStream Is Nothing Then FileGetInfoList(LoopCount).FileStream.Close()

                ' Receive slots are reported with BG5 to the slot's SenderID instead of the whole
                ' participant list.
                Form_Main.Socket.SendData("BG5" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(LoopCount).SenderID & Chr(2) & DialogGuid & Chr(2) & CType(FileGetInfoList(LoopCount).FileHandle, String) & Chr(2))
                Application.DoEvents()
            End If
        Next

        '원격 제어 요청 정지
        If IsRemoteControlRequest = True Then Form_Main.Socket.SendData("RB1" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))
        If IsRemoteControlAccept = True Then Form_Main.Socket.SendData("RB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

        ' Sessions are only torn down when ExtendGuID matches this dialog, so a remote-control
        ' session owned by another dialog is left running.
        If IsRemoteControl = True And ExtendGuID = DialogGuid Then
            IsRemoteControl = False

            ' Testing the m_ backing field avoids creating a default instance of the form just to
            ' close it.
            If Not My.Forms.m_Form_Agent Is Nothing Then Form_Agent.Close()
            If Not My.Forms.m_Form_Control Is Nothing Then Form_Control.Close()
        End If

        '화상 및 음성 채팅 중지
        If IsVideoAudioRequest = True Then Form_Main.Socket.SendData("SB1" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))
        If IsVideoAudioAccept = True Then Form_Main.Socket.SendData("SB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

        ' Same ownership check as for remote control: only this dialog's video session is closed.
        If IsVideoAudio = True And ExtendGuID = DialogGuid Then
            IsVideoAudio = False

            If Not My.Forms.m_Form_Video Is Nothing Then Form_Video.Close()
        End If

        '대화창 위치 ,크기값 저장
        WriteRegKey("Software\Soltato\Core Messenger", "MessengerDialogLeft", Me.Left)
        WriteRegKey("Software\Soltato\Core Messenger", "MessengerDialogTop", Me.Top)
        WriteRegKey("Software\Soltato\Core Messenger", "MessengerDialogWidth", Me.Width)
        WriteRegKey("Software\Soltato\Core Messenger", "MessengerDialogHeight", Me.Height)

        '대화창 닫기 
        Select Case EnvironmentInfo.DialogEndProcess
            Case 0
                If Module_Main.LogoutProcessFlag = False Then
                    If ShowQuestionBox("코어 메신저", "대화창을 닫습니다.\n대화 내용을 저장 합니다.", True) Then
                        If DialogTitleData.Length > 0 Then Call DialogDataSave()
                    End If
                End If

            Case 1
                If DialogTitleData.Length > 0 Then Call DialogDataSave()

            Case 2

        End Select

        '대화창 리스트에서 삭제
        If UserDialogList.ContainsKey(DialogGuid) = True Then
            UserDialogList.Remove(DialogGuid)
        End If

        ' The form is disposed inside its own FormClosing handler, after the memory-reduction
        ' call.
        ReduceMemory()
        Me.Dispose()
    End Sub

    Private Sub MessengerDialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through Close, so the full FormClosing sequence, including its prompts,
        ' runs.
        If e.KeyCode = Keys.Escape Then Me.Close()

        If e.KeyCode = Keys.F9 Then
            ' F9 opens the settings modally on its first tab, but only when they are not already
            ' shown.
            If Form_Setting.Visible = False Then
                Form_Setting.TabControl1.SelectTab(0)
                Form_Setting.ShowDialog(Me)
                TextBox.Focus()
            End If
        End If
    End Sub

End Class
