''' <summary>
''' Shows a borderless notice that takes the first free slot in the shared MiniDialogBoxList grid,
''' fades in through TransTimer, and after DelayTime milliseconds fades out and closes. Load claims
''' the slot and starts the fade-in. Timer_Tick flips FadeProcess so that TransTimer runs the
''' fade-out. Every close path (end of the fade-out, a click on the body, the close button) sets the
''' slot back to 0 before Close, so the next popup can reuse that place.
''' </summary>
Public Class Form_Popup

    ''' <summary>
    ''' Column and row of the slot this popup has claimed in MiniDialogBoxList. They are also the
    ''' loop counters in Load, so they stay on the found slot when the loop jumps out.
    ''' </summary>
    Private BoxX As Integer
    Private BoxY As Integer

    ''' <summary>
    ''' Form restored and raised when the popup is clicked, or when Timer fires if AutoShow is True.
    ''' </summary>
    Public DestinationForm As Form
    Public AutoShow As Boolean

    ''' <summary>
    ''' Current opacity, from 0 to 1, stepped by TransTimer. FadeProcess False means fading in and
    ''' True means fading out.
    ''' </summary>
    Public TransparentValue As Double
    Public FadeProcess As Boolean
    ''' <summary>
    ''' Milliseconds before the fade-out starts. A value of 0 or less leaves Timer stopped, so the
    ''' popup stays until it is clicked or closed.
    ''' </summary>
    Public DelayTime As Integer

    ''' <summary>
    ''' Read only when DestinationForm is Nothing. A value of 1 makes a click start a chat with the
    ''' user that ExtraData names, and 2 hands ExtraData to Process.Start.
    ''' </summary>
    Public ExtraFlag As Integer
    Public ExtraData As String


    ''' <summary>
    ''' Fires once DelayTime has passed. It optionally restores DestinationForm, then switches
    ''' TransTimer to fade out from the current opacity, so a popup still fading in turns around
    ''' from where it is.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        If AutoShow = True Then
            Try
                DestinationForm.WindowState = FormWindowState.Normal
                DestinationForm.Show()
                DestinationForm.BringToFront()
            Catch
            End Try
        End If

        FadeProcess = True
        Opacity = TransparentValue
        TransTimer.Stop()
        TransTimer.Interval = 10
        TransTimer.Start()

    End Sub

    ''' <summary>
    ''' Any click on the body picks one action by priority, then frees the slot and closes. The
    ''' empty Catch blocks swallow failures from the target form or from ExtraData, so the popup
    ''' still closes.
    ''' </summary>
    Private Sub Form_MiniDialogBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Me.MouseDown, TitleLabel.MouseDown, Panel_Main.MouseDown, PromptLabel.MouseDown

        If DestinationForm IsNot Nothing Then
            Try
                DestinationForm.WindowState = FormWindowState.Normal
                DestinationForm.Show()
                DestinationForm.BringToFront()
            Catch
            End Try
        ElseIf ExtraFlag = 1 Then
            StartDialog()
        ElseIf ExtraFlag = 2 Then
            Try
                Process.Start(ExtraData)
            Catch
            End Try
        End If
        MiniDialogBoxList(BoxX, BoxY) = 0
        Close()

    End Sub

    Private Sub MiniDialogBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ReduceMemory()
        Dispose()

    End Sub

    ''' <summary>
    ''' Returning True keeps the popup from taking focus from the window the user is typing in.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Scans columns 1 to 3 and every row, taking the first slot that holds 0. Elements (0,0) and
    ''' (0,1) hold the X and Y of the corner, and the popup sits BoxX widths to the left of it and
    ''' BoxY heights above it. With a corner at 1920,1040 and the 175x110 size, slot (2,1) gives
    ''' Left 1570 and Top 930.
    ''' </summary>
    Private Sub MiniDialogBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For BoxX = 1 To 3
            For BoxY = 1 To MiniDialogBoxList.GetUpperBound(1)
                If MiniDialogBoxList(BoxX, BoxY) = 0 Then
                    Left = MiniDialogBoxList(0, 0) - (BoxX * Width)
                    Top = MiniDialogBoxList(0, 1) - (BoxY * Height)
                    MiniDialogBoxList(BoxX, BoxY) = 1
                    GoTo Selected
                End If
            Next
        Next

        ' When every slot is taken, falls back to slot (1,1) and overlaps the popup already there.
        BoxX = 1
        BoxY = 1
        Left = MiniDialogBoxList(0, 0) - (BoxX * Width)
        Top = MiniDialogBoxList(0, 1) - (BoxY * Height)
        MiniDialogBoxList(BoxX, BoxY) = 1
Selected:

        ' Reparenting lets the label's transparent back color show the title bar image instead of
        ' the outline panel.
        TitleLabel.Parent = PictureBox_Title
        LogoImage.Region = GetRegion(LogoImage.Image, True)
        Try
            SetWindowLong(CInt(PromptLabel.Handle), -20, 32)
        Catch
        End Try

        ' Starts fully transparent, and FadeProcess False makes TransTimer fade in.
        TransparentValue = 0
        Opacity = TransparentValue
        If DelayTime > 0 Then
            Timer.Interval = DelayTime
            Timer.Start()
        End If

        FadeProcess = False
        TransTimer.Stop()
        TransTimer.Interval = 10
        TransTimer.Start()

    End Sub

    ''' <summary>
    ''' Every 10 ms the opacity moves by 0.15 and is clamped. The fade-in goes 0, 0.15 … 0.9, then
    ''' 1.05 clamped to 1, which takes seven ticks before the timer stops. The fade-out from 1
    ''' reaches 0 in seven ticks, then frees the slot and closes.
    ''' </summary>
    Private Sub TransTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransTimer.Tick

        If FadeProcess = False Then
            TransparentValue = TransparentValue + 0.15
            If TransparentValue >= 1 Then TransparentValue = 1
            Opacity = TransparentValue

            If TransparentValue >= 1 Then TransTimer.Stop()
        Else
            TransparentValue = TransparentValue - 0.15
            If TransparentValue <= 0 Then TransparentValue = 0
            Opacity = TransparentValue

            If TransparentValue <= 0 Then
                TransTimer.Stop()
                MiniDialogBoxList(BoxX, BoxY) = 0
                Close()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the chat window for the user that ExtraData names, reusing one already open with that
    ''' user. Login IDs from GetUserInfo carry one leading character that Mid(…, 2) drops before
    ''' every comparison and key. An offline user or the user's own ID ends the call with nothing
    ''' opened.
    ''' </summary>
    Private Sub StartDialog()

        Dim UserInfo As UserInfoType = GetUserInfo(ExtraData)
        Dim Dialog As Form_Dialog
        Dim StartDialogGuid As Guid
        Dim WasDialogStart As Boolean
        Dim StateText As String
        Dim IsOther As Boolean

        If UserInfo.LoginState = 0 Then Exit Sub
        If Mid(UserInfo.LoginID, 2) = MyInfo.LoginID Then Exit Sub
        For Each Dialog In UserDialogList.Values
            If Dialog.DestinationID = Mid(UserInfo.LoginID, 2) Then

                Dialog.WindowState = FormWindowState.Normal
                Dialog.Show()
                Dialog.Activate()
                WasDialogStart = True
                Exit Sub
            End If
        Next

        If WasDialogStart = False Then
            ' A new dialog is keyed in UserDialogList by a fresh GUID plus the own login ID, the
            ' same string stored as DialogGuid, and it records both participants.
            StartDialogGuid = System.Guid.NewGuid
            Dialog = New Form_Dialog

            With Dialog
                .DialogGuid = StartDialogGuid.ToString + "-" + MyInfo.LoginID
                .StartNow = Format(Now(), "yyyyMMddHHmmss")
                UserDialogList.Add(StartDialogGuid.ToString + "-" + MyInfo.LoginID, Dialog)

                .DestinationID = Mid(UserInfo.LoginID, 2)
                .DialogUserList.Add(MyInfo.LoginID, Nothing)
                .DialogUserList.Add(Mid(UserInfo.LoginID, 2), Nothing)

                ' Makes sure a socket entry exists for the other user and connects it if needed
                ' before the window shows.
                If Form_Main.Socket.UserSocketList.ContainsKey(Mid(UserInfo.LoginID, 2)) = False Then
                    Form_Main.Socket.UserSocketList.Add(Mid(UserInfo.LoginID, 2), New Class_User)
                End If
                If Form_Main.Socket.UserSocketList(Mid(UserInfo.LoginID, 2)).IsConnect = False Then
                    Form_Main.Socket.UserSocketList(Mid(UserInfo.LoginID, 2)).Connect(Form_Main.Socket, Mid(UserInfo.LoginID, 2))
                End If

                If UserInfo.NickName.Length > 0 Then
                    .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ")"
                    .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " (" + UserInfo.NickName + ") 님과의 대화"
                Else
                    .DialogLabel.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName
                    .Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님과의 대화"
                End If
                .Label_Title.Text = .Text
            End With


            ' Maps the other user's state code to a label and an icon. State 1 is online and gets
            ' no banner text.
            Select Case UserInfo.LoginState
                Case 0
                    StateText = "오프라인"
                    Dialog.PictureBox_UserInfo.Image = Resource_Messenger.오프라인상태
                Case 1
                    StateText = ""
                    Dialog.PictureBox_UserInfo.Image = Resource_Messenger.온라인상태
                Case 2
                    StateText = "자리비움"
                    Dialog.PictureBox_UserInfo.Image = Resource_Messenger.자리비움상태
                Case 3
                    StateText = "다른 작업 중"
                    Dialog.PictureBox_UserInfo.Image = Resource_Messenger.다른작업중상태
                Case 4
                    StateText = "통화 중"
                    Dialog.PictureBox_UserInfo.Image = Resource_Messenger.통화중상태
                Case 5
                    StateText = "회의 중"
                    Dialog.PictureBox_UserInfo.Image = Resource_Messenger.회의중상태
                Case 6
                    StateText = "외근 중"
                    Dialog.PictureBox_UserInfo.Image = Resource_Messenger.외근중상태
                Case Else
                    StateText = ""
            End Select

            Dialog.PictureBox_UserInfo.Region = GetRegion(Dialog.PictureBox_UserInfo.Image, True)

            ' The banner warns when the other user is not online. IsOther records this so
            ' that the own-state line below gets a line break before it.
            If UserInfo.LoginState <> 1 Then
                Dialog.UserOtherText.Text = "[" + UserInfo.Position + "] " + UserInfo.LoginName + " 님이 [" + StateText + "] 이므로 응답하지 않을 수 있습니다."
                IsOther = True
            Else
                Dialog.UserOtherText.Text = ""
                IsOther = False
            End If
            Dialog.UserOther.Refresh()
            Dialog.UserOtherText.Refresh()

            ' An own state other than 1 adds a second banner line. Whenever the banner shows, the
            ' message box moves to Top 43 and shrinks by 68 instead of 6; with a 300-pixel
            ' CenterPanel that gives 232 pixels instead of 294.
            If MyInfo.LoginState <> 1 Then

                Select Case MyInfo.LoginState
                    Case 2
                        StateText = "자리비움"
                    Case 3
                        StateText = "다른 작업 중"
                    Case 4
                        StateText = "통화 중"
                    Case 5
                        StateText = "회의 중"
                    Case 6
                        StateText = "외근 중"
                    Case Else
                        StateText = ""
                End Select

                If IsOther = True Then Dialog.UserOtherText.AppendText(vbCrLf)
                Dialog.UserOtherText.AppendText("회원님은 현재 [" + StateText + "] 으로 설정되어 있습니다.")

                Dialog.UserOther.Visible = True
                Dialog.UserOtherText.Visible = True
                Dialog.RichTextBox.Top = 43
                Dialog.RichTextBox.Height = Dialog.CenterPanel.Height - 68


                Dialog.UserOther.Refresh()
                Dialog.UserOtherText.Refresh()
                Dialog.UserOtherText.BringToFront()
            Else
                If IsOther = True Then
                    Dialog.UserOther.Visible = True
                    Dialog.UserOtherText.Visible = True
                    Dialog.RichTextBox.Top = 43
                    Dialog.RichTextBox.Height = Dialog.CenterPanel.Height - 68
                    Dialog.UserOtherText.BringToFront()
                Else
                    Dialog.UserOther.Visible = False
                    Dialog.UserOtherText.Visible = False
                    Dialog.RichTextBox.Top = 3
                    Dialog.RichTextBox.Height = Dialog.CenterPanel.Height - 6
                End If

            End If
            Dialog.RichTextBox.ScrollToCaret()

            Dialog.WindowState = FormWindowState.Normal
            Dialog.Show()
            Dialog.Activate()
        End If
    End Sub

    ''' <summary>
    ''' The close image swaps between 닫기1 for normal, 닫기2 for hover and 닫기3 for pressed. The close
    ''' itself happens on MouseUp.
    ''' </summary>
    Private Sub PictureBox_Close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    ''' <summary>
    ''' Releasing the button frees the slot before closing, as every close path must.
    ''' </summary>
    Private Sub PictureBox_Close_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1
        MiniDialogBoxList(BoxX, BoxY) = 0

        Me.Close()
        Exit Sub

    End Sub

End Class
