Partial Public Class Form_Setting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every edit handler in this class does the same thing: it enables all six apply buttons,
    ''' whichever group the changed control belongs to. A change never disables them, so putting a
    ''' value back by hand still leaves the buttons on.
    ''' </summary>
    Private Sub AlarmWaveEffect_CheckedChanged(sender As Object, e As EventArgs) Handles AlarmWaveEffect.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when code sets the index, so a programmatic selection here
    ''' enables the apply buttons just as a user's choice does.
    ''' </summary>
    Private Sub DialogEndProcessCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DialogEndProcessCombo.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' TextChanged runs whether the text is typed or assigned by code, so any assignment to the
    ''' nickname box also counts as a change.
    ''' </summary>
    Private Sub MyNickNameText_TextChanged(sender As Object, e As EventArgs) Handles MyNickNameText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Toggling the company group nickname option counts as a change in the same way as typing into
    ''' a text box.
    ''' </summary>
    Private Sub CompanyGroupNicknameViewCheck_CheckedChanged(sender As Object, e As EventArgs) Handles CompanyGroupNicknameViewCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    Private Sub PrivateGroupNicknameViewCheck_CheckedChanged(sender As Object, e As EventArgs) Handles PrivateGroupNicknameViewCheck.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Selecting the whole address on focus means typing replaces it rather than inserting into it;
    ''' the port box and both password boxes behave the same way.
    ''' </summary>
    Private Sub MessengerServerIPText_GotFocus(sender As Object, e As EventArgs) Handles MessengerServerIPText.GotFocus
        MessengerServerIPText.SelectAll()
    End Sub

    Private Sub MessengerServerIPText_TextChanged(sender As Object, e As EventArgs) Handles MessengerServerIPText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    Private Sub MessengerServerPortNoText_GotFocus(sender As Object, e As EventArgs) Handles MessengerServerPortNoText.GotFocus
        MessengerServerPortNoText.SelectAll()
    End Sub

    Private Sub MessengerServerPortNoText_TextChanged(sender As Object, e As EventArgs) Handles MessengerServerPortNoText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Typing a link name enables the apply buttons before Button5 has stored anything. The clears
    ''' done by Button5, Button7 and Button2 also raise TextChanged when the box held text, so they
    ''' enable the buttons as well.
    ''' </summary>
    Private Sub LinkText_TextChanged(sender As Object, e As EventArgs) Handles LinkText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    Private Sub LinkURLText_TextChanged(sender As Object, e As EventArgs) Handles LinkURLText.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the clicked row's entry into the two link boxes; while that row stays selected,
    ''' Button5 edits it instead of adding. A header click gives RowIndex -1, the lookup throws, and
    ''' the empty Catch leaves the boxes unchanged. An empty list exits before any lookup.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If TempLinkList.Count = 0 Then Exit Sub

        Try
            Dim LinkInfo As LinkInfoType = TempLinkList(e.RowIndex)

            LinkText.Text = LinkInfo.Name
            LinkURLText.Text = LinkInfo.URL
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Does the same fill for keyboard moves and programmatic selection changes, using CurrentRow
    ''' instead of an event index. If CurrentRow is Nothing or points past the end of the list, the
    ''' exception is swallowed and the boxes keep their text.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        If TempLinkList.Count = 0 Then Exit Sub

        Try
            Dim LinkInfo As LinkInfoType = TempLinkList(DataGridView1.CurrentRow.Index)

            LinkText.Text = LinkInfo.Name
            LinkURLText.Text = LinkInfo.URL
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Draws every data cell itself. Header cells have RowIndex below 0, so they exit early and
    ''' keep the grid's default painting. Each painted row needs an entry at the same index in
    ''' TempLinkList.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.RowIndex < 0 Then Exit Sub

        Dim g As Graphics = e.Graphics
        ' Selected tests a single bit of the State flags, so other flags set at the same time,
        ' such as Visible, do not affect it.
        Dim Selected As Boolean = (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected

        Dim ForeColor As Color = Color.FromArgb(0, 0, 0)

        ' The whole CellBounds is filled first, with SelectionBackColor for a selected cell and
        ' BackColor otherwise, so no earlier drawing shows through under the text.
        Dim CellBackColor As Color = IIf(Selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor)
        Dim CellFont As New Font("굴림", 9)
        '### '###### 각 Cell 스타일

        Dim CellX As Integer = e.CellBounds.Left + e.CellStyle.Padding.Left + 4
        ' Text position example: with CellBounds at Left 100 and Top 40 and padding 2 on every
        ' side, CellX is 100+2+4 = 106, CellY is 42, text is drawn from y 47, and CellHeight is
        ' 2+2+12 = 16.
        Dim CellY As Integer = e.CellBounds.Top + e.CellStyle.Padding.Top
        ' Only the horizontal padding is taken off the width, so a 200-pixel cell with padding 2
        ' gives 196. EndEllipsis then cuts longer text with an ellipsis rather than wrapping it.
        Dim CellWidth As Integer = e.CellBounds.Width - (e.CellStyle.Padding.Left + e.CellStyle.Padding.Right)
        Dim CellHeight As Integer = e.CellStyle.Padding.Top + e.CellStyle.Padding.Bottom + 12

        Using CellBrush As New SolidBrush(CellBackColor)
            g.FillRectangle(CellBrush, e.CellBounds)
        End Using
        ' Column 0 shows the entry's Name and column 1 its URL; any other column gets only the
        ' background fill. Text is white on a selected cell and black otherwise.
        Select Case e.ColumnIndex
            Case 0
                If Selected Then
                    TextRenderer.DrawText(e.Graphics, TempLinkList(e.RowIndex).Name, CellFont, New Rectangle(CellX, CellY + 5, CellWidth, CellHeight), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, TempLinkList(e.RowIndex).Name, CellFont, New Rectangle(CellX, CellY + 5, CellWidth, CellHeight), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                End If
            Case 1
                If Selected Then
                    TextRenderer.DrawText(e.Graphics, TempLinkList(e.RowIndex).URL, CellFont, New Rectangle(CellX, CellY + 5, CellWidth, CellHeight), Color.White, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                Else
                    TextRenderer.DrawText(e.Graphics, TempLinkList(e.RowIndex).URL, CellFont, New Rectangle(CellX, CellY + 5, CellWidth, CellHeight), Color.Black, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                End If
        End Select
        CellFont.Dispose()

        ' Handled tells the grid the cell is fully painted; without it, the grid would draw its
        ' own cell content over the custom text.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' RowPostPaint runs after all of a row's cells are painted, so this light grey outline sits on
    ''' top of the cell fills and frames each row.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        e.Graphics.DrawRectangle(Pens.LightGray, e.RowBounds)
    End Sub

    ''' <summary>
    ''' Adds a new link when no row is selected and otherwise updates the selected row's entry. The
    ''' name and URL are both trimmed and must not be blank. Example: with 32 entries and no
    ''' selection the add is refused, but with a row selected the edit still goes through, because
    ''' the cap applies only to adding.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Trim(LinkText.Text) = "" Then
            ShowMessageBox("코어 메신저", "즐겨찾기 이름을 입력해 주세요.", True)
            Exit Sub
        End If

        If Trim(LinkURLText.Text) = "" Then
            ShowMessageBox("코어 메신저", "즐겨찾기 주소를 입력해 주세요.", True)
            Exit Sub
        End If

        ' The cap of 32 is checked against TempLinkList.Count, so every stored entry counts toward
        ' it.
        If DataGridView1.SelectedRows.Count = 0 AndAlso TempLinkList.Count >= 32 Then
            ShowMessageBox("코어 메신저", "즐겨찾기는 최대 32개까지 입력이 가능합니다.", True)
            Exit Sub
        End If

        If DataGridView1.SelectedRows.Count = 0 Then
            Dim AddMemory As LinkInfoType

            AddMemory.Name = Trim(LinkText.Text)
            AddMemory.URL = Trim(LinkURLText.Text)

            TempLinkList.Add(AddMemory)
        Else
            Dim NowText As LinkInfoType
            ' The index of the first selected row is the list position being edited; that entry is
            ' read, its fields changed, and the result stored back at the same index.
            Dim ChangedText As DataGridViewRow = DataGridView1.SelectedRows(0)
            NowText = TempLinkList(ChangedText.Index)

            NowText.Name = Trim(LinkText.Text)
            NowText.URL = Trim(LinkURLText.Text)

            TempLinkList(ChangedText.Index) = NowText
        End If

        ' Clearing the selection puts Button5 back into add mode. Refresh repaints the grid, and
        ' CellPainting reads the new values from TempLinkList.
        DataGridView1.ClearSelection()
        DataGridView1.Refresh()

        ' The boxes are cleared after ClearSelection, so anything the SelectionChanged handler
        ' wrote during it is overwritten and both boxes end empty, ready for the next entry.
        LinkText.Text = ""
        LinkURLText.Text = ""
        LinkText.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the entry at CurrentRow's index, but only when at least one row is selected; the
    ''' boxes are then emptied so the removed entry's text does not stay behind.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        TempLinkList.RemoveAt(DataGridView1.CurrentRow.Index)
        DataGridView1.ClearSelection()
        DataGridView1.Refresh()
        LinkText.Text = ""
        LinkURLText.Text = ""
        LinkText.Focus()
    End Sub

    Private Sub AutoOrgnExpandAll_CheckedChanged(sender As Object, e As EventArgs) Handles AutoOrgnExpandAll.CheckedChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Moving over the title label with the left button held passes the form's handle to
    ''' ControlDrag; the title picture has the same handler.
    ''' </summary>
    Private Sub Label_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub PictureBox_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    ''' <summary>
    ''' The close picture switches among 닫기1, 닫기2 and 닫기3 for the resting, hovered and pressed
    ''' looks.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' The window closes on release, after MouseDown has shown the pressed image. The control that
    ''' got MouseDown also receives MouseUp, so releasing after moving off the picture still closes
    ''' the form.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking the window icon closes the form, as a standard title bar icon does.
    ''' </summary>
    Private Sub PictureBox_Icon_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Icon.DoubleClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Paints the panel white with a one-pixel solid border in RGB 213, 223, 229. Panel9 is drawn
    ''' the same way, and both stay white whatever their contents.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Dim PanelGraphic As Graphics = Panel1.CreateGraphics()

        '######## 배경색
        PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel1.Width, Panel1.Height)
        ControlPaint.DrawBorder(PanelGraphic, Panel1.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Panel2's background follows MyNickNameText.Enabled: white when it is enabled, WhiteSmoke
    ''' when it is not. The colour is read only at paint time, so after Enabled changes the panel
    ''' must be repainted before its background matches.
    ''' </summary>
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint
        Dim PanelGraphic As Graphics = Panel2.CreateGraphics()

        '######## 배경색
        If MyNickNameText.Enabled = True Then
            PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel2.Width, Panel2.Height)
        Else
            PanelGraphic.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel2.Width, Panel2.Height)
        End If
        ControlPaint.DrawBorder(PanelGraphic, Panel2.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    Private Sub Panel9_Paint(sender As Object, e As PaintEventArgs) Handles Panel9.Paint
        Dim PanelGraphic As Graphics = Panel9.CreateGraphics()

        '######## 배경색
        PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel9.Width, Panel9.Height)
        ControlPaint.DrawBorder(PanelGraphic, Panel9.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Panel3 follows LinkText.Enabled with the same white or WhiteSmoke rule and the same border
    ''' colour.
    ''' </summary>
    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint
        Dim PanelGraphic As Graphics = Panel3.CreateGraphics()

        '######## 배경색
        If LinkText.Enabled = True Then
            PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel3.Width, Panel3.Height)
        Else
            PanelGraphic.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel3.Width, Panel3.Height)
        End If

        ControlPaint.DrawBorder(PanelGraphic, Panel3.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Panel4 follows LinkURLText.Enabled using the same rule.
    ''' </summary>
    Private Sub Panel4_Paint(sender As Object, e As PaintEventArgs) Handles Panel4.Paint
        Dim PanelGraphic As Graphics = Panel4.CreateGraphics()

        '######## 배경색
        If LinkURLText.Enabled = True Then
            PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel4.Width, Panel4.Height)
        Else
            PanelGraphic.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel4.Width, Panel4.Height)
        End If

        ControlPaint.DrawBorder(PanelGraphic, Panel4.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Panel5 follows MessengerServerIPText.Enabled using the same rule.
    ''' </summary>
    Private Sub Panel5_Paint(sender As Object, e As PaintEventArgs) Handles Panel5.Paint
        Dim PanelGraphic As Graphics = Panel5.CreateGraphics()

        '######## 배경색
        If MessengerServerIPText.Enabled = True Then
            PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel5.Width, Panel5.Height)
        Else
            PanelGraphic.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel5.Width, Panel5.Height)
        End If

        ControlPaint.DrawBorder(PanelGraphic, Panel5.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Panel6 follows MessengerServerPortNoText.Enabled using the same rule.
    ''' </summary>
    Private Sub Panel6_Paint(sender As Object, e As PaintEventArgs) Handles Panel6.Paint
        Dim PanelGraphic As Graphics = Panel6.CreateGraphics()

        '######## 배경색
        If MessengerServerPortNoText.Enabled = True Then
            PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel6.Width, Panel6.Height)
        Else
            PanelGraphic.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel6.Width, Panel6.Height)
        End If

        ControlPaint.DrawBorder(PanelGraphic, Panel6.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Panel8 follows TextBox_PrevPassword.Enabled using the same rule.
    ''' </summary>
    Private Sub Panel8_Paint(sender As Object, e As PaintEventArgs) Handles Panel8.Paint
        Dim PanelGraphic As Graphics = Panel8.CreateGraphics()

        '######## 배경색
        If TextBox_PrevPassword.Enabled = True Then
            PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel8.Width, Panel8.Height)
        Else
            PanelGraphic.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel8.Width, Panel8.Height)
        End If

        ControlPaint.DrawBorder(PanelGraphic, Panel8.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Panel7 follows TextBox_ChangePassword.Enabled using the same rule.
    ''' </summary>
    Private Sub Panel7_Paint(sender As Object, e As PaintEventArgs) Handles Panel7.Paint
        Dim PanelGraphic As Graphics = Panel7.CreateGraphics()

        '######## 배경색
        If TextBox_ChangePassword.Enabled = True Then
            PanelGraphic.FillRectangle(Brushes.White, 0, 0, Panel7.Width, Panel7.Height)
        Else
            PanelGraphic.FillRectangle(Brushes.WhiteSmoke, 0, 0, Panel7.Width, Panel7.Height)
        End If

        ControlPaint.DrawBorder(PanelGraphic, Panel7.ClientRectangle, Color.FromArgb(213, 223, 229), ButtonBorderStyle.Solid)

        '마지막에 반드시 그래픽객체 해제
        PanelGraphic.Dispose()
    End Sub

    ''' <summary>
    ''' Selects the whole text on focus, like the server fields, so a newly typed password replaces
    ''' what was there.
    ''' </summary>
    Private Sub TextBox_PrevPassword_GotFocus(sender As Object, e As EventArgs) Handles TextBox_PrevPassword.GotFocus
        TextBox_PrevPassword.SelectAll()
    End Sub

    Private Sub TextBox_PrevPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBox_PrevPassword.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    Private Sub TextBox_ChangePassword_GotFocus(sender As Object, e As EventArgs) Handles TextBox_ChangePassword.GotFocus
        TextBox_ChangePassword.SelectAll()
    End Sub

    ''' <summary>
    ''' Typing in either password box enables all six apply buttons, not just the one next to the
    ''' password fields.
    ''' </summary>
    Private Sub TextBox_ChangePassword_TextChanged(sender As Object, e As EventArgs) Handles TextBox_ChangePassword.TextChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Choosing a camera empties ComboBox2 and then calls Camera.GetCameraResolution with the
    ''' chosen camera's displayed text; the choice also counts as a change.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ComboBox2.Items.Clear()

        Camera.GetCameraResolution(ComboBox1.Text)

        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Changing the resolution choice enables the apply buttons, like every other setting.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' ComboBox3 and ComboBox4 only enable the apply buttons here; nothing in this class reads
    ''' their values.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        Apply_Button1.Enabled = True
        Apply_Button2.Enabled = True
        Apply_Button3.Enabled = True
        Apply_Button4.Enabled = True
        Apply_Button5.Enabled = True
        Apply_Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the camera settings through Camera.DisplaySettingPage. This handler enables no apply
    ''' button itself.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Camera.DisplaySettingPage()
    End Sub

    ''' <summary>
    ''' Drops the row selection and empties both link boxes, so the next Button5 click adds a new
    ''' entry instead of editing the row that was selected.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DataGridView1.ClearSelection()

        LinkText.Text = ""
        LinkURLText.Text = ""
    End Sub
End Class
