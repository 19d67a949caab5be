Partial Class Form_Dialog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Dialog))
        Me.PictureBox_파일 = New System.Windows.Forms.PictureBox()
        Me.Memo_Button = New System.Windows.Forms.PictureBox()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        Me.UserOtherText = New System.Windows.Forms.RichTextBox()
        Me.TextBox = New System.Windows.Forms.RichTextBox()
        Me.MiniPopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MiniPopupMenu_잘라내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_붙여넣기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MiniPopupMenu_모두선택 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendButton = New System.Windows.Forms.PictureBox()
        Me.UserListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.DialogLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.DialogTitle = New System.Windows.Forms.PictureBox()
        Me.LowerImage = New System.Windows.Forms.PictureBox()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.MainMenu_파일 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_대화내용저장하기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_받은파일폴더열기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_지난대화보기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_창닫기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_동작 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_초대하기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_쪽지보내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_파일보내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_원격제어요청 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_화상채팅요청 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_내상태설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_온라인 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_자리비움 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_다른작업중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_통화중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_회의중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_외근중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_내대화명설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_항상위 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_환경설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_도움말 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_홈페이지가기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox_UserInfo = New System.Windows.Forms.PictureBox()
        Me.CenterPanel = New System.Windows.Forms.Panel()
        Me.UserOther = New System.Windows.Forms.Panel()
        Me.RichTextBox = New RichTextBoxEx()
        Me.PopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PopupMenu_대화내용복사 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_대화내용모두선택 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_Encoding = New System.Windows.Forms.Panel()
        Me.PictureBox_Encoding = New System.Windows.Forms.PictureBox()
        Me.LinkLabel_파일 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_초대 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox_초대 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel_글꼴 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox_글꼴 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.LinkLabel_화상채팅 = New System.Windows.Forms.LinkLabel()
        Me.Video_Button = New System.Windows.Forms.PictureBox()
        Me.LinkLabel_원격제어 = New System.Windows.Forms.LinkLabel()
        Me.Remote_Button = New System.Windows.Forms.PictureBox()
        Me.LinkLabel_대화상대 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_쪽지쓰기 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox_파일, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Memo_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiniPopupMenu.SuspendLayout()
        CType(Me.SendButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DialogTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowerImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox_UserInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CenterPanel.SuspendLayout()
        Me.UserOther.SuspendLayout()
        Me.PopupMenu.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_Encoding.SuspendLayout()
        CType(Me.PictureBox_Encoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_초대, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_글꼴, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.Video_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Remote_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_파일
        '
        Me.PictureBox_파일.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_파일.Image = Global.My.Resources.Resource_Messenger.쪽지보내기_파일
        Me.PictureBox_파일.Location = New System.Drawing.Point(106, 5)
        Me.PictureBox_파일.Name = "PictureBox_파일"
        Me.PictureBox_파일.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_파일.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_파일.TabIndex = 44
        Me.PictureBox_파일.TabStop = False
        '
        'Memo_Button
        '
        Me.Memo_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Memo_Button.Image = Global.My.Resources.Resource_Messenger.쪽지보관함_새쪽지
        Me.Memo_Button.Location = New System.Drawing.Point(15, 28)
        Me.Memo_Button.Name = "Memo_Button"
        Me.Memo_Button.Size = New System.Drawing.Size(18, 16)
        Me.Memo_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Memo_Button.TabIndex = 42
        Me.Memo_Button.TabStop = False
        '
        'UserOtherText
        '
        Me.UserOtherText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserOtherText.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.UserOtherText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UserOtherText.ForeColor = System.Drawing.Color.Black
        Me.UserOtherText.Location = New System.Drawing.Point(5, 5)
        Me.UserOtherText.Name = "UserOtherText"
        Me.UserOtherText.ReadOnly = True
        Me.UserOtherText.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.UserOtherText.Size = New System.Drawing.Size(369, 32)
        Me.UserOtherText.TabIndex = 62
        Me.UserOtherText.Text = ""
        Me.UserOtherText.Visible = False
        '
        'TextBox
        '
        Me.TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox.BackColor = System.Drawing.Color.White
        Me.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox.ContextMenuStrip = Me.MiniPopupMenu
        Me.TextBox.AllowDrop = True
        Me.TextBox.EnableAutoDragDrop = True
        Me.TextBox.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox.ForeColor = System.Drawing.Color.Black
        Me.TextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.TextBox.Location = New System.Drawing.Point(5, 5)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TextBox.Size = New System.Drawing.Size(315, 45)
        Me.TextBox.TabIndex = 63
        Me.TextBox.Text = ""
        '
        'MiniPopupMenu
        '
        Me.MiniPopupMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MiniPopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MiniPopupMenu_잘라내기, Me.MiniPopupMenu_붙여넣기, Me.ToolStripSeparator2, Me.MiniPopupMenu_모두선택})
        Me.MiniPopupMenu.Name = "ImageMenu"
        Me.MiniPopupMenu.Size = New System.Drawing.Size(179, 76)
        '
        'MiniPopupMenu_잘라내기
        '
        Me.MiniPopupMenu_잘라내기.Name = "MiniPopupMenu_잘라내기"
        Me.MiniPopupMenu_잘라내기.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.MiniPopupMenu_잘라내기.Size = New System.Drawing.Size(178, 22)
        Me.MiniPopupMenu_잘라내기.Text = "잘라내기(&T)"
        '
        'MiniPopupMenu_붙여넣기
        '
        Me.MiniPopupMenu_붙여넣기.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_붙여넣기.Name = "MiniPopupMenu_붙여넣기"
        Me.MiniPopupMenu_붙여넣기.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.MiniPopupMenu_붙여넣기.Size = New System.Drawing.Size(178, 22)
        Me.MiniPopupMenu_붙여넣기.Text = "붙여넣기(&P)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(175, 6)
        '
        'MiniPopupMenu_모두선택
        '
        Me.MiniPopupMenu_모두선택.Name = "MiniPopupMenu_모두선택"
        Me.MiniPopupMenu_모두선택.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MiniPopupMenu_모두선택.Size = New System.Drawing.Size(178, 22)
        Me.MiniPopupMenu_모두선택.Text = "모두 선택(&A)"
        '
        'SendButton
        '
        Me.SendButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendButton.Image = Global.My.Resources.Resource_Messenger.대화창_보내기버튼
        Me.SendButton.Location = New System.Drawing.Point(324, 2)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(50, 50)
        Me.SendButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SendButton.TabIndex = 57
        Me.SendButton.TabStop = False
        '
        'UserListMenu
        '
        Me.UserListMenu.BackColor = System.Drawing.Color.White
        Me.UserListMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UserListMenu.ImageScalingSize = New System.Drawing.Size(18, 18)
        Me.UserListMenu.Name = "UserListMenu"
        Me.UserListMenu.Size = New System.Drawing.Size(61, 4)
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Title = "Background"
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'DialogLabel
        '
        Me.DialogLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DialogLabel.BackColor = System.Drawing.Color.Transparent
        Me.DialogLabel.ForeColor = System.Drawing.Color.Black
        Me.DialogLabel.Location = New System.Drawing.Point(24, 5)
        Me.DialogLabel.Name = "DialogLabel"
        Me.DialogLabel.Size = New System.Drawing.Size(348, 15)
        Me.DialogLabel.TabIndex = 56
        '
        'InfoLabel
        '
        Me.InfoLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.InfoLabel.ForeColor = System.Drawing.Color.Black
        Me.InfoLabel.Location = New System.Drawing.Point(26, 5)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(327, 15)
        Me.InfoLabel.TabIndex = 58
        '
        'DialogTitle
        '
        Me.DialogTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DialogTitle.BackColor = System.Drawing.Color.Transparent
        Me.DialogTitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DialogTitle.Image = Global.My.Resources.Resource_Messenger.대화창_대화상대
        Me.DialogTitle.Location = New System.Drawing.Point(306, 28)
        Me.DialogTitle.Name = "DialogTitle"
        Me.DialogTitle.Size = New System.Drawing.Size(16, 16)
        Me.DialogTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DialogTitle.TabIndex = 59
        Me.DialogTitle.TabStop = False
        '
        'LowerImage
        '
        Me.LowerImage.BackColor = System.Drawing.Color.Transparent
        Me.LowerImage.Image = Global.My.Resources.Resource_Messenger.쪽지보관함_대화함
        Me.LowerImage.Location = New System.Drawing.Point(4, 4)
        Me.LowerImage.Name = "LowerImage"
        Me.LowerImage.Size = New System.Drawing.Size(18, 18)
        Me.LowerImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LowerImage.TabIndex = 60
        Me.LowerImage.TabStop = False
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_파일, Me.MainMenu_동작, Me.MainMenu_설정, Me.MainMenu_도움말})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(377, 24)
        Me.MainMenu.Stretch = False
        Me.MainMenu.TabIndex = 62
        Me.MainMenu.Text = "MenuStrip1"
        '
        'MainMenu_파일
        '
        Me.MainMenu_파일.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu_파일.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_대화내용저장하기, Me.MainMenu_Line1, Me.MainMenu_받은파일폴더열기, Me.MainMenu_지난대화보기, Me.MainMenu_Line2, Me.MainMenu_창닫기})
        Me.MainMenu_파일.Name = "MainMenu_파일"
        Me.MainMenu_파일.Size = New System.Drawing.Size(58, 20)
        Me.MainMenu_파일.Text = "파일(&F)"
        '
        'MainMenu_대화내용저장하기
        '
        Me.MainMenu_대화내용저장하기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_대화내용저장하기.Name = "MainMenu_대화내용저장하기"
        Me.MainMenu_대화내용저장하기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_대화내용저장하기.Text = "대화 내용 저장 하기(&S)"
        '
        'MainMenu_Line1
        '
        Me.MainMenu_Line1.Name = "MainMenu_Line1"
        Me.MainMenu_Line1.Size = New System.Drawing.Size(193, 6)
        '
        'MainMenu_받은파일폴더열기
        '
        Me.MainMenu_받은파일폴더열기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_받은파일폴더열기.Name = "MainMenu_받은파일폴더열기"
        Me.MainMenu_받은파일폴더열기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_받은파일폴더열기.Text = "받은 파일 폴더 열기(&R)"
        '
        'MainMenu_지난대화보기
        '
        Me.MainMenu_지난대화보기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_지난대화보기.Name = "MainMenu_지난대화보기"
        Me.MainMenu_지난대화보기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_지난대화보기.Text = "지난 대화 보기(&L)"
        '
        'MainMenu_Line2
        '
        Me.MainMenu_Line2.Name = "MainMenu_Line2"
        Me.MainMenu_Line2.Size = New System.Drawing.Size(193, 6)
        '
        'MainMenu_창닫기
        '
        Me.MainMenu_창닫기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_창닫기.Name = "MainMenu_창닫기"
        Me.MainMenu_창닫기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_창닫기.Text = "대화 창 닫기(&X)"
        '
        'MainMenu_동작
        '
        Me.MainMenu_동작.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_초대하기, Me.MainMenu_Line3, Me.MainMenu_쪽지보내기, Me.MainMenu_파일보내기, Me.ToolStripMenuItem1, Me.MainMenu_원격제어요청, Me.MainMenu_화상채팅요청})
        Me.MainMenu_동작.Name = "MainMenu_동작"
        Me.MainMenu_동작.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_동작.Text = "동작(&A)"
        '
        'MainMenu_초대하기
        '
        Me.MainMenu_초대하기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_초대하기.Name = "MainMenu_초대하기"
        Me.MainMenu_초대하기.Size = New System.Drawing.Size(164, 22)
        Me.MainMenu_초대하기.Text = "초대 하기(&I)"
        '
        'MainMenu_Line3
        '
        Me.MainMenu_Line3.Name = "MainMenu_Line3"
        Me.MainMenu_Line3.Size = New System.Drawing.Size(161, 6)
        '
        'MainMenu_쪽지보내기
        '
        Me.MainMenu_쪽지보내기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_쪽지보내기.Name = "MainMenu_쪽지보내기"
        Me.MainMenu_쪽지보내기.Size = New System.Drawing.Size(164, 22)
        Me.MainMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
        '
        'MainMenu_파일보내기
        '
        Me.MainMenu_파일보내기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_파일보내기.Name = "MainMenu_파일보내기"
        Me.MainMenu_파일보내기.Size = New System.Drawing.Size(164, 22)
        Me.MainMenu_파일보내기.Text = "파일 보내기(&F)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(161, 6)
        '
        'MainMenu_원격제어요청
        '
        Me.MainMenu_원격제어요청.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_원격제어요청.Name = "MainMenu_원격제어요청"
        Me.MainMenu_원격제어요청.Size = New System.Drawing.Size(164, 22)
        Me.MainMenu_원격제어요청.Text = "원격제어 요청(&R)"
        '
        'MainMenu_화상채팅요청
        '
        Me.MainMenu_화상채팅요청.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_화상채팅요청.Name = "MainMenu_화상채팅요청"
        Me.MainMenu_화상채팅요청.Size = New System.Drawing.Size(164, 22)
        Me.MainMenu_화상채팅요청.Text = "화상채팅 요청(&V)"
        '
        'MainMenu_설정
        '
        Me.MainMenu_설정.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_내상태설정, Me.MainMenu_내대화명설정, Me.MainMenu_Line4, Me.MainMenu_항상위, Me.MainMenu_환경설정})
        Me.MainMenu_설정.Name = "MainMenu_설정"
        Me.MainMenu_설정.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_설정.Text = "설정(&S)"
        '
        'MainMenu_내상태설정
        '
        Me.MainMenu_내상태설정.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_온라인, Me.MainMenu_자리비움, Me.MainMenu_다른작업중, Me.MainMenu_통화중, Me.MainMenu_회의중, Me.MainMenu_외근중})
        Me.MainMenu_내상태설정.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_내상태설정.Name = "MainMenu_내상태설정"
        Me.MainMenu_내상태설정.Size = New System.Drawing.Size(173, 22)
        Me.MainMenu_내상태설정.Text = "내 상태 설정(&U)"
        '
        'MainMenu_온라인
        '
        Me.MainMenu_온라인.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_온라인.Image = Global.My.Resources.Resource_Messenger.온라인상태
        Me.MainMenu_온라인.ImageTransparentColor = System.Drawing.Color.White
        Me.MainMenu_온라인.Name = "MainMenu_온라인"
        Me.MainMenu_온라인.Size = New System.Drawing.Size(138, 22)
        Me.MainMenu_온라인.Text = "온라인"
        '
        'MainMenu_자리비움
        '
        Me.MainMenu_자리비움.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_자리비움.Image = Global.My.Resources.Resource_Messenger.자리비움상태
        Me.MainMenu_자리비움.ImageTransparentColor = System.Drawing.Color.White
        Me.MainMenu_자리비움.Name = "MainMenu_자리비움"
        Me.MainMenu_자리비움.Size = New System.Drawing.Size(138, 22)
        Me.MainMenu_자리비움.Text = "자리비움"
        '
        'MainMenu_다른작업중
        '
        Me.MainMenu_다른작업중.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_다른작업중.Image = Global.My.Resources.Resource_Messenger.다른작업중상태
        Me.MainMenu_다른작업중.ImageTransparentColor = System.Drawing.Color.White
        Me.MainMenu_다른작업중.Name = "MainMenu_다른작업중"
        Me.MainMenu_다른작업중.Size = New System.Drawing.Size(138, 22)
        Me.MainMenu_다른작업중.Text = "다른 작업 중"
        '
        'MainMenu_통화중
        '
        Me.MainMenu_통화중.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_통화중.Image = Global.My.Resources.Resource_Messenger.통화중상태
        Me.MainMenu_통화중.ImageTransparentColor = System.Drawing.Color.White
        Me.MainMenu_통화중.Name = "MainMenu_통화중"
        Me.MainMenu_통화중.Size = New System.Drawing.Size(138, 22)
        Me.MainMenu_통화중.Text = "통화 중"
        '
        'MainMenu_회의중
        '
        Me.MainMenu_회의중.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_회의중.Image = Global.My.Resources.Resource_Messenger.회의중상태
        Me.MainMenu_회의중.ImageTransparentColor = System.Drawing.Color.White
        Me.MainMenu_회의중.Name = "MainMenu_회의중"
        Me.MainMenu_회의중.Size = New System.Drawing.Size(138, 22)
        Me.MainMenu_회의중.Text = "회의 중"
        '
        'MainMenu_외근중
        '
        Me.MainMenu_외근중.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_외근중.Image = Global.My.Resources.Resource_Messenger.외근중상태
        Me.MainMenu_외근중.ImageTransparentColor = System.Drawing.Color.White
        Me.MainMenu_외근중.Name = "MainMenu_외근중"
        Me.MainMenu_외근중.Size = New System.Drawing.Size(138, 22)
        Me.MainMenu_외근중.Text = "외근 중"
        '
        'MainMenu_내대화명설정
        '
        Me.MainMenu_내대화명설정.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_내대화명설정.Name = "MainMenu_내대화명설정"
        Me.MainMenu_내대화명설정.Size = New System.Drawing.Size(173, 22)
        Me.MainMenu_내대화명설정.Text = "내 대화 명 설정(&N)"
        '
        'MainMenu_Line4
        '
        Me.MainMenu_Line4.Name = "MainMenu_Line4"
        Me.MainMenu_Line4.Size = New System.Drawing.Size(170, 6)
        '
        'MainMenu_항상위
        '
        Me.MainMenu_항상위.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_항상위.Name = "MainMenu_항상위"
        Me.MainMenu_항상위.Size = New System.Drawing.Size(173, 22)
        Me.MainMenu_항상위.Text = "항상 위(&A)"
        '
        'MainMenu_환경설정
        '
        Me.MainMenu_환경설정.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_환경설정.Name = "MainMenu_환경설정"
        Me.MainMenu_환경설정.Size = New System.Drawing.Size(173, 22)
        Me.MainMenu_환경설정.Text = "환경 설정(&S)"
        '
        'MainMenu_도움말
        '
        Me.MainMenu_도움말.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_홈페이지가기})
        Me.MainMenu_도움말.Name = "MainMenu_도움말"
        Me.MainMenu_도움말.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_도움말.Text = "정보(&H)"
        '
        'MainMenu_홈페이지가기
        '
        Me.MainMenu_홈페이지가기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_홈페이지가기.Name = "MainMenu_홈페이지가기"
        Me.MainMenu_홈페이지가기.Size = New System.Drawing.Size(197, 22)
        Me.MainMenu_홈페이지가기.Text = "zenletro 홈페이지(&G).."
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel4)
        Me.Panel_OutLine.Controls.Add(Me.CenterPanel)
        Me.Panel_OutLine.Controls.Add(Me.Panel3)
        Me.Panel_OutLine.Controls.Add(Me.Panel1)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.Panel2)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(379, 445)
        Me.Panel_OutLine.TabIndex = 105
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.PictureBox_UserInfo)
        Me.Panel4.Controls.Add(Me.DialogLabel)
        Me.Panel4.Location = New System.Drawing.Point(0, 74)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(377, 25)
        Me.Panel4.TabIndex = 111
        '
        'PictureBox_UserInfo
        '
        Me.PictureBox_UserInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox_UserInfo.Location = New System.Drawing.Point(5, 4)
        Me.PictureBox_UserInfo.Name = "PictureBox_UserInfo"
        Me.PictureBox_UserInfo.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_UserInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_UserInfo.TabIndex = 57
        Me.PictureBox_UserInfo.TabStop = False
        '
        'CenterPanel
        '
        Me.CenterPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CenterPanel.BackColor = System.Drawing.Color.White
        Me.CenterPanel.Controls.Add(Me.UserOther)
        Me.CenterPanel.Controls.Add(Me.RichTextBox)
        Me.CenterPanel.Location = New System.Drawing.Point(-1, 99)
        Me.CenterPanel.Name = "CenterPanel"
        Me.CenterPanel.Size = New System.Drawing.Size(379, 239)
        Me.CenterPanel.TabIndex = 110
        '
        'UserOther
        '
        Me.UserOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.UserOther.BackgroundImage = Global.My.Resources.Resource_Messenger.대화창_사용자상태바
        Me.UserOther.Controls.Add(Me.UserOtherText)
        Me.UserOther.Location = New System.Drawing.Point(0, -1)
        Me.UserOther.Name = "UserOther"
        Me.UserOther.Size = New System.Drawing.Size(379, 42)
        Me.UserOther.TabIndex = 109
        '
        'RichTextBox
        '
        Me.RichTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox.BackColor = System.Drawing.Color.White
        Me.RichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox.ContextMenuStrip = Me.PopupMenu
        Me.RichTextBox.DetectUrls = False
        Me.RichTextBox.AllowDrop = True
        Me.RichTextBox.EnableAutoDragDrop = True
        Me.RichTextBox.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.RichTextBox.Location = New System.Drawing.Point(4, 3)
        Me.RichTextBox.Name = "RichTextBox"
        Me.RichTextBox.ReadOnly = True
        Me.RichTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox.Size = New System.Drawing.Size(371, 233)
        Me.RichTextBox.TabIndex = 63
        Me.RichTextBox.Text = ""
        '
        'PopupMenu
        '
        Me.PopupMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PopupMenu_대화내용복사, Me.PopupMenu_대화내용모두선택})
        Me.PopupMenu.Name = "ImageMenu"
        Me.PopupMenu.Size = New System.Drawing.Size(231, 48)
        '
        'PopupMenu_대화내용복사
        '
        Me.PopupMenu_대화내용복사.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_대화내용복사.Name = "PopupMenu_대화내용복사"
        Me.PopupMenu_대화내용복사.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.PopupMenu_대화내용복사.Size = New System.Drawing.Size(230, 22)
        Me.PopupMenu_대화내용복사.Text = "대화내용 복사(&C)"
        '
        'PopupMenu_대화내용모두선택
        '
        Me.PopupMenu_대화내용모두선택.Name = "PopupMenu_대화내용모두선택"
        Me.PopupMenu_대화내용모두선택.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.PopupMenu_대화내용모두선택.Size = New System.Drawing.Size(230, 22)
        Me.PopupMenu_대화내용모두선택.Text = "대화내용 모두 선택(&A)"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.SendButton)
        Me.Panel3.Controls.Add(Me.TextBox)
        Me.Panel3.Location = New System.Drawing.Point(0, 364)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(377, 54)
        Me.Panel3.TabIndex = 109
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackgroundImage = Global.My.Resources.Resource_Messenger.대화창_중간상태바
        Me.Panel1.Controls.Add(Me.Panel_Encoding)
        Me.Panel1.Controls.Add(Me.LinkLabel_파일)
        Me.Panel1.Controls.Add(Me.LinkLabel_초대)
        Me.Panel1.Controls.Add(Me.PictureBox_초대)
        Me.Panel1.Controls.Add(Me.LinkLabel_글꼴)
        Me.Panel1.Controls.Add(Me.PictureBox_글꼴)
        Me.Panel1.Controls.Add(Me.PictureBox_파일)
        Me.Panel1.Location = New System.Drawing.Point(0, 338)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(377, 26)
        Me.Panel1.TabIndex = 108
        '
        'Panel_Encoding
        '
        Me.Panel_Encoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Encoding.Controls.Add(Me.PictureBox_Encoding)
        Me.Panel_Encoding.Location = New System.Drawing.Point(302, 5)
        Me.Panel_Encoding.Name = "Panel_Encoding"
        Me.Panel_Encoding.Size = New System.Drawing.Size(69, 16)
        Me.Panel_Encoding.TabIndex = 111
        '
        'PictureBox_Encoding
        '
        Me.PictureBox_Encoding.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Encoding.Image = Global.My.Resources.Resource_Messenger.대화창_투명도조절배경
        Me.PictureBox_Encoding.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Encoding.Name = "PictureBox_Encoding"
        Me.PictureBox_Encoding.Size = New System.Drawing.Size(69, 16)
        Me.PictureBox_Encoding.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Encoding.TabIndex = 0
        Me.PictureBox_Encoding.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Encoding, "투명도 설정")
        '
        'LinkLabel_파일
        '
        Me.LinkLabel_파일.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_파일.AutoSize = True
        Me.LinkLabel_파일.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_파일.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_파일.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_파일.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_파일.Location = New System.Drawing.Point(125, 8)
        Me.LinkLabel_파일.Name = "LinkLabel_파일"
        Me.LinkLabel_파일.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel_파일.TabIndex = 85
        Me.LinkLabel_파일.TabStop = True
        Me.LinkLabel_파일.Text = "파일"
        Me.LinkLabel_파일.UseCompatibleTextRendering = True
        '
        'LinkLabel_초대
        '
        Me.LinkLabel_초대.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_초대.AutoSize = True
        Me.LinkLabel_초대.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_초대.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_초대.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_초대.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_초대.Location = New System.Drawing.Point(74, 8)
        Me.LinkLabel_초대.Name = "LinkLabel_초대"
        Me.LinkLabel_초대.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel_초대.TabIndex = 84
        Me.LinkLabel_초대.TabStop = True
        Me.LinkLabel_초대.Text = "초대"
        Me.LinkLabel_초대.UseCompatibleTextRendering = True
        '
        'PictureBox_초대
        '
        Me.PictureBox_초대.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_초대.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_초대.Image = Global.My.Resources.Resource_Messenger.쪽지보내기_받는사람추가
        Me.PictureBox_초대.Location = New System.Drawing.Point(56, 6)
        Me.PictureBox_초대.Name = "PictureBox_초대"
        Me.PictureBox_초대.Size = New System.Drawing.Size(16, 14)
        Me.PictureBox_초대.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_초대.TabIndex = 83
        Me.PictureBox_초대.TabStop = False
        '
        'LinkLabel_글꼴
        '
        Me.LinkLabel_글꼴.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_글꼴.AutoSize = True
        Me.LinkLabel_글꼴.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_글꼴.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_글꼴.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_글꼴.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_글꼴.Location = New System.Drawing.Point(24, 8)
        Me.LinkLabel_글꼴.Name = "LinkLabel_글꼴"
        Me.LinkLabel_글꼴.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel_글꼴.TabIndex = 79
        Me.LinkLabel_글꼴.TabStop = True
        Me.LinkLabel_글꼴.Text = "글꼴"
        Me.LinkLabel_글꼴.UseCompatibleTextRendering = True
        '
        'PictureBox_글꼴
        '
        Me.PictureBox_글꼴.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_글꼴.Image = Global.My.Resources.Resource_Messenger.쪽지보내기_글꼴
        Me.PictureBox_글꼴.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox_글꼴.Name = "PictureBox_글꼴"
        Me.PictureBox_글꼴.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_글꼴.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_글꼴.TabIndex = 45
        Me.PictureBox_글꼴.TabStop = False
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.My.Resources.Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(318, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 107
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Max
        '
        Me.PictureBox_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Max.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Max.Image = Global.My.Resources.Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(338, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 106
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImage = Global.My.Resources.Resource_Messenger.대화창_하단막대
        Me.Panel2.Controls.Add(Me.PictureBox_Resize)
        Me.Panel2.Controls.Add(Me.LowerImage)
        Me.Panel2.Controls.Add(Me.InfoLabel)
        Me.Panel2.Location = New System.Drawing.Point(0, 418)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(377, 25)
        Me.Panel2.TabIndex = 104
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Global.My.Resources.Resource_Messenger.받은쪽지_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(359, 7)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 102
        Me.PictureBox_Resize.TabStop = False
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Global.My.Resources.Resource_Messenger.타이틀아이콘
        Me.PictureBox_Icon.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(16, 14)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Icon.TabIndex = 99
        Me.PictureBox_Icon.TabStop = False
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Main.BackgroundImage = Global.My.Resources.Resource_Messenger.상단배경
        Me.Panel_Main.Controls.Add(Me.LinkLabel_화상채팅)
        Me.Panel_Main.Controls.Add(Me.Video_Button)
        Me.Panel_Main.Controls.Add(Me.LinkLabel_원격제어)
        Me.Panel_Main.Controls.Add(Me.Remote_Button)
        Me.Panel_Main.Controls.Add(Me.LinkLabel_대화상대)
        Me.Panel_Main.Controls.Add(Me.DialogTitle)
        Me.Panel_Main.Controls.Add(Me.MainMenu)
        Me.Panel_Main.Controls.Add(Me.Memo_Button)
        Me.Panel_Main.Controls.Add(Me.LinkLabel_쪽지쓰기)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(377, 49)
        Me.Panel_Main.TabIndex = 98
        '
        'LinkLabel_화상채팅
        '
        Me.LinkLabel_화상채팅.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_화상채팅.AutoSize = True
        Me.LinkLabel_화상채팅.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_화상채팅.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_화상채팅.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_화상채팅.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_화상채팅.Location = New System.Drawing.Point(172, 31)
        Me.LinkLabel_화상채팅.Name = "LinkLabel_화상채팅"
        Me.LinkLabel_화상채팅.Size = New System.Drawing.Size(49, 18)
        Me.LinkLabel_화상채팅.TabIndex = 88
        Me.LinkLabel_화상채팅.TabStop = True
        Me.LinkLabel_화상채팅.Text = "화상채팅"
        Me.LinkLabel_화상채팅.UseCompatibleTextRendering = True
        '
        'Video_Button
        '
        Me.Video_Button.BackColor = System.Drawing.Color.Transparent
        Me.Video_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Video_Button.Image = Global.My.Resources.Resource_Messenger.대화창_화상채팅
        Me.Video_Button.Location = New System.Drawing.Point(153, 28)
        Me.Video_Button.Name = "Video_Button"
        Me.Video_Button.Size = New System.Drawing.Size(16, 16)
        Me.Video_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Video_Button.TabIndex = 87
        Me.Video_Button.TabStop = False
        '
        'LinkLabel_원격제어
        '
        Me.LinkLabel_원격제어.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_원격제어.AutoSize = True
        Me.LinkLabel_원격제어.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_원격제어.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_원격제어.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_원격제어.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_원격제어.Location = New System.Drawing.Point(98, 31)
        Me.LinkLabel_원격제어.Name = "LinkLabel_원격제어"
        Me.LinkLabel_원격제어.Size = New System.Drawing.Size(49, 18)
        Me.LinkLabel_원격제어.TabIndex = 86
        Me.LinkLabel_원격제어.TabStop = True
        Me.LinkLabel_원격제어.Text = "원격제어"
        Me.LinkLabel_원격제어.UseCompatibleTextRendering = True
        '
        'Remote_Button
        '
        Me.Remote_Button.BackColor = System.Drawing.Color.Transparent
        Me.Remote_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Remote_Button.Image = Global.My.Resources.Resource_Messenger.알림창_원격제어
        Me.Remote_Button.Location = New System.Drawing.Point(79, 28)
        Me.Remote_Button.Name = "Remote_Button"
        Me.Remote_Button.Size = New System.Drawing.Size(16, 16)
        Me.Remote_Button.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Remote_Button.TabIndex = 85
        Me.Remote_Button.TabStop = False
        '
        'LinkLabel_대화상대
        '
        Me.LinkLabel_대화상대.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_대화상대.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_대화상대.AutoSize = True
        Me.LinkLabel_대화상대.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_대화상대.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_대화상대.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_대화상대.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_대화상대.Location = New System.Drawing.Point(324, 31)
        Me.LinkLabel_대화상대.Name = "LinkLabel_대화상대"
        Me.LinkLabel_대화상대.Size = New System.Drawing.Size(49, 18)
        Me.LinkLabel_대화상대.TabIndex = 77
        Me.LinkLabel_대화상대.TabStop = True
        Me.LinkLabel_대화상대.Text = "대화상대"
        Me.LinkLabel_대화상대.UseCompatibleTextRendering = True
        '
        'LinkLabel_쪽지쓰기
        '
        Me.LinkLabel_쪽지쓰기.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel_쪽지쓰기.AutoSize = True
        Me.LinkLabel_쪽지쓰기.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_쪽지쓰기.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel_쪽지쓰기.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel_쪽지쓰기.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel_쪽지쓰기.Location = New System.Drawing.Point(35, 31)
        Me.LinkLabel_쪽지쓰기.Name = "LinkLabel_쪽지쓰기"
        Me.LinkLabel_쪽지쓰기.Size = New System.Drawing.Size(38, 18)
        Me.LinkLabel_쪽지쓰기.TabIndex = 80
        Me.LinkLabel_쪽지쓰기.TabStop = True
        Me.LinkLabel_쪽지쓰기.Text = "새쪽지"
        Me.LinkLabel_쪽지쓰기.UseCompatibleTextRendering = True
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.My.Resources.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(358, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.Location = New System.Drawing.Point(26, 5)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(286, 15)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "대화창"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackgroundImage = Global.My.Resources.Resource_Messenger.타이틀바
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(377, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Form_Dialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(379, 445)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(300, 315)
        Me.Name = "Form_Dialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "대화창"
        CType(Me.PictureBox_파일, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Memo_Button, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiniPopupMenu.ResumeLayout(False)
        CType(Me.SendButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DialogTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowerImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox_UserInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CenterPanel.ResumeLayout(False)
        Me.UserOther.ResumeLayout(False)
        Me.PopupMenu.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_Encoding.ResumeLayout(False)
        CType(Me.PictureBox_Encoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_초대, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_글꼴, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        CType(Me.Video_Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Remote_Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
