Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Owner-draws every body cell of the conversation grid from DialogList, using the row index as
    ''' the list index: column 0 gets an icon, column 1 the user over the title, and column 2 the
    ''' date over its weekday name, right aligned. A row beyond the end of DialogList makes Item
    ''' throw inside the paint handler.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Header cells come with RowIndex -1; returning before e.Handled is set lets the grid draw
        ' its own headers.
        If e.RowIndex < 0 Then Return

        Dim g As Graphics = e.Graphics
        ' State is a flags value; masking with Selected keeps only that bit, and CBool turns any
        ' nonzero result into True.
        Dim SelectionFlag = CBool(e.State And DataGridViewElementStates.Selected)
        '선택되었을때 글자색
        Dim selectionForeColor As Color = Color.FromArgb(0, 0, 0)
        '선택되었을때 배경색
        Dim backgroudColor As Color = CType(IIf(SelectionFlag, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor), Color)
        Dim fnt As Font = New Font("굴림", 9)
        ' x, y and w give the padded inner area of the cell; h is a fixed line height of 12 plus
        ' the vertical padding, not taken from the cell height. With padding 2 on every side, h is
        ' 16, the first line starts at y + 5 and the second at y + h + 12 = y + 28.
        Dim x As Integer = e.CellBounds.Left + e.CellStyle.Padding.Left
        Dim y As Integer = e.CellBounds.Top + e.CellStyle.Padding.Top
        Dim w As Integer = e.CellBounds.Width - (e.CellStyle.Padding.Left + e.CellStyle.Padding.Right)
        Dim h As Integer = e.CellStyle.Padding.Top + e.CellStyle.Padding.Bottom + 12

        ' The whole cell is filled first because default painting is turned off below; without it
        ' the old pixels would show through.
        Using backBrush As New SolidBrush(backgroudColor)
            g.FillRectangle(backBrush, e.CellBounds)
        End Using
        Select Case e.ColumnIndex
            Case 0
                Using image1 As Bitmap = ImageList1.Images(3)
                    ' Pure white pixels become transparent so the icon takes on the selected or normal
                    ' background behind it.
                    image1.MakeTransparent(Color.FromArgb(255, 255, 255))
                    g.DrawImage(image1, (x + 4), (y + 4), 16, 16)
                End Using
            Case 1
                If SelectionFlag Then
                    ' EndEllipsis cuts text that is wider than w and adds an ellipsis;
                    ' PreserveGraphicsClipping keeps the drawing inside the clip region the grid
                    ' set for this cell.
                    TextRenderer.DrawText(e.Graphics, DialogList.Item(e.RowIndex).DialogUser, fnt, New Rectangle(x, y + 5, w, h), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, DialogList.Item(e.RowIndex).DialogTitle, fnt, New Rectangle(x, y + h + 12, w, h), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, DialogList.Item(e.RowIndex).DialogUser, fnt, New Rectangle(x, y + 5, w, h), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, DialogList.Item(e.RowIndex).DialogTitle, fnt, New Rectangle(x, y + h + 12, w, h), Color.Gray, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                End If
            Case 2
                ' Takes the first 8 characters of the stored value, turns them into a number with
                ' Val and lets the mask insert dashes, so 12345678 becomes "1234-56-78"; the
                ' result is then converted to Date implicitly, and text that does not form a valid
                ' date makes that conversion throw.
                Dim DialogDate As Date = Format(Val(Mid(DialogList.Item(e.RowIndex).DialogDate, 1, 8)), "0000-00-00")
                If SelectionFlag Then
                    ' The top line shows the dashed date and the bottom line the weekday name from
                    ' the "dddd" pattern; the trailing space keeps right-aligned text off the
                    ' cell's right edge.
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(DialogList.Item(e.RowIndex).DialogDate, 1, 8)), "0000-00-00") & " ", fnt, New Rectangle(x, y + 5, w, h), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format((DialogDate), "dddd") & " ", fnt, New Rectangle(x, y + h + 12, w, h), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(DialogList.Item(e.RowIndex).DialogDate, 1, 8)), "0000-00-00") & " ", fnt, New Rectangle(x, y + 5, w, h), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format((DialogDate), "dddd") & " ", fnt, New Rectangle(x, y + h + 12, w, h), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                End If
        End Select
        fnt.Dispose()
        ' Marks the cell as drawn so the grid skips its own painting and keeps what was drawn
        ' above.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Paints the received memo grid from ReceiveMemoList with the same layout and line math as the
    ''' conversation grid, but column 0 shows an icon only for rows whose ReadCheck is 0.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting
        If e.RowIndex < 0 Then Return
        Dim g As Graphics = e.Graphics
        Dim SelectionFlag = CBool(e.State And DataGridViewElementStates.Selected)
        '선택되었을때 글자색
        Dim selectionForeColor As Color = Color.FromArgb(0, 0, 0)
        '선택되었을때 배경색
        Dim backgroudColor As Color = CType(IIf(SelectionFlag, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor), Color)
        Dim fnt As Font = New Font("굴림", 9)
        Dim x As Integer = e.CellBounds.Left + e.CellStyle.Padding.Left
        Dim y As Integer = e.CellBounds.Top + e.CellStyle.Padding.Top
        Dim w As Integer = e.CellBounds.Width - (e.CellStyle.Padding.Left + e.CellStyle.Padding.Right)
        Dim h As Integer = e.CellStyle.Padding.Top + e.CellStyle.Padding.Bottom + 12

        Using backBrush As New SolidBrush(backgroudColor)
            g.FillRectangle(backBrush, e.CellBounds)
        End Using
        Select Case e.ColumnIndex
            Case 0
                ' Rows with any other ReadCheck value get only the background fill in column 0, so
                ' the icon marks ReadCheck 0 rows alone.
                If ReceiveMemoList.Item(e.RowIndex).ReadCheck = 0 Then
                    Using image1 As Bitmap = CType(If(ReceiveMemoList.Item(e.RowIndex).ReadCheck = 0, ImageList1.Images(4), ImageList1.Images(5)), Bitmap)
                        image1.MakeTransparent(Color.FromArgb(255, 255, 255))
                        ' Drawn at 18 by 18 pixels, 4 pixels in from the padded corner.
                        g.DrawImage(image1, (x + 4), (y + 4), 18, 18)
                    End Using
                End If
            Case 1
                ' Selected rows draw the sender and title in white; other rows draw the sender in
                ' black and the title in gray.
                If SelectionFlag Then
                    TextRenderer.DrawText(e.Graphics, ReceiveMemoList.Item(e.RowIndex).Sender, fnt, New Rectangle(x, y + 5, w, h), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, ReceiveMemoList.Item(e.RowIndex).MemoTitle, fnt, New Rectangle(x, y + h + 12, w, h), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    If ReceiveMemoList.Item(e.RowIndex).ReadCheck = 0 Then
                        TextRenderer.DrawText(e.Graphics, ReceiveMemoList.Item(e.RowIndex).Sender, fnt, New Rectangle(x, y + 5, w, h), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    Else
                        TextRenderer.DrawText(e.Graphics, ReceiveMemoList.Item(e.RowIndex).Sender, fnt, New Rectangle(x, y + 5, w, h), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    End If
                    TextRenderer.DrawText(e.Graphics, ReceiveMemoList.Item(e.RowIndex).MemoTitle, fnt, New Rectangle(x, y + h + 12, w, h), Color.Gray, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                End If
            Case 2
                ' Same conversion as in the conversation grid: the first 8 characters of
                ' ReceiveTime, formatted with dashes, then made a Date for the weekday line.
                Dim ReceiveTime As Date = Format(Val(Mid(ReceiveMemoList.Item(e.RowIndex).ReceiveTime, 1, 8)), "0000-00-00")
                If SelectionFlag Then
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(ReceiveMemoList.Item(e.RowIndex).ReceiveTime, 1, 8)), "0000-00-00") & " ", fnt, New Rectangle(x, y + 5, w, h), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format((ReceiveTime), "dddd") & " ", fnt, New Rectangle(x, y + h + 12, w, h), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(ReceiveMemoList.Item(e.RowIndex).ReceiveTime, 1, 8)), "0000-00-00") & " ", fnt, New Rectangle(x, y + 5, w, h), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format((ReceiveTime), "dddd") & " ", fnt, New Rectangle(x, y + h + 12, w, h), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                End If
        End Select
        fnt.Dispose()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Paints the sent memo grid from SendMemoList with the same layout, icon rule and colors as
    ''' the received memo grid, reading its Sender, MemoTitle and ReceiveTime fields.
    ''' </summary>
    Private Sub DataGridView3_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView3.CellPainting
        If e.RowIndex < 0 Then Return
        Dim g As Graphics = e.Graphics
        Dim SelectionFlag = CBool(e.State And DataGridViewElementStates.Selected)
        '선택되었을때 글자색
        Dim selectionForeColor As Color = Color.FromArgb(0, 0, 0)
        '선택되었을때 배경색
        Dim backgroudColor As Color = CType(IIf(SelectionFlag, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor), Color)
        Dim fnt As Font = New Font("굴림", 9)
        Dim x As Integer = e.CellBounds.Left + e.CellStyle.Padding.Left
        Dim y As Integer = e.CellBounds.Top + e.CellStyle.Padding.Top
        Dim w As Integer = e.CellBounds.Width - (e.CellStyle.Padding.Left + e.CellStyle.Padding.Right)
        Dim h As Integer = e.CellStyle.Padding.Top + e.CellStyle.Padding.Bottom + 12

        Using backBrush As New SolidBrush(backgroudColor)
            g.FillRectangle(backBrush, e.CellBounds)
        End Using
        Select Case e.ColumnIndex
            Case 0
                If SendMemoList.Item(e.RowIndex).ReadCheck = 0 Then
                    Using image1 As Bitmap = CType(If(SendMemoList.Item(e.RowIndex).ReadCheck = 0, ImageList1.Images(4), ImageList1.Images(5)), Bitmap)
                        image1.MakeTransparent(Color.FromArgb(255, 255, 255))
                        g.DrawImage(image1, (x + 4), (y + 4), 18, 18)
                    End Using
                End If
            Case 1
                If SelectionFlag Then
                    TextRenderer.DrawText(e.Graphics, SendMemoList.Item(e.RowIndex).Sender, fnt, New Rectangle(x, y + 5, w, h), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, SendMemoList.Item(e.RowIndex).MemoTitle, fnt, New Rectangle(x, y + h + 12, w, h), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    If SendMemoList.Item(e.RowIndex).ReadCheck = 0 Then
                        TextRenderer.DrawText(e.Graphics, SendMemoList.Item(e.RowIndex).Sender, fnt, New Rectangle(x, y + 5, w, h), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    Else
                        TextRenderer.DrawText(e.Graphics, SendMemoList.Item(e.RowIndex).Sender, fnt, New Rectangle(x, y + 5, w, h), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                    End If
                    TextRenderer.DrawText(e.Graphics, SendMemoList.Item(e.RowIndex).MemoTitle, fnt, New Rectangle(x, y + h + 12, w, h), Color.Gray, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                End If
            Case 2
                Dim ReceiveTime As Date = Format(Val(Mid(SendMemoList.Item(e.RowIndex).ReceiveTime, 1, 8)), "0000-00-00")
                If SelectionFlag Then
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(SendMemoList.Item(e.RowIndex).ReceiveTime, 1, 8)), "0000-00-00") & " ", fnt, New Rectangle(x, y + 5, w, h), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format((ReceiveTime), "dddd") & " ", fnt, New Rectangle(x, y + h + 12, w, h), Color.White, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, Format(Val(Mid(SendMemoList.Item(e.RowIndex).ReceiveTime, 1, 8)), "0000-00-00") & " ", fnt, New Rectangle(x, y + 5, w, h), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                    TextRenderer.DrawText(e.Graphics, Format((ReceiveTime), "dddd") & " ", fnt, New Rectangle(x, y + h + 12, w, h), Color.Gray, TextFormatFlags.Right Or TextFormatFlags.PreserveGraphicsClipping)
                End If
        End Select
        fnt.Dispose()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Opens the received memo for the current row: if a window with the same MemoGuid is already
    ''' in MemoReceiveList it is restored and brought forward, otherwise a new Form_MemoReceive is
    ''' filled from the MemoInfoType entry and shown without blocking.
    ''' </summary>
    Private Sub DataGridView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseDoubleClick
        Dim ReceiveFile As String()
        Dim Owner As Form = Nothing
        Dim MemoReceiveForm As Form_MemoReceive
        Dim MemoInfo As MemoInfoType
        Try
            ' An empty list ends here before any index is read.
            If ReceiveMemoList.Count = 0 Then Exit Sub
            ' Uses the grid's CurrentRow, not the point that was clicked; a missing current row
            ' throws and ends in the Catch below.
            MemoInfo = ReceiveMemoList(DataGridView2.CurrentRow.Index)
            If MemoInfo.MemoData.Length = 0 Then Exit Sub
            ' Matching on MemoGuid against MemoID means one window per memo; a match is restored
            ' from minimized and raised instead of opening a second copy.
            For Each MemoReceiveForm In MemoReceiveList
                If MemoReceiveForm.MemoGuid = MemoInfo.MemoID Then
                    MemoReceiveForm.WindowState = FormWindowState.Normal
                    MemoReceiveForm.Show()
                    MemoReceiveForm.BringToFront()
                    Exit Sub
                End If
            Next
            ' FileName holds pairs split by Chr(3): even positions are shown as list items and the
            ' following odd position is stored as that item's Tag.
            ReceiveFile = Split(MemoInfo.FileName, Chr(3))
            Dim ReceiveUser As UserInfoType
            MemoReceiveForm = New Form_MemoReceive
            With MemoReceiveForm
                .Text = "받은 쪽지"
                .MemoGuid = MemoInfo.MemoID
                .SenderID = MemoInfo.SenderID
                ' The sender label reads "[Position] LoginName" from the user record looked up by
                ' SenderID.
                ReceiveUser = GetUserInfo(MemoInfo.SenderID)
                .SenderIDLabel.Text = "[" & ReceiveUser.Position & "] " & ReceiveUser.LoginName
                ' Val turns the digit string into a number and the mask places literal text
                ' between digit groups of 4, 2, 2, 2, 2 and 2, so a 14-digit value fills every
                ' slot.
                .ReceiveTimeLabel.Text = Format(Val(MemoInfo.ReceiveTime), "0000년00월00일 00시00분00초")
                .MemoFont = MemoInfo.FontInfo
                .MemoColor = MemoInfo.FontColor
                .RichTextBox.Font = .MemoFont
                .RichTextBox.ForeColor = .MemoColor
                .RichTextBox.Rtf = MemoInfo.MemoData
                ' The text length is zero-padded to four digits against 4000, so 57 characters
                ' show as "0057/4000".
                .Label_Info.Text = Format(.RichTextBox.TextLength, "0000") & "/4000"
                Dim MyListItem As ListViewItem
                ' The loop stops at UBound - 1 so i + 1 stays in range. Two pairs plus a trailing
                ' separator give 5 parts, UBound 4, and i runs 0 and 2; an empty FileName gives
                ' one part, UBound 0, and the loop does not run.
                For i = 0 To UBound(ReceiveFile) - 1 Step 2
                    MyListItem = .ListView.Items.Add(ReceiveFile(i), 0)
                    MyListItem.Tag = ReceiveFile(i + 1)
                Next
                ' Passes the memo's ReadCheck value on to the opened window.
                .ReadCheck = MemoInfo.ReadCheck
            End With
            MemoReceiveForm.WindowState = FormWindowState.Normal
            MemoReceiveForm.Show()
            MemoReceiveForm.BringToFront()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Opens the sent memo for the current row in a Form_MemoSend, reusing a window from
    ''' MemoSendList whose MemoGuID matches. Otherwise it fills a new one the same way as for
    ''' received memos and then turns off its editing controls, so the compose form serves as a
    ''' view-only window.
    ''' </summary>
    Private Sub DataGridView3_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView3.MouseDoubleClick
        Dim ReceiveFile As String()
        Dim Owner As Form = Nothing
        Dim MemoSendForm As Form_MemoSend
        Dim MemoInfo As MemoInfoType
        Try
            If SendMemoList.Count = 0 Then Exit Sub
            MemoInfo = SendMemoList(DataGridView3.CurrentRow.Index)
            If MemoInfo.MemoData.Length = 0 Then Exit Sub
            For Each MemoSendForm In MemoSendList
                If MemoSendForm.MemoGuID = MemoInfo.MemoID Then
                    MemoSendForm.WindowState = FormWindowState.Normal
                    MemoSendForm.Show()
                    MemoSendForm.BringToFront()
                    Exit Sub
                End If
            Next
            ReceiveFile = Split(MemoInfo.FileName, Chr(3))
            Dim ReceiveUser As UserInfoType
            MemoSendForm = New Form_MemoSend
            With MemoSendForm
                .Text = "보낸 쪽지"
                .Label_Title.Text = "보낸 쪽지"
                .MemoGuID = MemoInfo.MemoID
                ' The recipient list is the SenderID string split on Chr(3), the same separator
                ' used for the file pairs.
                .MemoUserList = Split(MemoInfo.SenderID, Chr(3))
                ReceiveUser = GetUserInfo(MemoInfo.SenderID)
                .SenderIDLabel.Text = "[" & ReceiveUser.Position & "] " & ReceiveUser.LoginName
                .RichTextBox.Font = MemoInfo.FontInfo
                .RichTextBox.ForeColor = MemoInfo.FontColor
                .RichTextBox.Rtf = MemoInfo.MemoData
                Dim MyListItem As ListViewItem
                For i = 0 To UBound(ReceiveFile) - 1 Step 2
                    MyListItem = .ListView.Items.Add(ReceiveFile(i), 0)
                    MyListItem.Tag = ReceiveFile(i + 1)
                Next
                ' The flag, the removed context menu and the disabled controls together keep the
                ' shown memo from being edited or sent again.
                .ReadOnlyFlag = True
                .ContextMenuStrip = Nothing
                .LinkLabel_ReceiveUser.Enabled = False
                .PictureBox_ReceiveUser.Enabled = False
                .RichTextBox.ReadOnly = True
                .Icon1.Enabled = False
                .Icon2.Enabled = False
                .Icon3.Enabled = False
                .ReceiveCheck.Enabled = False
                .LinkLabel1.Enabled = False
                .LinkLabel2.Enabled = False
                .LinkLabel3.Enabled = False
                ' Shows the same zero-padded "nnnn/4000" length counter as the received memo
                ' window, here in Label_CurrentSize.
                .Label_CurrentSize.Text = Format(.RichTextBox.TextLength, "0000") & "/4000"
            End With
            MemoSendForm.WindowState = FormWindowState.Normal
            MemoSendForm.Show()
            MemoSendForm.BringToFront()
        Catch

        End Try
    End Sub

End Class
