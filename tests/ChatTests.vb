Imports System.Reflection

' Chat windows (Form_Dialog): one-to-one and group chat, typing notice, invite, leave, saved
' conversations and the window's menus, through the client's own code; then the stand-in server's
' relay rules they rest on. The test client is kim; the other users are Peers.
Public Class ChatTests

    Public Shared ReadOnly Property Dialogs As List(Of Form_Dialog)
        Get
            Return UI(Function() New List(Of Form_Dialog)(UserDialogList.Values))
        End Get
    End Property

    ' The chat window whose participants are exactly these users (the test client included), once it
    ' is shown: a window is listed while it is still being built, and closing it then disposes it
    ' without its FormClosing.
    Public Shared Function FindDialog(ByVal ParamArray UserIDs() As String) As Form_Dialog
        Dim Found As Form_Dialog = Nothing
        WaitFor(Function()
                    Found = Dialogs.Find(Function(D) UI(Function() D.IsHandleCreated AndAlso D.DialogUserList.Count = UserIDs.Length AndAlso Array.TrueForAll(UserIDs, Function(ID) D.DialogUserList.ContainsKey(ID))))
                    Return Found IsNot Nothing
                End Function)
        Return Found
    End Function

    ' Closes every chat window (a question box about a running transfer is answered yes).
    Public Shared Sub CloseDialogs()
        For Each Dialog As Form_Dialog In Dialogs
            UILater(Sub() Dialog.Close())
            WaitFor(Function()
                        Dim Question As Form_QuetionBox = OpenForm("Form_QuestionBox")
                        If Question IsNot Nothing Then UI(Sub() Question.Ok_Button.PerformClick())
                        Return UI(Function() Dialog.IsDisposed)
                    End Function)
        Next
    End Sub

    ' A click (or double click) on a node of the main window's company tree.
    Public Shared Sub ClickNode(ByVal Node As TreeNode, Optional ByVal Clicks As Integer = 1)
        UI(Sub()
               Dim Args As New MouseEventArgs(MouseButtons.Left, Clicks, Node.Bounds.X + 5, Node.Bounds.Y + Node.Bounds.Height \ 2, 0)
               Raise(Main.CompanyTree, "OnMouseDown", Args)
               Raise(Main.CompanyTree, "OnMouseUp", Args)
               If Clicks = 2 Then Raise(Main.CompanyTree, "OnMouseDoubleClick", Args)
           End Sub)
    End Sub

    Public Shared Sub ClickUser(ByVal UserID As String, Optional ByVal Clicks As Integer = 1)
        WaitFor(Function() UI(Function() GetUserInfo(UserID).LoginState = 1))
        ClickNode(UI(Function() CompanyTreeNodeList("U" & UserID)), Clicks)
    End Sub

    ' A click on the shown text of a link in the chat transcript, e.g. "(다운로드)" (the Nth one).
    Public Shared Sub ClickLink(ByVal Dialog As Form_Dialog, ByVal LinkText As String, Optional ByVal Nth As Integer = 1)
        UI(Sub()
               Dim Index As Integer = -1
               For Count As Integer = 1 To Nth
                   Index = Dialog.RichTextBox.Text.IndexOf(LinkText & Chr(1), Index + 1)
               Next
               Assert.True(Index >= 0, LinkText & " not in " & Dialog.RichTextBox.Text)
               Dim Place As Point = Dialog.RichTextBox.GetPositionFromCharIndex(Index + 1)
               Raise(Dialog.RichTextBox, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Place.X + 1, Place.Y + 3, 0))
           End Sub)
    End Sub

    Public Shared Function Transcript(ByVal Dialog As Form_Dialog) As String
        Return UI(Function() Dialog.RichTextBox.Text)
    End Function

    Public Shared Function Users(ByVal ParamArray UserIDs() As String) As String
        Return String.Join(Chr(3), UserIDs) & Chr(3)
    End Function

    ' A Peer's chat line (AQ) into a room, in its font: name, size, style bits and colour.
    Public Shared Sub SendLine(ByVal Sender As Peer, ByVal DialogGuid As String, ByVal Members As String, ByVal Text As String, Optional ByVal FontData As String = "굴림" & ChrW(3) & "9" & ChrW(3) & "0" & ChrW(3) & "-16777216")
        Sender.Send("AQ" & DialogGuid & Chr(2) & Sender.UserID & Chr(2) & Members & Chr(2) & FontData & Chr(2) & Text)
    End Sub

    Public Shared Function PrivateField(ByVal Target As Object, ByVal Name As String) As Object
        Dim Type As Type = Target.GetType
        Do Until Type.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public) IsNot Nothing
            Type = Type.BaseType
        Loop
        Return Type.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Target)
    End Function

    ' Answers a file dialog that a handler opened (Mono's own dialog form): types the names (several
    ' in quotes) into its file name box and presses Open/Save.
    Public Shared Sub AnswerFileDialog(ByVal Dialog As FileDialog, ByVal Names As String)
        WaitFor(Function() UI(Function() CType(PrivateField(Dialog, "form"), Form).Visible))
        UI(Sub()
               CType(PrivateField(Dialog, "fileNameComboBox"), ComboBox).Text = Names
               CType(PrivateField(Dialog, "openSaveButton"), Button).PerformClick()
           End Sub)
    End Sub

    ' The saved conversations that the stand-in server keeps for a user (id, owner, time, users, title, RTF).
    Private Shared Function SavedDialogs(ByVal UserID As String) As List(Of String())
        Dim UserList As IDictionary = PrivateField(Messenger.Server, "UserList")
        Return PrivateField(UserList(UserID), "DialogList")
    End Function

    <Fact>
    Public Sub DoubleClickOnUser_OpensChatWhoseLinesGoToThePeer()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            UI(Sub()
                   Dialog.TextBox.Text = "안녕하세요 lee"
                   PressKey(Dialog.TextBox, Keys.Enter)
               End Sub)

            Dim Line() As String = Lee.WaitFrame("AQ")
            Assert.Equal(New String() {Dialog.DialogGuid, "kim", Users("kim", "lee")}, Line.Skip(2).Take(3).ToArray)
            Assert.Equal(4, Split(Line(5), Chr(3)).Length)
            Assert.Equal("안녕하세요 lee", Line(6))
            Assert.Contains("[부장] 김철수 (열심히) 님의 말 : " & vbCrLf & "안녕하세요 lee", Transcript(Dialog))
            Assert.Equal("", UI(Function() Dialog.TextBox.Text))
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LinesWithLinks_ReadAsTypedAndEachLinkIsClicked()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")
            Dim Clicked As New List(Of String)
            UI(Sub() AddHandler Dialog.RichTextBox.LinkClicked, Sub(Sender, e) Clicked.Add(e.LinkText))

            ' The first message has a line break typed with Shift+Enter before its link.
            UI(Sub()
                   Dialog.TextBox.Text = "first line"
                   PressKey(Dialog.TextBox, Keys.Enter Or Keys.Shift)
               End Sub)
            For Each Line As String In New String() {"see http://example.com/wiki ok", "go www.core.kr"}
                UI(Sub()
                       Dialog.TextBox.AppendText(Line)
                       PressKey(Dialog.TextBox, Keys.Enter)
                   End Sub)
                Lee.WaitFrame("AQ")
            Next

            Assert.EndsWith("님의 말 : " & vbLf & "first line" & vbLf & "see http://example.com/wiki" & Chr(1) & "Fhttp://example.com/wiki ok" & vbLf & "go www.core.kr" & Chr(1) & "Fwww.core.kr" & vbLf, Transcript(Dialog).Replace(vbCr, ""))
            ClickLink(Dialog, "http://example.com/wiki")
            ClickLink(Dialog, "www.core.kr")
            Assert.Equal(New String() {"http://example.com/wiki" & Chr(1) & "Fhttp://example.com/wiki", "www.core.kr" & Chr(1) & "Fwww.core.kr"}, Clicked.ToArray)
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub IncomingLine_OpensWindowWithAlertInTheSendersFontAndColour()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            WaitFor(Function() UI(Function() GetUserInfo("lee").LoginState = 1))
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            SendLine(Lee, DialogGuid, Users("lee", "kim"), "반갑습니다", "굴림" & ChrW(3) & "12" & ChrW(3) & "1" & ChrW(3) & Color.Red.ToArgb)

            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")
            WaitFor(Function() Transcript(Dialog).Contains("반갑습니다"))
            Assert.Equal(DialogGuid, Dialog.DialogGuid)
            Assert.Equal("[과장] 이영희 님과의 대화", UI(Function() Dialog.Text))
            UI(Sub()
                   Dialog.RichTextBox.Select(Dialog.RichTextBox.Text.IndexOf("반갑습니다"), 1)
                   Assert.Equal(Color.Red.ToArgb, Dialog.RichTextBox.SelectionColor.ToArgb)
                   Assert.True(Dialog.RichTextBox.SelectionFont.Bold)
                   Assert.Equal(12.0F, Dialog.RichTextBox.SelectionFont.Size)
               End Sub)
            WaitFor(Function() UI(Function() Application.OpenForms.OfType(Of Form_Popup).Any(Function(P) P.TitleLabel.Text = "대화하기" AndAlso P.PromptLabel.Text.Contains("반갑습니다"))))
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChatMenuOnGroup_OpensRoomWithItsOnlineMembers()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Try
            ClickUser("park")
            ClickNode(UI(Function() Main.CompanyTree.Nodes(0)))
            UI(Sub() Main.PopupMenu_대화하기.PerformClick())

            Dim Dialog As Form_Dialog = FindDialog("kim", "lee", "park")
            Assert.Equal("다중 대화방 입니다.", UI(Function() Dialog.Text))
            Assert.Equal(1, UI(Function() Dialog.DialogType))
            For Each Member As Peer In {Lee, Park}
                Dim Notice() As String = Member.WaitFrame("AV", Function(F) F(6).EndsWith("님이 대화방을 개설 했습니다."))
                Assert.Equal(Dialog.DialogGuid, Notice(2))
                Member.WaitFrame("AV", Function(F) F(6) = "전체 3 명이 대화에 참여 합니다.")
            Next
        Finally
            CloseDialogs()
            Lee.Close()
            Park.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Typing_SendsTheNoticeAndShowsThePeers()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            UI(Sub() Dialog.TextBox.Text = "입력")
            Assert.Equal(New String() {"BF", "1", "kim", Dialog.DialogGuid, "1"}, Lee.WaitFrame("BF"))
            UI(Sub() Dialog.TextBox.Text = "")
            Assert.Equal(New String() {"BF", "1", "kim", Dialog.DialogGuid, "0"}, Lee.WaitFrame("BF"))

            Lee.Send("BF" & Dialog.DialogGuid & Chr(2) & "1" & Chr(2) & Users("lee", "kim"))
            WaitFor(Function() UI(Function() Dialog.InfoLabel.Text) = "[과장] 이영희 님이 메시지를 입력하고 있습니다.")
            Lee.Send("BF" & Dialog.DialogGuid & Chr(2) & "0" & Chr(2) & Users("lee", "kim"))
            WaitFor(Function() UI(Function() Dialog.InfoLabel.Text).StartsWith("마지막 메시지를 받은 시간 : "))
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InviteButton_AddsThePickedUserAndTellsTheRoom()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            UILater(Sub() Press(Dialog.PictureBox_초대))
            WaitFor(Function() OpenForm("Form_UserList") IsNot Nothing AndAlso UI(Function() OpenForm("Form_UserList").Visible))
            Dim Picker As Form_UserList = OpenForm("Form_UserList")
            UI(Sub()
                   Dim ParkNode As TreeNode = FindNode(Picker.CompanyTree.Nodes, "Upark")
                   ParkNode.Checked = True
                   Press(Picker.Ok_Button)
               End Sub)

            WaitFor(Function() UI(Function() Dialog.DialogUserList.ContainsKey("park")))
            Assert.Equal("다중 대화방 입니다", UI(Function() Dialog.Text))
            Dim Invite() As String = Park.WaitFrame("AV", Function(F) F(6).EndsWith("님을 대화에 초대 했습니다."))
            Assert.Equal(New String() {Dialog.DialogGuid, "kim", Users("kim", "lee", "park")}, Invite.Skip(2).Take(3).ToArray)
            Lee.WaitFrame("AV", Function(F) F(6) = "현재 3 명이 대화에 참여 중 입니다.")
        Finally
            CloseDialogs()
            Lee.Close()
            Park.Close()
        End Try
    End Sub

    Private Shared Function FindNode(ByVal Nodes As TreeNodeCollection, ByVal LoginID As String) As TreeNode
        For Each Node As TreeNode In Nodes
            If CType(Node.Tag, UserInfoType).LoginID = LoginID Then Return Node
            Dim Found As TreeNode = FindNode(Node.Nodes, LoginID)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    ' Under Mono without a window manager no control has the keys once a modal dialog has closed.
    <Fact>
    Public Sub KeysTypedAfterTheFontDialogTheInvitePickerAndADeclinedClose_AreSent()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")
            Dim TypeLine = Sub(Text As String)
                               Dim Place As Point = UI(Function() Dialog.TextBox.PointToScreen(New Point(20, 10)))
                               Process.Start("xdotool", "mousemove " & Place.X & " " & Place.Y & " click 1 sleep 0.3 type --delay 20 """ & Text & """").WaitForExit()
                               Process.Start("xdotool", "key Return").WaitForExit()
                           End Sub

            UILater(Sub() Press(Dialog.PictureBox_글꼴))
            WaitFor(Function() UI(Function() CType(PrivateField(Dialog.FontDialog, "form"), Form).Visible))
            UI(Sub() CType(PrivateField(Dialog.FontDialog, "okButton"), Button).PerformClick())
            TypeLine("after font")
            Lee.WaitFrame("AQ", Function(F) F(6) = "after font")

            ' choi is offline, so the picker invites no one and no notice line is shown after it.
            UILater(Sub() Press(Dialog.PictureBox_초대))
            MemoTests.PickUsers("choi")
            TypeLine("after invite")
            Lee.WaitFrame("AQ", Function(F) F(6) = "after invite")

            ' A file offered to lee waits, so closing the window asks first; 취소 keeps it open.
            UILater(Sub() Press(Dialog.PictureBox_파일))
            AnswerFileDialog(Dialog.OpenFileDialog, GetType(ChatTests).Assembly.Location)
            Lee.WaitFrame("BD")
            UILater(Sub() Dialog.Close())
            WaitFor(Function() OpenForm("Form_QuestionBox") IsNot Nothing)
            UI(Sub() Press(CType(OpenForm("Form_QuestionBox"), Form_QuetionBox).Close_Button))
            TypeLine("after declined close")
            Lee.WaitFrame("AQ", Function(F) F(6) = "after declined close")
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UsersDroppedFromTheTree_AreInvited()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            ' What the company tree's drag carries (CompanyTree_ItemDrag): the dragged users' IDs.
            UI(Sub()
                   UserinGroup = "park" & Chr(3)
                   Dim Drop As New DragEventArgs(New DataObject(UserinGroup), 0, 10, 10, DragDropEffects.Move, DragDropEffects.None)
                   Raise(Dialog.TextBox, "OnDragEnter", Drop)
                   Assert.Equal(DragDropEffects.Move, Drop.Effect)
                   Raise(Dialog.TextBox, "OnDragDrop", Drop)
               End Sub)

            Assert.True(UI(Function() Dialog.DialogUserList.ContainsKey("park")))
            Park.WaitFrame("AV", Function(F) F(6).EndsWith("님을 대화에 초대 했습니다."))
        Finally
            CloseDialogs()
            Lee.Close()
            Park.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InvitationIntoARoom_OpensGroupWindowWithItsNotices()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Try
            WaitFor(Function() UI(Function() GetUserInfo("park").LoginState = 1))
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            Lee.Send("AV" & DialogGuid & Chr(2) & "lee" & Chr(2) & Users("lee", "park", "kim") & Chr(2) & Chr(2) & "[과장] 이영희 님이 대화방을 개설 했습니다.")

            Dim Dialog As Form_Dialog = FindDialog("kim", "lee", "park")
            WaitFor(Function() Transcript(Dialog).Contains("[과장] 이영희 님이 대화방을 개설 했습니다."))
            Assert.Equal("다중 대화방 입니다.", UI(Function() Dialog.Text))
            WaitFor(Function() UI(Function() Application.OpenForms.OfType(Of Form_Popup).Any(Function(P) P.TitleLabel.Text = "대화초대")))
        Finally
            CloseDialogs()
            Lee.Close()
            Park.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GroupRoom_ShowsWhoLeavesAndClosingItLeaves()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Dim Choi As New Peer("choi")
        Try
            WaitFor(Function() UI(Function() GetUserInfo("choi").LoginState = 1))
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            SendLine(Lee, DialogGuid, Users("lee", "park", "choi", "kim"), "모두 모였나요")
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee", "park", "choi")

            Park.Send("BE" & DialogGuid & Chr(2) & Users("lee", "park", "choi", "kim"))
            WaitFor(Function() Transcript(Dialog).Contains("[대리] 박민수 (영업왕) 님이 대화방을 나갔습니다." & vbCrLf & "현재 3 명이 대화에 참여중 입니다."))
            Assert.False(UI(Function() Dialog.DialogUserList.ContainsKey("park")))

            UI(Sub() Dialog.MainMenu_창닫기.PerformClick())
            Assert.Equal(New String() {"BE", "1", "kim", DialogGuid}, Lee.WaitFrame("BE", Function(F) F(2) = "kim"))
            Choi.WaitFrame("BE", Function(F) F(2) = "kim")
        Finally
            CloseDialogs()
            Lee.Close()
            Park.Close()
            Choi.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UserGoingOffline_IsShownInTheRoom()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Try
            WaitFor(Function() UI(Function() GetUserInfo("park").LoginState = 1))
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            SendLine(Lee, DialogGuid, Users("lee", "park", "kim"), "곧 나갑니다")
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee", "park")

            Park.Close()

            WaitFor(Function() Transcript(Dialog).Contains("[대리] 박민수 (영업왕) 님이 로그아웃 했습니다."))
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingTheWindow_SavesTheConversation()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            SendLine(Lee, DialogGuid, Users("lee", "kim"), "닫으면 저장됩니다")
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")
            WaitFor(Function() Transcript(Dialog).Contains("닫으면 저장됩니다"))

            UI(Sub() Dialog.Close())

            WaitFor(Function() SavedDialogs("kim").Exists(Function(D) D(0) = DialogGuid))
            Dim Saved() As String = SavedDialogs("kim").Find(Function(D) D(0) = DialogGuid)
            Assert.Equal("[과장] 이영희 님의 말 : ", Saved(4))
            Assert.Contains("닫으면 저장됩니다", UI(Function() New RichTextBox With {.Rtf = Saved(5)}.Text))
        Finally
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SaveMenu_AndTheMemoBoxListsOpensAndDeletesTheConversation()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            SendLine(Lee, DialogGuid, Users("lee", "kim"), "보관할 대화입니다")
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")
            WaitFor(Function() Transcript(Dialog).Contains("보관할 대화입니다"))

            UI(Sub() Dialog.MainMenu_대화내용저장하기.PerformClick())
            WaitFor(Function() SavedDialogs("kim").Exists(Function(D) D(0) = DialogGuid))

            UI(Sub() Dialog.MainMenu_지난대화보기.PerformClick())
            Dim Box As Form_MemoBox = OpenForm("Form_MemoBox")
            WaitFor(Function() UI(Function() Box.DataGridView1.Rows.Count) = SavedDialogs("kim").Count)
            UI(Sub()
                   Box.DataGridView1.CurrentCell = Box.DataGridView1.Rows(0).Cells(0)
                   Box.DataGridView1.Rows(0).Selected = True
               End Sub)
            WaitFor(Function() UI(Function() Box.RichTextBox.Text).Contains("보관할 대화입니다"))
            Assert.Contains("[과장] 이영희", UI(Function() Box.SenderLabel.Text))

            UILater(Sub() Press(Box.Icon4))
            WaitFor(Function() OpenForm("Form_QuestionBox") IsNot Nothing)
            UI(Sub() CType(OpenForm("Form_QuestionBox"), Form_QuetionBox).Ok_Button.PerformClick())
            WaitFor(Function() Not SavedDialogs("kim").Exists(Function(D) D(0) = DialogGuid))
            UI(Sub() Box.Close())
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DoubleClickOnUser_OpensAMemoWhenTheSettingSaysSo()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            UI(Sub() EnvironmentInfo.DoubleClickProcess = 1)
            ClickUser("lee", 2)

            WaitFor(Function() OpenForm("Form_MemoSend") IsNot Nothing)
            Assert.False(Dialogs.Exists(Function(D) UI(Function() D.DestinationID = "lee")))
            UI(Sub() OpenForm("Form_MemoSend").Close())
        Finally
            UI(Sub() EnvironmentInfo.DoubleClickProcess = 0)
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WindowMenus_AlwaysOnTopOpacityCopyAndPaste()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            SendLine(Lee, DialogGuid, Users("lee", "kim"), "복사할 줄")
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")
            WaitFor(Function() Transcript(Dialog).Contains("복사할 줄"))

            UI(Sub() Dialog.MainMenu_항상위.PerformClick())
            Assert.True(UI(Function() Dialog.TopMost AndAlso Main.TopMost))
            UI(Sub() Dialog.MainMenu_항상위.PerformClick())
            Assert.False(UI(Function() Dialog.TopMost))

            UI(Sub() Raise(Dialog.PictureBox_Encoding, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 34, 5, 0)))
            Assert.Equal(0.7, UI(Function() Dialog.Opacity), 2)

            UI(Sub()
                   Dialog.RichTextBox.Select(Dialog.RichTextBox.Text.IndexOf("복사할 줄"), 5)
                   Dialog.PopupMenu_대화내용복사.PerformClick()
                   Dialog.MiniPopupMenu_붙여넣기.PerformClick()
               End Sub)
            Assert.Equal("복사할 줄", UI(Function() Dialog.TextBox.Text))
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FontButton_SetsTheFontThatLinesAreSentIn()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            UILater(Sub() Press(Dialog.PictureBox_글꼴))
            WaitFor(Function() UI(Function() CType(PrivateField(Dialog.FontDialog, "form"), Form).Visible))
            UI(Sub()
                   CType(PrivateField(Dialog.FontDialog, "underlinedCheckBox"), CheckBox).Checked = True
                   CType(PrivateField(Dialog.FontDialog, "okButton"), Button).PerformClick()
               End Sub)
            WaitFor(Function() UI(Function() Not CType(PrivateField(Dialog.FontDialog, "form"), Form).Visible AndAlso DisplayFont.Underline))
            Assert.Equal("4", Split(UI(Function() EnvironmentInfo.FontInfo), ChrW(3))(2))

            UI(Sub()
                   Dialog.TextBox.Text = "밑줄"
                   Press(Dialog.SendButton)
               End Sub)
            Assert.Equal("4", Split(Lee.WaitFrame("AQ")(5), Chr(3))(2))
        Finally
            CloseDialogs()
            UI(Sub() DisplayFont = New Font("굴림", 9))
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ParticipantMenu_OpensTheirProfile()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            UI(Sub() Press(Dialog.DialogTitle))
            UI(Sub()
                   For Each Item As ToolStripItem In Dialog.UserListMenu.Items
                       If Item.Text.StartsWith("[과장] 이영희") Then Item.PerformClick()
                   Next
                   Dialog.UserListMenu.Close()
               End Sub)

            Dim Profile As Form_Profile = Nothing
            WaitFor(Function()
                        Profile = UI(Function() Application.OpenForms.OfType(Of Form_Profile).FirstOrDefault)
                        Return Profile IsNot Nothing
                    End Function)
            Assert.Equal("이영희 님의 프로필", UI(Function() Profile.Label_Title.Text))
            UI(Sub() Profile.Close())
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StateMenu_ChangesMyStateForEveryone()
        Login("kim")
        Dim Lee As New Peer("lee")
        Try
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            UI(Sub() Dialog.MainMenu_회의중.PerformClick())
            Lee.WaitFrame("AE", Function(F) F(2) = "kim" AndAlso F(3) = "5")
            WaitFor(Function() UI(Function() Dialog.MainMenu_회의중.Checked))
            UI(Sub() Dialog.MainMenu_온라인.PerformClick())
            Lee.WaitFrame("AE", Function(F) F(2) = "kim" AndAlso F(3) = "1")
        Finally
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PeerLink_ConnectsToAnotherClientOnThisMachine()
        Login("kim")
        Dim PortBefore As Integer = UI(Function() GetUserInfo("lee").PrivateUserPort)
        Dim Child As Process = StartChild(New Dictionary(Of String, String) From {
            {"MessengerServerPortNo", Messenger.Server.PortNo.ToString}, {"LoginID", "lee"}, {"LoginIDSaveFlag", "True"},
            {"AutoLogin", "True"}, {"LoginPassword", EncryptData("1234")}})
        Try
            WaitFor(Function() UI(Function() GetUserInfo("lee").LoginState = 1 AndAlso GetUserInfo("lee").PrivateUserPort <> PortBefore), 60)
            ' The other client listens once it has built its trees, just after it shows as online.
            Thread.Sleep(3000)
            ClickUser("lee", 2)
            FindDialog("kim", "lee")

            WaitFor(Function() UI(Function() Main.Socket.UserSocketList.ContainsKey("lee") AndAlso Main.Socket.UserSocketList("lee").IsConnect))
            Dim Link As Class_User = UI(Function() Main.Socket.UserSocketList("lee"))
            Thread.Sleep(2000)
            Assert.True(Link.IsConnect)
        Finally
            CloseDialogs()
            Child.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ReceiveFolderMenu_MakesTheFolderToOpen()
        Login("kim")
        Dim Lee As New Peer("lee")
        Dim ReceivePath As String = UI(Function() EnvironmentInfo.FileReceivePath)
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "receive" & Guid.NewGuid.ToString("N"))
        Try
            UI(Sub() EnvironmentInfo.FileReceivePath = Folder)
            ClickUser("lee", 2)
            Dim Dialog As Form_Dialog = FindDialog("kim", "lee")

            UI(Sub() Dialog.MainMenu_받은파일폴더열기.PerformClick())

            Assert.True(Directory.Exists(Folder))
        Finally
            UI(Sub() EnvironmentInfo.FileReceivePath = ReceivePath)
            CloseDialogs()
            Lee.Close()
        End Try
    End Sub

    ' The stand-in server's relay: a room's line goes to every other listed user who is online,
    ' not back to the sender and to no one unlisted; BE and BF are handed on in the order the
    ' receiving client reads them (sender first).
    <Fact>
    Public Sub Server_RelaysRoomFramesToTheOtherListedUsers()
        Messenger.Start()
        Dim Lee As New Peer("lee")
        Dim Park As New Peer("park")
        Dim Choi As New Peer("choi")
        Try
            Dim DialogGuid As String = Guid.NewGuid.ToString & "-lee"
            Dim Members As String = Users("lee", "park", "jung")
            SendLine(Lee, DialogGuid, Members, "하나")
            Assert.Equal(New String() {"AQ", "1", DialogGuid, "lee", Members}, Park.WaitFrame("AQ").Take(5).ToArray)
            Lee.Send("BF" & DialogGuid & Chr(2) & "1" & Chr(2) & Members)
            Assert.Equal(New String() {"BF", "1", "lee", DialogGuid, "1"}, Park.WaitFrame("BF"))
            Lee.Send("BE" & DialogGuid & Chr(2) & Members)
            Assert.Equal(New String() {"BE", "1", "lee", DialogGuid}, Park.WaitFrame("BE"))
            Lee.Send("BG3" & Chr(2) & "lee" & Chr(2) & "park" & Chr(2) & DialogGuid & Chr(2) & "1" & Chr(2) & "0")
            Assert.Equal(New String() {"BG", "1", "3", "lee", "park", DialogGuid, "1", "0"}, Park.WaitFrame("BG"))

            Thread.Sleep(500)
            SyncLock Lee.Frames
                Assert.DoesNotContain(Lee.Frames, Function(F) F(0) = "AQ" Or F(0) = "BF" Or F(0) = "BE" Or F(0) = "BG")
            End SyncLock
            SyncLock Choi.Frames
                Assert.DoesNotContain(Choi.Frames, Function(F) F(0) = "AQ" Or F(0) = "BF" Or F(0) = "BE" Or F(0) = "BG")
            End SyncLock
        Finally
            Lee.Close()
            Park.Close()
            Choi.Close()
        End Try
    End Sub

End Class
