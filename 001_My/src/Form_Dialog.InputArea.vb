Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form


    Private Sub TextBox_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TextBox.DragDrop
        Dim FileCount As Integer
        Dim FileList As String = ""
        Dim UserName As String
        Dim Files As String()

        Try
            If TextBox.Visible = False Then Exit Sub

            If e.Data.GetDataPresent(DataFormats.StringFormat, True) = True Then '대화명을 드래그할 경우
                UserName = CStr(e.Data.GetData(DataFormats.StringFormat))
                If Module_Main.UserinGroup = UserName Then DragInvite(UserName)
            ElseIf e.Data.GetDataPresent(DataFormats.FileDrop, True) = True Then '파일을 드래그 할 경우
                Files = CType(e.Data.GetData(DataFormats.FileDrop), String())

                For i As Integer = 0 To Files.Length - 1
                    If My.Computer.FileSystem.FileExists(Files(i)) = True AndAlso My.Computer.FileSystem.GetFileInfo(Files(i)).Length > 0 Then
                        FileCount += 1
                        FileList &= Files(i) & Chr(3)
                    End If
                Next

                If FileCount > 0 Then InternalDisplayMessage(FileList, MessageType.SendFile)
            End If
        Catch
        Finally
            e.Effect = DragDropEffects.None
        End Try
    End Sub

    Private Sub TextBox_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TextBox.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                e.Effect = DragDropEffects.Copy
            ElseIf e.Data.GetDataPresent(DataFormats.StringFormat) = True Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
        End Try
    End Sub

    Private Sub Profile_Button_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim Command As String = ""
        Dim EventHandler As New System.EventHandler(AddressOf Profile_Button_Click)

        If Sender.tag <> "" Then '프로필 정보 요청
            Command = "AT" & Mid$(Sender.tag, 2)
            Form_Main.Socket.SendData(Command)
        Else
            Dim r As New Point
            Dim UserListIndex As Integer
            Dim MemberState As Image = Nothing
            Dim MemberStateString As String = ""

            UserListMenu.Items.Clear()

            UserListMenu.Items.Add("전체 " & DialogUserList.Count & " 명이 대화에 참여 중 입니다.")
            UserListMenu.Items.Add("-")

            UserListIndex = 2

            For Each UserID As String In DialogUserList.Keys
                Dim ThisUser As Module_Main.UserInfoType = Module_Main.GetUserInfo(UserID)

                Select Case ThisUser.LoginState
                    Case 0
                        MemberStateString = ""
                        MemberState = Resource_Messenger.오프라인상태
                    Case 1
                        MemberStateString = " [온라인]"
                        MemberState = Resource_Messenger.온라인상태
                    Case 2
                        MemberStateString = " [자리비움]"
                        MemberState = Resource_Messenger.자리비움상태
                    Case 3
                        MemberStateString = " [다른 작업 중]"
                        MemberState = Resource_Messenger.다른작업중상태
                    Case 4
                        MemberStateString = " [통화 중]"
                        MemberState = Resource_Messenger.통화중상태
                    Case 5
                        MemberStateString = " [회의 중]"
                        MemberState = Resource_Messenger.회의중상태
                    Case 6
                        MemberStateString = " [외근 중]"
                        MemberState = Resource_Messenger.외근중상태
                End Select

                UserListMenu.Items.Add("[" & ThisUser.Position & "] " & ThisUser.LoginName & MemberStateString, MemberState, EventHandler)
                UserListMenu.Items.Item(UserListIndex).ImageTransparentColor = Color.White
                UserListMenu.Items.Item(UserListIndex).Tag = ThisUser.LoginID
                UserListIndex += 1
            Next

            r.X = 2
            r.Y = 30
        End If
    End Sub

    Private Sub SendButton_Click(sender As System.Object, e As System.EventArgs) Handles SendButton.Click
        InternalDisplayMessage(TextBox.Text, 0)
    End Sub

    Private Sub MessengerDialog_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        TextBox.Focus()
    End Sub

    Private Sub Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Timer.Tick
        If Not WindowState = FormWindowState.Minimized Then
            If Form.ActiveForm IsNot Nothing Then
                If Form.ActiveForm Is Me Then
                    Timer.Stop()
                    Exit Sub
                End If
            End If
        End If

        Try
            FlashWindow(Me.Handle, 1)
        Catch
        End Try
    End Sub

    Private Sub Memo_Button_Click(sender As System.Object, e As System.EventArgs) Handles Memo_Button.Click
        Dim UsersString As String = ""

        For Each LoginID As String In DialogUserList.Keys
            If LoginID <> MyInfo.LoginID And LoginID.Length > 0 Then UsersString &= LoginID & Chr(3)
        Next

        ShowMemoSend(UsersString)
    End Sub

    Private Sub PictureBox_파일_Click(sender As Object, e As System.EventArgs) Handles PictureBox_파일.Click
        Dim FileCount As Integer
        Dim FileName As String
        Dim FileList As String = ""

        FileName = ""

        With OpenFileDialog
            .Title = "파일"
            .Filter = "모든 파일 (*.*)|*.*"
            .Multiselect = True
        End With

        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            For Each FileName In OpenFileDialog.FileNames
                If FileName.Length > 0 AndAlso My.Computer.FileSystem.FileExists(FileName) = True AndAlso My.Computer.FileSystem.GetFileInfo(FileName).Length > 0 Then
                    FileCount += 1
                    FileList &= FileName & Chr(3)
                End If
            Next

            If FileCount > 0 Then InternalDisplayMessage(FileList, MessageType.SendFile)
        End If
        TextBox.Focus()
    End Sub

    Private Sub TextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            If e.Alt = True Or e.Shift = True Then '다른 메신저처럼 SHIFT + ENTER 입력시 개행하도록.
                TextBox.AppendText(vbCrLf)
            Else
                InternalDisplayMessage(TextBox.Text, 0)
                CurrentType = 0
            End If
        End If
    End Sub

    Private Sub TextBox_LinkClicked(sender As Object, e As System.Windows.Forms.LinkClickedEventArgs) Handles TextBox.LinkClicked
        Try
            System.Diagnostics.Process.Start(e.LinkText)
        Catch
        End Try
    End Sub


    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles TextBox.TextChanged
        Dim Command As String
        Dim DialogUsers As String = ""
        Dim UserID As String

        If TextBox.TextLength > 0 Then
            If CurrentType <> 1 Then
                For Each UserID In DialogUserList.Keys
                    DialogUsers &= UserID & Chr(3)
                Next

                Command = "BF" & Me.DialogGuid & Chr(2) & "1" & Chr(2) & DialogUsers
                Form_Main.Socket.SendData(Command)

                CurrentType = 1
            End If
        Else
            If CurrentType <> 0 Then
                For Each UserID In DialogUserList.Keys
                    DialogUsers &= UserID & Chr(3)
                Next

                Command = "BF" & Me.DialogGuid & Chr(2) & "0" & Chr(2) & DialogUsers
                Form_Main.Socket.SendData(Command)

                CurrentType = 0
            End If
        End If
    End Sub
End Class
