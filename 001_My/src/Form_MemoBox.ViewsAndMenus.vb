Option Explicit On

Imports System.Net.Sockets

Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highlights every row in the current grid whose chosen field contains the trimmed search
    ''' text. Blank input does nothing, and views 0 and 3 have no grid to search. InStr returns the
    ''' 1-based position or 0, so a match anywhere in the field counts. Setting Selected does not
    ''' move CurrentRow, so the content panel keeps showing the row that was current before.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        Dim SearchValue As String = Trim(SearchText.Text)
        If SearchValue.Length = 0 Then Exit Sub

        Select Case DisplayType
            Case 1

                ' Earlier highlights are cleared first, so each search shows only its own matches.
                DataGridView2.ClearSelection()
                DataGridView2.Refresh()
                For i As Integer = 0 To ReceiveMemoList.Count - 1
                    Dim TempInfo As MemoInfoType = CType(ReceiveMemoList(i), MemoInfoType)
                    ' For example, with index 0 and the query abc, every row whose Sender contains
                    ' abc is selected and titles are ignored.
                    If ComboBox.SelectedIndex = 0 Then
                        If InStr(TempInfo.Sender, SearchValue) > 0 Then DataGridView2.Rows(i).Selected = True
                    Else
                        If InStr(TempInfo.MemoTitle, SearchValue) > 0 Then DataGridView2.Rows(i).Selected = True
                    End If
                Next

            Case 2
                DataGridView3.ClearSelection()
                DataGridView3.Refresh()
                For i As Integer = 0 To SendMemoList.Count - 1
                    Dim TempInfo As MemoInfoType = CType(SendMemoList(i), MemoInfoType)
                    If ComboBox.SelectedIndex = 0 Then
                        If InStr(TempInfo.Sender, SearchValue) > 0 Then DataGridView3.Rows(i).Selected = True
                    Else
                        If InStr(TempInfo.MemoTitle, SearchValue) > 0 Then DataGridView3.Rows(i).Selected = True
                    End If
                Next

            Case 4
                DataGridView1.ClearSelection()
                DataGridView1.Refresh()
                For i As Integer = 0 To DialogList.Count - 1
                    Dim TempInfo As DialogBoxType = CType(DialogList(i), DialogBoxType)
                    ' Here the order is reversed from the note views: index 1 searches
                    ' DialogTitle, and every other index, including the default 0, searches
                    ' DialogUser.
                    If UserComboBox.SelectedIndex = 1 Then
                        If InStr(TempInfo.DialogTitle, SearchValue) > 0 Then DataGridView1.Rows(i).Selected = True
                    Else
                        If InStr(TempInfo.DialogUser, SearchValue) > 0 Then DataGridView1.Rows(i).Selected = True
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus and on click lets a new query replace the old one as soon as
    ''' the user types.
    ''' </summary>
    Private Sub SearchText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchText.GotFocus
        SearchText.SelectionStart = 0
        SearchText.SelectionLength = SearchText.Text.Length
    End Sub

    Private Sub SearchText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchText.KeyDown
        ' Enter runs the same search as the button.
        If e.KeyCode = Keys.Enter Then SearchButton_Click(sender, e)
    End Sub

    Private Sub SearchText_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SearchText.MouseClick
        SearchText.SelectionStart = 0
        SearchText.SelectionLength = SearchText.Text.Length
    End Sub

    ''' <summary>
    ''' Enter on the selected node switches views exactly as a mouse click does. The two handlers
    ''' repeat the same per-node code, so they must be changed together.
    ''' </summary>
    Private Sub TreeView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim TempNode As TreeNode = TreeView.SelectedNode
            Dim SendString As String
            If TempNode IsNot Nothing Then
                Select Case TempNode.Text
                    Case "쪽지함"
                        ' The two top-level nodes only record their DisplayType. Captions, grids
                        ' and the detail panel stay as they were.
                        DisplayType = 0

                    Case "받은 쪽지함"
                        Label1.Text = "보낸 사람"
                        Label2.Text = "받은 일자"
                        DataGridView1.Visible = False
                        DataGridView2.Visible = True
                        DataGridView3.Visible = False
                        ' Setting the index raises ComboBox_SelectedIndexChanged when the index
                        ' actually changes. That handler clears the selection in the grid of the
                        ' view still recorded in DisplayType, because DisplayType is updated only
                        ' at the end of this case.
                        ComboBox.SelectedIndex = 0
                        ComboBox.Visible = True
                        UserComboBox.Visible = False
                        ' Only on a real switch are the detail panel, the search box and the grid
                        ' emptied, the tree disabled, and BA sent through Form_Main.Socket. This
                        ' method never re-enables the tree.
                        If DisplayType <> 1 Then
                            LabelSender.Text = ""
                            LabelReceiveTime.Text = ""
                            SenderLabel.Text = ""
                            ReceiveTimeLabel.Text = ""
                            RichTextBox.Text = ""
                            SearchText.Text = ""
                            DataGridView2.Rows.Clear()
                            TreeView.Enabled = False
                            SendString = "BA"
                            Form_Main.Socket.SendData(SendString)
                        End If
                        ' Assigned after the check above, so the comparison sees the view that was
                        ' showing before.
                        DisplayType = 1


                    Case "보낸 쪽지함"
                        Label1.Text = "받는 사람"
                        Label2.Text = "보낸 일자"
                        DataGridView1.Visible = False
                        DataGridView2.Visible = False
                        DataGridView3.Visible = True
                        ComboBox.SelectedIndex = 0
                        ComboBox.Visible = True
                        UserComboBox.Visible = False
                        ' Same switch logic for sent notes, which request their list with BB.
                        If DisplayType <> 2 Then
                            LabelSender.Text = ""
                            LabelReceiveTime.Text = ""
                            SenderLabel.Text = ""
                            ReceiveTimeLabel.Text = ""
                            RichTextBox.Text = ""
                            SearchText.Text = ""
                            DataGridView3.Rows.Clear()
                            TreeView.Enabled = False
                            SendString = "BB"
                            Form_Main.Socket.SendData(SendString)
                        End If
                        DisplayType = 2

                    Case "대화함"
                        DisplayType = 3

                    Case "보관된 대화함"
                        Label1.Text = "대화 상대"
                        Label2.Text = "대화 일자"
                        DataGridView1.Visible = True
                        DataGridView2.Visible = False
                        DataGridView3.Visible = False
                        ComboBox.Visible = False
                        UserComboBox.SelectedIndex = 0
                        UserComboBox.Visible = True
                        ' Same switch logic for archived chats, which request their list with DB
                        ' and search through UserComboBox instead of ComboBox.
                        If DisplayType <> 4 Then
                            LabelSender.Text = ""
                            LabelReceiveTime.Text = ""
                            SenderLabel.Text = ""
                            ReceiveTimeLabel.Text = ""
                            RichTextBox.Text = ""
                            SearchText.Text = ""
                            DataGridView1.Rows.Clear()
                            TreeView.Enabled = False
                            SendString = "DB"
                            Form_Main.Socket.SendData(SendString)
                        End If
                        DisplayType = 4

                End Select

            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds the node under the mouse point. A click on empty tree space gives Nothing and changes
    ''' nothing. The per-node code repeats TreeView_KeyDown.
    ''' </summary>
    Private Sub TreeView_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView.MouseClick

        Dim TempNode As TreeNode = TreeView.GetNodeAt(e.X, e.Y)
        Dim SendString As String
        If TempNode IsNot Nothing Then

            Select Case TempNode.Text
                Case "쪽지함"
                    DisplayType = 0

                Case "받은 쪽지함"
                    Label1.Text = "보낸 사람"
                    Label2.Text = "받은 일자"
                    DataGridView1.Visible = False
                    DataGridView2.Visible = True
                    DataGridView3.Visible = False
                    ComboBox.SelectedIndex = 0
                    ComboBox.Visible = True
                    UserComboBox.Visible = False

                    If DisplayType <> 1 Then
                        LabelSender.Text = ""
                        LabelReceiveTime.Text = ""
                        SenderLabel.Text = ""
                        ReceiveTimeLabel.Text = ""
                        RichTextBox.Text = ""
                        SearchText.Text = ""
                        DataGridView2.Rows.Clear()
                        TreeView.Enabled = False
                        SendString = "BA"
                        Form_Main.Socket.SendData(SendString)
                    End If
                    DisplayType = 1


                Case "보낸 쪽지함"
                    Label1.Text = "받는 사람"
                    Label2.Text = "보낸 일자"
                    DataGridView1.Visible = False
                    DataGridView2.Visible = False
                    DataGridView3.Visible = True
                    ComboBox.SelectedIndex = 0
                    ComboBox.Visible = True
                    UserComboBox.Visible = False
                    If DisplayType <> 2 Then
                        LabelSender.Text = ""
                        LabelReceiveTime.Text = ""
                        SenderLabel.Text = ""
                        ReceiveTimeLabel.Text = ""
                        RichTextBox.Text = ""
                        SearchText.Text = ""
                        DataGridView3.Rows.Clear()
                        TreeView.Enabled = False
                        SendString = "BB"
                        Form_Main.Socket.SendData(SendString)
                    End If
                    DisplayType = 2

                Case "대화함"
                    DisplayType = 3

                Case "보관된 대화함"
                    Label1.Text = "대화 상대"
                    Label2.Text = "대화 일자"
                    DataGridView1.Visible = True
                    DataGridView2.Visible = False
                    DataGridView3.Visible = False
                    ComboBox.Visible = False
                    ' Resetting UserComboBox to 0 raises its handler, which clears DataGridView1's
                    ' selection when the index changes.
                    UserComboBox.SelectedIndex = 0
                    UserComboBox.Visible = True
                    If DisplayType <> 4 Then
                        LabelSender.Text = ""
                        LabelReceiveTime.Text = ""
                        SenderLabel.Text = ""
                        ReceiveTimeLabel.Text = ""
                        RichTextBox.Text = ""
                        SearchText.Text = ""
                        DataGridView1.Rows.Clear()
                        TreeView.Enabled = False
                        SendString = "DB"
                        Form_Main.Socket.SendData(SendString)
                    End If
                    DisplayType = 4
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Changing the search field drops the highlights made with the previous field.
    ''' </summary>
    Private Sub UserComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserComboBox.SelectedIndexChanged
        DataGridView1.ClearSelection()
    End Sub

    Private Sub RichTextBox_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox.LinkClicked
        Try
            Dim LinkUri As Uri = Nothing
            If Not Uri.TryCreate(e.LinkText, UriKind.Absolute, LinkUri) Then
                If Not Uri.TryCreate("http://" & e.LinkText, UriKind.Absolute, LinkUri) Then Exit Sub
            End If
            ' Only http, https, ftp and mailto links are launched. Other schemes, such as file,
            ' are dropped without any message.
            If LinkUri.Scheme = Uri.UriSchemeHttp OrElse LinkUri.Scheme = Uri.UriSchemeHttps OrElse _
               LinkUri.Scheme = Uri.UriSchemeFtp OrElse LinkUri.Scheme = Uri.UriSchemeMailto Then
                System.Diagnostics.Process.Start(LinkUri.AbsoluteUri)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the title toggles maximize through the same routine as the maximize button.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub
    Private Sub Label_Title_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        ' While the left button is held, the window handle is passed to ControlDrag.
        If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub
    Private Sub PictureBox_Title_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub


    ''' <summary>
    ''' The close button switches among three images: 닫기3 while pressed, 닫기2 on hover and 닫기1 at
    ''' rest. Releasing the button also closes the form.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub
    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub
    Private Sub PictureBox_Close_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dragging the resize grip with the left button passes the window handle to ControlResize.
    ''' </summary>
    Private Sub PictureBoxResize_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxResize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then ControlResize(Me.Handle)
    End Sub

    ''' <summary>
    ''' The minimize button uses the same three-image scheme, and releasing it minimizes the window.
    ''' </summary>
    Private Sub PictureBox_Min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub
    Private Sub PictureBox_Min_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub
    Private Sub PictureBox_Min_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub
    Private Sub PictureBox_Min_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp
        PictureBox_Min.Image = Resource_Messenger.최소화1
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' While WindowFormState is True the maximize button shows the 이전크기 images, otherwise the 최대화
    ''' images. The numbering is the same: 3 pressed, 2 hover, 1 at rest.
    ''' </summary>
    Private Sub PictureBox_Max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub
    Private Sub PictureBox_Max_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    ''' <summary>
    ''' Clears highlights in the note grid of the current view. Views 0, 3 and 4 are left alone.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox.SelectedIndexChanged
        Select Case DisplayType
            Case 1
                DataGridView2.ClearSelection()
            Case 2
                DataGridView3.ClearSelection()
        End Select
    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub
    ''' <summary>
    ''' Toggles between maximized and normal. Order matters because setting WindowState raises
    ''' Resize at once. When maximizing, the flag is still False at that moment, so the Resize
    ''' handler leaves it alone and the flag becomes True afterwards; setting it first would let
    ''' Resize clear it straight away. When restoring, Resize has already cleared the flag and the
    ''' image, and this branch repeats that.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp
        If WindowFormState = True Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal

            WindowFormState = False
        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized

            WindowFormState = True
        End If
    End Sub

    ''' <summary>
    ''' A resize back to the normal state while the flag is True counts as leaving the maximized
    ''' state. Minimizing a window that the button maximized keeps the flag, so it is still set
    ''' when the window is restored.
    ''' </summary>
    Private Sub Form_MemoBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowFormState = True AndAlso WindowState = FormWindowState.Normal Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            ToolTip1.SetToolTip(PictureBox_Max, "크게")
        End If
    End Sub

    ''' <summary>
    ''' The five link labels and the matching menu items all forward to Icon1_Click through
    ''' Icon5_Click, so each action has one implementation.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Icon1_Click(sender, e)
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Icon2_Click(sender, e)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Icon3_Click(sender, e)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Icon4_Click(sender, e)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Icon5_Click(sender, e)
    End Sub
    Private Sub MenuItem_새쪽지보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_새쪽지보내기.Click
        Icon1_Click(sender, e)
    End Sub
    Private Sub MenuItem_받은쪽지회신_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_받은쪽지회신.Click
        Icon2_Click(sender, e)
    End Sub

    Private Sub MenuItem_받은쪽지전달_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_받은쪽지전달.Click
        Icon3_Click(sender, e)
    End Sub

    Private Sub MenuItem_선택쪽지삭제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_선택쪽지삭제.Click
        Icon4_Click(sender, e)
    End Sub

    Private Sub MenuItem_닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_닫기.Click
        Me.Close()
    End Sub
    Private Sub MenuItem_상대방프로필보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_상대방프로필보기.Click
        Icon5_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Flips the check mark and applies the new state both to TopMost and through SetAlwaysOnTop.
    ''' </summary>
    Private Sub MenuItem_항상위_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_항상위.Click
        MenuItem_항상위.Checked = Not MenuItem_항상위.Checked
        If MenuItem_항상위.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        SetAlwaysOnTop(MenuItem_항상위.Checked)
    End Sub

    Private Sub MenuItem_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_환경설정.Click
        ' Opens the settings form only when it is not already showing. It opens on the first tab,
        ' as a modal dialog owned by this window.
        If Form_Setting.Visible = False Then
            Form_Setting.TabControl1.SelectTab(0)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub
    Private Sub MenuItem_홈페이지가기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_홈페이지가기.Click
        ' Opens CompanyWebSite through the shell; a failure to launch is ignored.
        Try
            System.Diagnostics.Process.Start(CompanyWebSite)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Fills the panel white and draws a 1-pixel border in RGB 213, 223, 229. Drawing uses a
    ''' Graphics object from CreateGraphics rather than e.Graphics, and that object is disposed
    ''' afterwards.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim g As Graphics
        g = Panel1.CreateGraphics

        g.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(g, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub
    ''' <summary>
    ''' The same drawing runs on resize so that the border follows the new size.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Dim g As Graphics
        g = Panel1.CreateGraphics

        g.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(g, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        g.Dispose()
    End Sub

    ''' <summary>
    ''' Double-clicking the window icon closes the form, just as the close button does.
    ''' </summary>
    Private Sub PictureBox_Icon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub


    ''' <summary>
    ''' Delete in any of the three grids runs the same Icon4_Click action as its menu item and link
    ''' label.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Delete Then Icon4_Click(sender, e)
    End Sub
    Private Sub DataGridView2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        If e.KeyCode = Keys.Delete Then Icon4_Click(sender, e)
    End Sub
    Private Sub DataGridView3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView3.KeyDown
        If e.KeyCode = Keys.Delete Then Icon4_Click(sender, e)
    End Sub


    ''' <summary>
    ''' After the default row painting, a light gray outline is drawn around each row's bounds, so
    ''' every row gets a visible box.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        e.Graphics.DrawRectangle(Pens.LightGray, e.RowBounds)
    End Sub
    Private Sub DataGridView2_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView2.RowPostPaint
        e.Graphics.DrawRectangle(Pens.LightGray, e.RowBounds)
    End Sub
    Private Sub DataGridView3_RowPostPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView3.RowPostPaint
        e.Graphics.DrawRectangle(Pens.LightGray, e.RowBounds)
    End Sub


    ''' <summary>
    ''' Shows the current chat's partner, date and RTF content. An empty DialogList exits early. Any
    ''' other failure, such as no current row, is swallowed and leaves the panel as it was.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        If DialogList.Count = 0 Then Exit Sub

        Try
            Dim TempInfo As DialogBoxType = DialogList.Item(CInt(DataGridView1.CurrentRow.Index))
            LabelSender.Text = "대화상대"
            LabelReceiveTime.Text = "대화일자"
            SenderLabel.Text = TempInfo.DialogUser
            ' The date text is read as a number and its 14 digits are split into year, month, day,
            ' hour, minute and second. For example, 12345678901234 shows as 1234년56월78일 90시12분34초,
            ' and 123 is zero-padded to 0000년00월00일 00시01분23초. Text with no leading digits gives
            ' all zeros.
            ReceiveTimeLabel.Text = Format(Val(TempInfo.DialogDate), "0000년00월00일 00시00분00초")

            ' Content already held in the record is shown directly. Otherwise the chat is
            ' requested with BN plus DialogID, and this method shows no new content for it.
            If TempInfo.DialogData.Length > 0 Then
                RichTextBox.Rtf = TempInfo.DialogData
            Else
                Form_Main.Socket.SendData("BN" & TempInfo.DialogID)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shows the current received note's sender, date and content, and reports the note as read. An
    ''' empty list or no current row exits before any lookup.
    ''' </summary>
    Private Sub DataGridView2_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView2.SelectionChanged
        If ReceiveMemoList.Count = 0 Then Exit Sub
        If DataGridView2.CurrentRow Is Nothing Then Exit Sub
        Dim RV As String

        Dim TempInfo As MemoInfoType = ReceiveMemoList(DataGridView2.CurrentRow.Index)
        Try
            LabelSender.Text = "보낸사람"
            LabelReceiveTime.Text = "받은일자"
            SenderLabel.Text = TempInfo.Sender
            ReceiveTimeLabel.Text = Format(Val(TempInfo.ReceiveTime), "0000년00월00일 00시00분00초")

            RichTextBox.Font = TempInfo.FontInfo
            RichTextBox.ForeColor = TempInfo.FontColor

            ' Content held in the record is loaded as RTF. Otherwise the note is requested with BL
            ' plus MemoID.
            If TempInfo.MemoData.Length > 0 Then
                RichTextBox.Rtf = TempInfo.MemoData
            Else
                Form_Main.Socket.SendData("BL" & TempInfo.MemoID)
            End If

            ' The read report goes out once: an unread record (ReadCheck 0) sends AW plus MemoID,
            ' then ReadCheck 1 is stored back at the same list index. Selecting the note again
            ' therefore sends nothing.
            If TempInfo.ReadCheck = 0 Then
                RV = "AW" & TempInfo.MemoID
                Form_Main.Socket.SendData(RV)
                TempInfo.ReadCheck = 1
                ReceiveMemoList(DataGridView2.CurrentRow.Index) = TempInfo
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Works like DataGridView2_SelectionChanged for sent notes: it fills the same panel, requests
    ''' missing content with BM plus MemoID and sends no read report.
    ''' </summary>
    Private Sub DataGridView3_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView3.SelectionChanged
        If SendMemoList.Count = 0 Then Exit Sub
        If DataGridView3.CurrentRow Is Nothing Then Exit Sub

        Dim TempInfo As MemoInfoType = SendMemoList(CInt(DataGridView3.CurrentRow.Index))
        Try
            LabelSender.Text = "받는사람"
            LabelReceiveTime.Text = "보낸일자"
            SenderLabel.Text = TempInfo.Sender
            ReceiveTimeLabel.Text = Format(Val(TempInfo.ReceiveTime), "0000년00월00일 00시00분00초")

            RichTextBox.Font = TempInfo.FontInfo
            RichTextBox.ForeColor = TempInfo.FontColor

            If TempInfo.MemoData.Length > 0 Then
                RichTextBox.Rtf = TempInfo.MemoData
            Else
                Form_Main.Socket.SendData("BM" & TempInfo.MemoID)
            End If
        Catch
        End Try

    End Sub

End Class
