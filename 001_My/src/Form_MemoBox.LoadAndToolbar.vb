Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds styles to the base creation parameters, which Windows Forms reads when the window
    ''' handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Const CS_DROPSHADOW As Int32 = &H20000
            ' CS_DBLCLKS is the class style that lets the window receive double-click messages.
            Const CS_DBLCLKS As Int32 = &H8
            Dim 기본CP As CreateParams = MyBase.CreateParams

            기본CP.Style = 기본CP.Style Or CS_DROPSHADOW
            기본CP.ClassStyle = 기본CP.ClassStyle Or CS_DBLCLKS

            Return 기본CP
        End Get
    End Property

    Private Sub MemoBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ReduceMemory runs first, before the form is disposed.
        ReduceMemory()
        Me.Dispose()
    End Sub

    Private Sub Form_MemoBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Closing with Escape goes through the same FormClosing cleanup as any other close.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub MemoBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window starts with the stored always-on-top setting, and the menu check mark is set
        ' to match it.
        Me.TopMost = EnvironmentInfo.AlwaysOnTopFlag
        Me.MenuItem_항상위.Checked = Me.TopMost

        ' The three shared lists are emptied on every load, so the row-index lookups in the Icon
        ' handlers start from empty lists.
        ReceiveMemoList.Clear() '받은 쪽지함
        SendMemoList.Clear() '보낸 쪽지합
        DialogList.Clear() '대화함

        ' Making the title picture box the label's parent makes the label draw over the title
        ' image rather than the form.
        Me.Label_Title.Parent = Me.PictureBox_Title '타이틀바

        ' Each clickable image is clipped to a region made from its picture; the second argument
        ' is True for Icon2 to Icon5 and False for the title icon and Icon1.
        Me.PictureBox_Icon.Region = GetRegion(Resource_Messenger.타이틀아이콘, False)

        Me.Icon1.Region = GetRegion(Icon1.Image, False)
        Me.Icon2.Region = GetRegion(Icon2.Image, True)
        Me.Icon3.Region = GetRegion(Icon3.Image, True)
        Me.Icon4.Region = GetRegion(Icon4.Image, True)
        Me.Icon5.Region = GetRegion(Icon5.Image, True)

        Me.LabelSender.Parent = MiddleBar '보낸 사람
        Me.LabelReceiveTime.Parent = MiddleBar '받은 시간
        Me.SenderLabel.Parent = MiddleBar
        Me.ReceiveTimeLabel.Parent = MiddleBar

        Dim ParentNode, ChildNode As TreeNode

        ' The tree is rebuilt from scratch on each load; its order matters because
        ' Nodes(0).Nodes(0) below is the received-notes node.
        TreeView.Nodes.Clear()

        ParentNode = TreeView.Nodes.Add("쪽지함")
        ' Image index 1 is the closed-folder picture that AfterCollapse also uses; 0 is set by
        ' AfterExpand.
        ParentNode.SelectedImageIndex = 1
        ParentNode.ImageIndex = 1

        ChildNode = ParentNode.Nodes.Add("받은 쪽지함")
        ChildNode.SelectedImageIndex = 2
        ChildNode.ImageIndex = 2

        ChildNode = ParentNode.Nodes.Add("보낸 쪽지함")
        ChildNode.SelectedImageIndex = 2
        ChildNode.ImageIndex = 2


        ParentNode = TreeView.Nodes.Add("대화함")
        ParentNode.SelectedImageIndex = 1
        ParentNode.ImageIndex = 1

        ChildNode = ParentNode.Nodes.Add("보관된 대화함")
        ChildNode.SelectedImageIndex = 3
        ChildNode.ImageIndex = 3

        ' ExpandAll raises AfterExpand for both parent nodes, so their image index 1 set above is
        ' replaced by 0 at once.
        TreeView.ExpandAll()

        '대화함 제외
        If DisplayType <> 4 Then
            ' When DisplayType is 4, the load keeps the archived-conversation view and sends
            ' nothing. Otherwise it resets to the received-notes view: DisplayType 1,
            ' DataGridView2 shown, detail fields blanked.
            TreeView.SelectedNode = TreeView.Nodes(0).Nodes(0)
            ComboBox.SelectedIndex = 0
            DisplayType = 1
            DataGridView1.Visible = False
            DataGridView2.Visible = True
            DataGridView3.Visible = False

            LabelSender.Text = ""
            LabelReceiveTime.Text = ""
            SenderLabel.Text = ""
            ReceiveTimeLabel.Text = ""
            RichTextBox.Text = ""

            Dim 전송data As String

            전송data = "BA"
            ' The two-letter code "BA" is sent on its own, with no arguments.
            Form_Main.Socket.SendData(전송data)
        End If
    End Sub

    Private Sub TreeView_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterCollapse
        ' Applies to whichever node collapsed; only the two top nodes have children, so only they
        ' switch images.
        e.Node.ImageIndex = 1
        e.Node.SelectedImageIndex = 1
    End Sub

    Private Sub TreeView_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterExpand
        e.Node.ImageIndex = 0
        e.Node.SelectedImageIndex = 0
    End Sub

    Private Sub Icon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icon1.Click
        '메모보내기
        Call ShowMemoSend("")
    End Sub

    Private Sub Icon2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icon2.Click
        ' Any exception, such as a row index past the end of ReceiveMemoList, is swallowed and the
        ' click does nothing.
        Try
            '쪽지회신
            If DisplayType = 1 Then
                ' Reply works only in the received view with exactly one row selected; the row
                ' index picks the note from ReceiveMemoList.
                If DataGridView2.SelectedRows.Count = 1 Then
                    Dim 회신정보 As MemoInfoType

                    회신정보 = ReceiveMemoList(DataGridView2.SelectedRows(0).Index)

                    ' A note sent by the logged-in user cannot be answered; a message box is shown
                    ' instead.
                    If 회신정보.SenderID = MyInfo.LoginID Then
                        ShowMessageBox("코어 메신저", "내 자신에게는 회신할 수 없습니다.", True)
                        Exit Sub
                    Else
                        Call ShowMemoSend(회신정보.SenderID)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Icon3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icon3.Click
        ' Forwards the selected received note to users picked in a dialog, reusing its text, file
        ' name and title but the current RichTextBox font and colour.
        Try
            Dim 전송data As String
            Dim 폰트속성 As Integer
            Dim 회신정보 As MemoInfoType
            Dim 사용자 As String

            '재전송
            If DisplayType <> 1 Then Exit Sub
            ' Runs only in the received view with exactly one selected row.
            If DataGridView2.SelectedRows.Count <> 1 Then Exit Sub

            회신정보 = ReceiveMemoList(DataGridView2.SelectedRows(0).Index)
            ' The flag is cleared before the dialog opens; the dialog must set it to True to
            ' confirm, otherwise the forward is cancelled below.
            UserListCloseFlag = False

            Form_UserList.IsOffLineFind = True
            Form_UserList.PreUserList = ""
            ' ShowDialog blocks until the user list closes, so MemoSendUserList is read only after
            ' the choice is made.
            Form_UserList.ShowDialog(Me)

            '취소
            If Not UserListCloseFlag Then Exit Sub

            ' MemoSendUserList holds user IDs separated by Chr(3). Array.IndexOf finds only the
            ' first copy of the own ID, so it is blanked once. Example: "a", "me", "b" with login
            ' "me" becomes "a", "", "b".
            Dim 내역() As String

            내역 = Split(MemoSendUserList, Chr(3))

            '내역에서 자신을 제외시킨다.
            If Array.IndexOf(내역, MyInfo.LoginID) > -1 Then
                내역(Array.IndexOf(내역, MyInfo.LoginID)) = ""
            End If

            ' Counts the non-empty IDs left; in the example above it is 2. With 0 the forward
            ' stops, for instance when only the user's own ID was chosen.
            Dim 사용자특성 As Integer

            For Each 사용자 In 내역
                ' The blanked entry is still joined back, so the recipient field can hold empty
                ' pieces, as in "a" Chr(3) Chr(3) "b".
                If 사용자 IsNot Nothing AndAlso 사용자.Length > 0 Then
                    사용자특성 += 1
                End If
            Next

            '사용자가 없으면
            If 사용자특성 = 0 Then Exit Sub

            전송data = "AY" & 회신정보.MemoID & Chr(2) & 회신정보.SenderID & Chr(2) & Join(내역, Chr(3)) & Chr(2)

            폰트속성 = (IIf(RichTextBox.Font.Bold, 1, 0) Or IIf(RichTextBox.Font.Italic, 2, 0) Or IIf(RichTextBox.Font.Strikeout, 8, 0) Or IIf(RichTextBox.Font.Underline, 4, 0))

            전송data = 전송data & RichTextBox.Font.Name & Chr(3) & RichTextBox.Font.Size & Chr(3) & 폰트속성.ToString & Chr(3) & RichTextBox.ForeColor.ToArgb.ToString & Chr(2)
            전송data = 전송data & 회신정보.MemoData & Chr(2)
            전송data = 전송data & 회신정보.FileName & Chr(2)
            전송data = 전송data & 회신정보.MemoTitle & Chr(2)
            전송data = 전송data & "1" '첨부파일 존재 여부(1)

            ' Fields joined with Chr(2): "AY" with MemoID, SenderID, recipients, font (name, size,
            ' style bits, ARGB colour joined with Chr(3)), text, file name, title and a final "1".
            ' Style bits: bold 1, italic 2, underline 4, strikeout 8, so bold plus underline gives
            ' 5.
            Form_Main.Socket.SendData(전송data)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Icon4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icon4.Click
        '쪽지삭제
        Dim 전송data As String

        전송data = ""

        ' Deletes the selected rows of the current view after one confirmation; DisplayType 3 or
        ' any other value does nothing.
        Select Case DisplayType
            Case 1
                If DataGridView2.SelectedRows.Count > 0 Then
                    If ShowQuestionBox("코어 메신저", "선택한 쪽지를 삭제합니다.", False) Then
                        Dim 선택된열 As DataGridViewSelectedRowCollection
                        Dim 열 As DataGridViewRow

                        선택된열 = DataGridView2.SelectedRows

                        ' One delete message is sent per selected row; a failure on one row is
                        ' swallowed and the loop goes on to the next. Removing a bound row takes
                        ' its note out of the list too; Mono's grid removes only the row, so the
                        ' note then leaves the list without a second notice to the grid.
                        For Each 열 In 선택된열
                            Try
                                전송data = "AX" & ReceiveMemoList.Item(열.Index).MemoID
                                Dim 위치 As Integer = 열.Index
                                DataGridView2.Rows.Remove(열)
                                If ReceiveMemoList.Count > DataGridView2.Rows.Count Then
                                    ReceiveMemoList.RaiseListChangedEvents = False
                                    ReceiveMemoList.RemoveAt(위치)
                                    ReceiveMemoList.RaiseListChangedEvents = True
                                End If

                                LabelSender.Text = ""
                                LabelReceiveTime.Text = ""
                                SenderLabel.Text = ""
                                ReceiveTimeLabel.Text = ""
                                RichTextBox.Text = ""

                                If ReceiveMemoList.Count > 0 Then
                                    LabelInfo.Text = "받은 쪽지함에 " & ReceiveMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                                Else
                                    LabelInfo.Text = "받은 쪽지함에 쪽지가 없습니다."
                                End If

                                Form_Main.Socket.SendData(전송data)
                                ' DoEvents handles pending window messages, so the grid repaints
                                ' between sends.
                                Application.DoEvents()
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                End If
            Case 2
                If DataGridView3.SelectedRows.Count > 0 Then
                    If ShowQuestionBox("코어 메신저", "선택한 쪽지를 삭제합니다.", False) Then
                        Dim 선택된열 As DataGridViewSelectedRowCollection
                        Dim 열 As DataGridViewRow

                        선택된열 = DataGridView3.SelectedRows

                        For Each 열 In 선택된열
                            Try
                                전송data = "BC" & SendMemoList.Item(열.Index).MemoID & Chr(2) & SendMemoList.Item(열.Index).SenderID
                                Dim 위치 As Integer = 열.Index
                                DataGridView3.Rows.Remove(열)
                                If SendMemoList.Count > DataGridView3.Rows.Count Then
                                    SendMemoList.RaiseListChangedEvents = False
                                    SendMemoList.RemoveAt(위치)
                                    SendMemoList.RaiseListChangedEvents = True
                                End If

                                LabelSender.Text = ""
                                LabelReceiveTime.Text = ""
                                SenderLabel.Text = ""
                                ReceiveTimeLabel.Text = ""
                                RichTextBox.Text = ""

                                If SendMemoList.Count > 0 Then
                                    LabelInfo.Text = "보낸 쪽지함에 " & SendMemoList.Count & "개의 쪽지가 있습니다. 자세히 보려면 쪽지를 더블클릭하세요."
                                Else
                                    LabelInfo.Text = "보낸 쪽지함에 쪽지가 없습니다."
                                End If

                                Form_Main.Socket.SendData(전송data)
                                Application.DoEvents()
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                End If
            Case 4
                If DataGridView1.SelectedRows.Count > 0 Then
                    If ShowQuestionBox("코어 메신저", "선택한 대화 내용을 삭제합니다.", False) Then
                        Dim 선택된열 As DataGridViewSelectedRowCollection
                        Dim 열 As DataGridViewRow

                        선택된열 = DataGridView1.SelectedRows

                        For Each 열 In 선택된열
                            Try
                                전송data = "DC" & DialogList.Item(열.Index).DialogID
                                Dim 위치 As Integer = 열.Index
                                DataGridView1.Rows.Remove(열)
                                If DialogList.Count > DataGridView1.Rows.Count Then
                                    DialogList.RaiseListChangedEvents = False
                                    DialogList.RemoveAt(위치)
                                    DialogList.RaiseListChangedEvents = True
                                End If

                                LabelSender.Text = ""
                                LabelReceiveTime.Text = ""
                                SenderLabel.Text = ""
                                ReceiveTimeLabel.Text = ""
                                RichTextBox.Text = ""

                                If DataGridView1.Rows.Count > 0 Then
                                    LabelInfo.Text = "보관된 대화함에 " & DataGridView1.Rows.Count & "개의 대화가 있습니다."
                                Else
                                    LabelInfo.Text = "보관된 대화함에 대화가 없습니다."
                                End If

                                Form_Main.Socket.SendData(전송data)
                                Application.DoEvents()
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                End If
        End Select
    End Sub

    Private Sub Icon5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icon5.Click
        Try
            Dim 전송data As String

            ' Requests the details of a user with "AT" and a user ID; each view needs exactly one
            ' selected row.
            Select Case DisplayType
                Case 1
                    If DataGridView2.SelectedRows.Count <> 1 Then Exit Sub

                    전송data = "AT" & ReceiveMemoList(DataGridView2.SelectedRows(0).Index).SenderID

                    Form_Main.Socket.SendData(전송data)
                Case 2
                    If DataGridView3.SelectedRows.Count <> 1 Then Exit Sub

                    전송data = "AT" & SendMemoList(DataGridView3.SelectedRows(0).Index).SenderID

                    Form_Main.Socket.SendData(전송data)
                Case 4
                    If DataGridView1.SelectedRows.Count <> 1 Then Exit Sub

                    Dim 사용자 As String

                    ' DialogUserID holds participant IDs separated by Chr(3). One request is sent
                    ' per participant other than the user, and empty pieces are skipped. Example:
                    ' "me" Chr(3) "a" Chr(3) "b" sends "ATa" and then "ATb".
                    For Each 사용자 In Split(DialogList(DataGridView1.SelectedRows(0).Index).DialogUserID, Chr(3))
                        If 사용자.Length > 0 And 사용자 <> MyInfo.LoginID Then
                            전송data = "AT" & 사용자
                            Form_Main.Socket.SendData(전송data)
                        End If
                    Next
            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class
