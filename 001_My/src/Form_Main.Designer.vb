Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.LoginPanel = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Picture_Logo = New System.Windows.Forms.PictureBox()
        Me.LoggingPanel = New System.Windows.Forms.Panel()
        Me.Label_Relogin1 = New System.Windows.Forms.Label()
        Me.Label_Relogin2 = New System.Windows.Forms.Label()
        Me.Picture_LoginCancel = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LoginPassword = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LoginID = New System.Windows.Forms.TextBox()
        Me.LoginPasswordLabel = New System.Windows.Forms.Label()
        Me.LoginIDLabel = New System.Windows.Forms.Label()
        Me.LoginButton = New System.Windows.Forms.PictureBox()
        Me.IDSaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutoLoginCheckBox = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Picture_Setting = New System.Windows.Forms.PictureBox()
        Me.TreePanel = New System.Windows.Forms.Panel()
        Me.Picture_Company = New System.Windows.Forms.PictureBox()
        Me.Picture_Private = New System.Windows.Forms.PictureBox()
        Me.Picture_Favorite = New System.Windows.Forms.PictureBox()
        Me.FavoriteTree = New ExtensionTreeview()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label_GroupToggle = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.CompanyTree = New ExtensionTreeview()
        Me.PrivateTree = New ExtensionTreeview()
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Picture_Memo = New System.Windows.Forms.PictureBox()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.MainMenu_파일 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_로그아웃 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_쪽지보관함열기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_받은파일폴더열기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_숨기기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_끝내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_친구 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_친구추가 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_친구삭제 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_Line3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_그룹추가 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_그룹이름변경 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_그룹삭제 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.MainMenu_Line5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu_메신저정보 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyImage = New System.Windows.Forms.PictureBox()
        Me.MyNickNameLabel = New System.Windows.Forms.Label()
        Me.MyName = New System.Windows.Forms.Label()
        Me.MemoLabel = New System.Windows.Forms.Label()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label_MainCopyright = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PopupMenu_쪽지보내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_대화하기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_파일보내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_Line1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_친구추가 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_친구삭제 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_Line2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_그룹추가 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_그룹이름변경 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_그룹삭제 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_Line3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_목록새로고침 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_Line4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_프로필 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_환경설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PopupMenu_그룹전체열기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupMenu_그룹전체닫기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MiniPopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MiniPopupMenu_내상태설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_온라인 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_자리비움 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_다른작업중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_통화중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_회의중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_외근중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_내대화명설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_Line1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MiniPopupMenu_로그아웃 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniPopupMenu_끝내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayPopupMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TrayPopupMenu_홈페이지가기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrayPopupMenu_내상태설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_온라인 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_자리비움 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_다른작업중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_통화중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_회의중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_외근중 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_환경설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_Line2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrayPopupMenu_로그인 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_로그아웃 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_Line3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrayPopupMenu_메신저열기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrayPopupMenu_끝내기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WaitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ReLoginTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_OutLine.SuspendLayout()
        Me.LoginPanel.SuspendLayout()
        CType(Me.Picture_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LoggingPanel.SuspendLayout()
        CType(Me.Picture_LoginCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.LoginButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.Picture_Setting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TreePanel.SuspendLayout()
        CType(Me.Picture_Company, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture_Private, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture_Favorite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.Picture_Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        CType(Me.MyImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupMenu.SuspendLayout()
        Me.MiniPopupMenu.SuspendLayout()
        Me.TrayPopupMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.White
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.LoginPanel)
        Me.Panel_OutLine.Controls.Add(Me.Panel5)
        Me.Panel_OutLine.Controls.Add(Me.TreePanel)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.Panel3)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(346, 468)
        Me.Panel_OutLine.TabIndex = 105
        '
        'LoginPanel
        '
        Me.LoginPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoginPanel.BackColor = System.Drawing.Color.White
        Me.LoginPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LoginPanel.Controls.Add(Me.Panel7)
        Me.LoginPanel.Controls.Add(Me.Picture_Logo)
        Me.LoginPanel.Controls.Add(Me.LoggingPanel)
        Me.LoginPanel.Controls.Add(Me.Panel4)
        Me.LoginPanel.Controls.Add(Me.Panel2)
        Me.LoginPanel.Controls.Add(Me.LoginPasswordLabel)
        Me.LoginPanel.Controls.Add(Me.LoginIDLabel)
        Me.LoginPanel.Controls.Add(Me.LoginButton)
        Me.LoginPanel.Controls.Add(Me.IDSaveCheckBox)
        Me.LoginPanel.Controls.Add(Me.AutoLoginCheckBox)
        Me.LoginPanel.Controls.Add(Me.Panel6)
        Me.LoginPanel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginPanel.Location = New System.Drawing.Point(0, 50)
        Me.LoginPanel.Name = "LoginPanel"
        Me.LoginPanel.Size = New System.Drawing.Size(344, 392)
        Me.LoginPanel.TabIndex = 106
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackgroundImage = Global.My.Resources.Resource_Messenger.메인화면_하단이미지
        Me.Panel7.Location = New System.Drawing.Point(0, 332)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(344, 60)
        Me.Panel7.TabIndex = 121
        '
        'Picture_Logo
        '
        Me.Picture_Logo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Picture_Logo.Image = Global.My.Resources.Resource_Messenger.메인화면_로고
        Me.Picture_Logo.Location = New System.Drawing.Point(59, 20)
        Me.Picture_Logo.Name = "Picture_Logo"
        Me.Picture_Logo.Size = New System.Drawing.Size(224, 63)
        Me.Picture_Logo.TabIndex = 118
        Me.Picture_Logo.TabStop = False
        '
        'LoggingPanel
        '
        Me.LoggingPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoggingPanel.BackColor = System.Drawing.Color.Transparent
        Me.LoggingPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LoggingPanel.Controls.Add(Me.Label_Relogin1)
        Me.LoggingPanel.Controls.Add(Me.Label_Relogin2)
        Me.LoggingPanel.Controls.Add(Me.Picture_LoginCancel)
        Me.LoggingPanel.Location = New System.Drawing.Point(41, 124)
        Me.LoggingPanel.Name = "LoggingPanel"
        Me.LoggingPanel.Size = New System.Drawing.Size(264, 172)
        Me.LoggingPanel.TabIndex = 55
        Me.LoggingPanel.Visible = False
        '
        'Label_Relogin1
        '
        Me.Label_Relogin1.ForeColor = System.Drawing.Color.Gray
        Me.Label_Relogin1.Location = New System.Drawing.Point(0, 24)
        Me.Label_Relogin1.Name = "Label_Relogin1"
        Me.Label_Relogin1.Size = New System.Drawing.Size(264, 15)
        Me.Label_Relogin1.TabIndex = 55
        Me.Label_Relogin1.Text = "서버 연결이 해제되었습니다."
        Me.Label_Relogin1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label_Relogin1.Visible = False
        '
        'Label_Relogin2
        '
        Me.Label_Relogin2.ForeColor = System.Drawing.Color.Gray
        Me.Label_Relogin2.Location = New System.Drawing.Point(0, 41)
        Me.Label_Relogin2.Name = "Label_Relogin2"
        Me.Label_Relogin2.Size = New System.Drawing.Size(264, 15)
        Me.Label_Relogin2.TabIndex = 54
        Me.Label_Relogin2.Text = "로그인을 재시도합니다."
        Me.Label_Relogin2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label_Relogin2.Visible = False
        '
        'Picture_LoginCancel
        '
        Me.Picture_LoginCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Picture_LoginCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture_LoginCancel.Image = Global.My.Resources.Resource_Messenger.메인화면_로그인취소1
        Me.Picture_LoginCancel.Location = New System.Drawing.Point(91, 61)
        Me.Picture_LoginCancel.Name = "Picture_LoginCancel"
        Me.Picture_LoginCancel.Size = New System.Drawing.Size(80, 22)
        Me.Picture_LoginCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_LoginCancel.TabIndex = 49
        Me.Picture_LoginCancel.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.LoginPassword)
        Me.Panel4.Location = New System.Drawing.Point(119, 172)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(157, 20)
        Me.Panel4.TabIndex = 114
        '
        'LoginPassword
        '
        Me.LoginPassword.BackColor = System.Drawing.Color.White
        Me.LoginPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LoginPassword.ForeColor = System.Drawing.Color.Black
        Me.LoginPassword.Location = New System.Drawing.Point(5, 5)
        Me.LoginPassword.MaxLength = 20
        Me.LoginPassword.Name = "LoginPassword"
        Me.LoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.LoginPassword.Size = New System.Drawing.Size(147, 14)
        Me.LoginPassword.TabIndex = 32
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.LoginID)
        Me.Panel2.Location = New System.Drawing.Point(119, 146)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(157, 20)
        Me.Panel2.TabIndex = 113
        '
        'LoginID
        '
        Me.LoginID.BackColor = System.Drawing.Color.White
        Me.LoginID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LoginID.ForeColor = System.Drawing.Color.Black
        Me.LoginID.Location = New System.Drawing.Point(5, 5)
        Me.LoginID.MaxLength = 20
        Me.LoginID.Name = "LoginID"
        Me.LoginID.Size = New System.Drawing.Size(147, 14)
        Me.LoginID.TabIndex = 31
        '
        'LoginPasswordLabel
        '
        Me.LoginPasswordLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoginPasswordLabel.AutoSize = True
        Me.LoginPasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.LoginPasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.LoginPasswordLabel.Location = New System.Drawing.Point(56, 177)
        Me.LoginPasswordLabel.Name = "LoginPasswordLabel"
        Me.LoginPasswordLabel.Size = New System.Drawing.Size(53, 12)
        Me.LoginPasswordLabel.TabIndex = 51
        Me.LoginPasswordLabel.Text = "비밀번호"
        '
        'LoginIDLabel
        '
        Me.LoginIDLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoginIDLabel.AutoSize = True
        Me.LoginIDLabel.BackColor = System.Drawing.Color.Transparent
        Me.LoginIDLabel.ForeColor = System.Drawing.Color.Black
        Me.LoginIDLabel.Location = New System.Drawing.Point(56, 151)
        Me.LoginIDLabel.Name = "LoginIDLabel"
        Me.LoginIDLabel.Size = New System.Drawing.Size(41, 12)
        Me.LoginIDLabel.TabIndex = 50
        Me.LoginIDLabel.Text = "아이디"
        '
        'LoginButton
        '
        Me.LoginButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LoginButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LoginButton.Image = Global.My.Resources.Resource_Messenger.메인화면_로그인1
        Me.LoginButton.Location = New System.Drawing.Point(216, 249)
        Me.LoginButton.Name = "LoginButton"
        Me.LoginButton.Size = New System.Drawing.Size(56, 22)
        Me.LoginButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LoginButton.TabIndex = 48
        Me.LoginButton.TabStop = False
        '
        'IDSaveCheckBox
        '
        Me.IDSaveCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.IDSaveCheckBox.AutoSize = True
        Me.IDSaveCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.IDSaveCheckBox.ForeColor = System.Drawing.Color.Black
        Me.IDSaveCheckBox.Location = New System.Drawing.Point(125, 205)
        Me.IDSaveCheckBox.Name = "IDSaveCheckBox"
        Me.IDSaveCheckBox.Size = New System.Drawing.Size(88, 16)
        Me.IDSaveCheckBox.TabIndex = 115
        Me.IDSaveCheckBox.Text = "아이디 저장"
        Me.IDSaveCheckBox.UseVisualStyleBackColor = False
        '
        'AutoLoginCheckBox
        '
        Me.AutoLoginCheckBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AutoLoginCheckBox.AutoSize = True
        Me.AutoLoginCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.AutoLoginCheckBox.Location = New System.Drawing.Point(125, 225)
        Me.AutoLoginCheckBox.Name = "AutoLoginCheckBox"
        Me.AutoLoginCheckBox.Size = New System.Drawing.Size(88, 16)
        Me.AutoLoginCheckBox.TabIndex = 116
        Me.AutoLoginCheckBox.Text = "자동 로그인"
        Me.AutoLoginCheckBox.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackgroundImage = Global.My.Resources.Resource_Messenger.메인화면_상단이미지
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(344, 90)
        Me.Panel6.TabIndex = 120
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.BackgroundImage = Global.My.Resources.Resource_Messenger.메인화면_하단바
        Me.Panel5.Controls.Add(Me.Picture_Setting)
        Me.Panel5.Location = New System.Drawing.Point(0, 394)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(344, 47)
        Me.Panel5.TabIndex = 112
        '
        'Picture_Setting
        '
        Me.Picture_Setting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture_Setting.BackColor = System.Drawing.Color.White
        Me.Picture_Setting.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture_Setting.Image = Global.My.Resources.Resource_Messenger.메인화면_환경설정
        Me.Picture_Setting.Location = New System.Drawing.Point(322, 6)
        Me.Picture_Setting.Name = "Picture_Setting"
        Me.Picture_Setting.Size = New System.Drawing.Size(16, 16)
        Me.Picture_Setting.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_Setting.TabIndex = 120
        Me.Picture_Setting.TabStop = False
        Me.ToolTip.SetToolTip(Me.Picture_Setting, "환경설정")
        '
        'TreePanel
        '
        Me.TreePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreePanel.BackColor = System.Drawing.Color.White
        Me.TreePanel.Controls.Add(Me.Picture_Company)
        Me.TreePanel.Controls.Add(Me.Picture_Private)
        Me.TreePanel.Controls.Add(Me.Picture_Favorite)
        Me.TreePanel.Controls.Add(Me.FavoriteTree)
        Me.TreePanel.Controls.Add(Me.Label_GroupToggle)
        Me.TreePanel.Controls.Add(Me.SearchButton)
        Me.TreePanel.Controls.Add(Me.Panel1)
        Me.TreePanel.Controls.Add(Me.CompanyTree)
        Me.TreePanel.Controls.Add(Me.PrivateTree)
        Me.TreePanel.Location = New System.Drawing.Point(0, 100)
        Me.TreePanel.Name = "TreePanel"
        Me.TreePanel.Size = New System.Drawing.Size(344, 294)
        Me.TreePanel.TabIndex = 111
        '
        'Picture_Company
        '
        Me.Picture_Company.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture_Company.BackColor = System.Drawing.Color.White
        Me.Picture_Company.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture_Company.Image = Global.My.Resources.Resource_Messenger.메인화면_조직도활성화버튼
        Me.Picture_Company.Location = New System.Drawing.Point(286, 6)
        Me.Picture_Company.Name = "Picture_Company"
        Me.Picture_Company.Size = New System.Drawing.Size(16, 16)
        Me.Picture_Company.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_Company.TabIndex = 316
        Me.Picture_Company.TabStop = False
        Me.ToolTip.SetToolTip(Me.Picture_Company, "회사그룹")
        '
        'Picture_Private
        '
        Me.Picture_Private.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture_Private.BackColor = System.Drawing.Color.White
        Me.Picture_Private.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture_Private.Image = Global.My.Resources.Resource_Messenger.메인화면_그룹비활성화버튼
        Me.Picture_Private.Location = New System.Drawing.Point(304, 6)
        Me.Picture_Private.Name = "Picture_Private"
        Me.Picture_Private.Size = New System.Drawing.Size(16, 16)
        Me.Picture_Private.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_Private.TabIndex = 315
        Me.Picture_Private.TabStop = False
        Me.ToolTip.SetToolTip(Me.Picture_Private, "개인그룹")
        '
        'Picture_Favorite
        '
        Me.Picture_Favorite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture_Favorite.BackColor = System.Drawing.Color.White
        Me.Picture_Favorite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture_Favorite.Image = Global.My.Resources.Resource_Messenger.메인화면_즐겨찾기비활성화버튼
        Me.Picture_Favorite.Location = New System.Drawing.Point(322, 6)
        Me.Picture_Favorite.Name = "Picture_Favorite"
        Me.Picture_Favorite.Size = New System.Drawing.Size(16, 16)
        Me.Picture_Favorite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_Favorite.TabIndex = 314
        Me.Picture_Favorite.TabStop = False
        Me.ToolTip.SetToolTip(Me.Picture_Favorite, "즐겨찾기")
        '
        'FavoriteTree
        '
        Me.FavoriteTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FavoriteTree.BackColor = System.Drawing.Color.White
        Me.FavoriteTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FavoriteTree.ForeColor = System.Drawing.Color.Black
        Me.FavoriteTree.HideSelection = False
        Me.FavoriteTree.ImageIndex = 0
        Me.FavoriteTree.ImageList = Me.ImageList
        Me.FavoriteTree.Indent = 22
        Me.FavoriteTree.ItemHeight = 19
        Me.FavoriteTree.Location = New System.Drawing.Point(4, 28)
        Me.FavoriteTree.Name = "FavoriteTree"
        Me.FavoriteTree.PathSeparator = "/"
        Me.FavoriteTree.SelectedImageIndex = 0
        Me.FavoriteTree.ShowLines = False
        Me.FavoriteTree.ShowNodeToolTips = True
        Me.FavoriteTree.ShowPlusMinus = False
        Me.FavoriteTree.ShowRootLines = False
        Me.FavoriteTree.Size = New System.Drawing.Size(334, 238)
        Me.FavoriteTree.TabIndex = 313
        Me.FavoriteTree.Visible = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "메인화면_폴더열림.bmp")
        Me.ImageList.Images.SetKeyName(1, "메인화면_폴더닫힘.bmp")
        Me.ImageList.Images.SetKeyName(2, "메인화면_오프라인상태.bmp")
        Me.ImageList.Images.SetKeyName(3, "메인화면_온라인상태.bmp")
        Me.ImageList.Images.SetKeyName(4, "메인화면_자리비움상태.bmp")
        Me.ImageList.Images.SetKeyName(5, "메인화면_다른작업중상태.bmp")
        Me.ImageList.Images.SetKeyName(6, "메인화면_통화중상태.bmp")
        Me.ImageList.Images.SetKeyName(7, "메인화면_회의중상태.bmp")
        Me.ImageList.Images.SetKeyName(8, "메인화면_외근중상태.bmp")
        Me.ImageList.Images.SetKeyName(9, "메인화면_즐겨찾기상태.bmp")
        '
        'Label_GroupToggle
        '
        Me.Label_GroupToggle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_GroupToggle.BackColor = System.Drawing.Color.Transparent
        Me.Label_GroupToggle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_GroupToggle.Font = New System.Drawing.Font("맑은 고딕", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_GroupToggle.ForeColor = System.Drawing.Color.DarkCyan
        Me.Label_GroupToggle.Location = New System.Drawing.Point(4, 7)
        Me.Label_GroupToggle.Name = "Label_GroupToggle"
        Me.Label_GroupToggle.Size = New System.Drawing.Size(276, 13)
        Me.Label_GroupToggle.TabIndex = 114
        Me.Label_GroupToggle.Text = "개인그룹을 표시하려면 여기를 클릭하세요."
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.Image = Global.My.Resources.Resource_Messenger.쪽지보관함_검색버튼
        Me.SearchButton.Location = New System.Drawing.Point(320, 270)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(20, 20)
        Me.SearchButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SearchButton.TabIndex = 113
        Me.SearchButton.TabStop = False
        Me.ToolTip.SetToolTip(Me.SearchButton, "검색")
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.SearchTextBox)
        Me.Panel1.Location = New System.Drawing.Point(4, 270)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(313, 20)
        Me.Panel1.TabIndex = 312
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchTextBox.BackColor = System.Drawing.Color.White
        Me.SearchTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchTextBox.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchTextBox.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchTextBox.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.SearchTextBox.Location = New System.Drawing.Point(5, 5)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(303, 14)
        Me.SearchTextBox.TabIndex = 158
        Me.SearchTextBox.Text = "그룹 또는 사원을 검색합니다."
        '
        'CompanyTree
        '
        Me.CompanyTree.AllowDrop = True
        Me.CompanyTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompanyTree.BackColor = System.Drawing.Color.White
        Me.CompanyTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CompanyTree.ForeColor = System.Drawing.Color.Black
        Me.CompanyTree.HideSelection = False
        Me.CompanyTree.ImageIndex = 0
        Me.CompanyTree.ImageList = Me.ImageList
        Me.CompanyTree.Indent = 22
        Me.CompanyTree.ItemHeight = 19
        Me.CompanyTree.Location = New System.Drawing.Point(4, 28)
        Me.CompanyTree.Name = "CompanyTree"
        Me.CompanyTree.PathSeparator = "/"
        Me.CompanyTree.SelectedImageIndex = 0
        Me.CompanyTree.ShowLines = False
        Me.CompanyTree.ShowNodeToolTips = True
        Me.CompanyTree.ShowPlusMinus = False
        Me.CompanyTree.ShowRootLines = False
        Me.CompanyTree.Size = New System.Drawing.Size(334, 238)
        Me.CompanyTree.TabIndex = 24
        '
        'PrivateTree
        '
        Me.PrivateTree.AllowDrop = True
        Me.PrivateTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrivateTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PrivateTree.ForeColor = System.Drawing.Color.Black
        Me.PrivateTree.HideSelection = False
        Me.PrivateTree.ImageIndex = 0
        Me.PrivateTree.ImageList = Me.ImageList
        Me.PrivateTree.Indent = 22
        Me.PrivateTree.ItemHeight = 19
        Me.PrivateTree.Location = New System.Drawing.Point(4, 28)
        Me.PrivateTree.Name = "PrivateTree"
        Me.PrivateTree.PathSeparator = "/"
        Me.PrivateTree.SelectedImageIndex = 0
        Me.PrivateTree.ShowLines = False
        Me.PrivateTree.ShowNodeToolTips = True
        Me.PrivateTree.ShowPlusMinus = False
        Me.PrivateTree.ShowRootLines = False
        Me.PrivateTree.Size = New System.Drawing.Size(334, 238)
        Me.PrivateTree.TabIndex = 25
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.My.Resources.Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(287, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 109
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Max
        '
        Me.PictureBox_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Max.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Max.Image = Global.My.Resources.Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(306, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 108
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Max, "크게")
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
        Me.Panel_Main.BackgroundImage = Global.My.Resources.Resource_Messenger.메인화면_상단바
        Me.Panel_Main.Controls.Add(Me.Picture_Memo)
        Me.Panel_Main.Controls.Add(Me.MainMenu)
        Me.Panel_Main.Controls.Add(Me.MyImage)
        Me.Panel_Main.Controls.Add(Me.MyNickNameLabel)
        Me.Panel_Main.Controls.Add(Me.MyName)
        Me.Panel_Main.Controls.Add(Me.MemoLabel)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(344, 75)
        Me.Panel_Main.TabIndex = 98
        '
        'Picture_Memo
        '
        Me.Picture_Memo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture_Memo.BackColor = System.Drawing.Color.White
        Me.Picture_Memo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picture_Memo.Image = Global.My.Resources.Resource_Messenger.메인화면_쪽지
        Me.Picture_Memo.Location = New System.Drawing.Point(304, 54)
        Me.Picture_Memo.Name = "Picture_Memo"
        Me.Picture_Memo.Size = New System.Drawing.Size(16, 16)
        Me.Picture_Memo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_Memo.TabIndex = 67
        Me.Picture_Memo.TabStop = False
        Me.ToolTip.SetToolTip(Me.Picture_Memo, "쪽지읽기")
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_파일, Me.MainMenu_친구, Me.MainMenu_설정, Me.MainMenu_도움말})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(344, 24)
        Me.MainMenu.TabIndex = 52
        '
        'MainMenu_파일
        '
        Me.MainMenu_파일.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu_파일.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_로그아웃, Me.MainMenu_Line1, Me.MainMenu_쪽지보관함열기, Me.MainMenu_받은파일폴더열기, Me.MainMenu_Line2, Me.MainMenu_숨기기, Me.MainMenu_끝내기})
        Me.MainMenu_파일.Name = "MainMenu_파일"
        Me.MainMenu_파일.Size = New System.Drawing.Size(58, 20)
        Me.MainMenu_파일.Text = "파일(&F)"
        '
        'MainMenu_로그아웃
        '
        Me.MainMenu_로그아웃.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu_로그아웃.Enabled = False
        Me.MainMenu_로그아웃.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_로그아웃.Name = "MainMenu_로그아웃"
        Me.MainMenu_로그아웃.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_로그아웃.Text = "로그아웃(&L)"
        '
        'MainMenu_Line1
        '
        Me.MainMenu_Line1.Name = "MainMenu_Line1"
        Me.MainMenu_Line1.Size = New System.Drawing.Size(193, 6)
        '
        'MainMenu_쪽지보관함열기
        '
        Me.MainMenu_쪽지보관함열기.Enabled = False
        Me.MainMenu_쪽지보관함열기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_쪽지보관함열기.ImageTransparentColor = System.Drawing.Color.White
        Me.MainMenu_쪽지보관함열기.Name = "MainMenu_쪽지보관함열기"
        Me.MainMenu_쪽지보관함열기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_쪽지보관함열기.Text = "쪽지 보관함 열기(&M)"
        '
        'MainMenu_받은파일폴더열기
        '
        Me.MainMenu_받은파일폴더열기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_받은파일폴더열기.Name = "MainMenu_받은파일폴더열기"
        Me.MainMenu_받은파일폴더열기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_받은파일폴더열기.Text = "받은 파일 폴더 열기(&D)"
        '
        'MainMenu_Line2
        '
        Me.MainMenu_Line2.Name = "MainMenu_Line2"
        Me.MainMenu_Line2.Size = New System.Drawing.Size(193, 6)
        '
        'MainMenu_숨기기
        '
        Me.MainMenu_숨기기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_숨기기.Name = "MainMenu_숨기기"
        Me.MainMenu_숨기기.ShortcutKeyDisplayString = ""
        Me.MainMenu_숨기기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_숨기기.Text = "숨기기(&H)"
        Me.MainMenu_숨기기.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'MainMenu_끝내기
        '
        Me.MainMenu_끝내기.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu_끝내기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_끝내기.Name = "MainMenu_끝내기"
        Me.MainMenu_끝내기.Size = New System.Drawing.Size(196, 22)
        Me.MainMenu_끝내기.Text = "끝내기(&X)"
        '
        'MainMenu_친구
        '
        Me.MainMenu_친구.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_친구추가, Me.MainMenu_친구삭제, Me.MainMenu_Line3, Me.MainMenu_그룹추가, Me.MainMenu_그룹이름변경, Me.MainMenu_그룹삭제})
        Me.MainMenu_친구.Name = "MainMenu_친구"
        Me.MainMenu_친구.Size = New System.Drawing.Size(62, 20)
        Me.MainMenu_친구.Text = "친구(&M)"
        '
        'MainMenu_친구추가
        '
        Me.MainMenu_친구추가.Enabled = False
        Me.MainMenu_친구추가.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_친구추가.Name = "MainMenu_친구추가"
        Me.MainMenu_친구추가.Size = New System.Drawing.Size(169, 22)
        Me.MainMenu_친구추가.Text = "친구 추가(&A)"
        '
        'MainMenu_친구삭제
        '
        Me.MainMenu_친구삭제.Enabled = False
        Me.MainMenu_친구삭제.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_친구삭제.Name = "MainMenu_친구삭제"
        Me.MainMenu_친구삭제.Size = New System.Drawing.Size(169, 22)
        Me.MainMenu_친구삭제.Text = "친구 삭제(&D)"
        '
        'MainMenu_Line3
        '
        Me.MainMenu_Line3.Name = "MainMenu_Line3"
        Me.MainMenu_Line3.Size = New System.Drawing.Size(166, 6)
        '
        'MainMenu_그룹추가
        '
        Me.MainMenu_그룹추가.Enabled = False
        Me.MainMenu_그룹추가.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_그룹추가.Name = "MainMenu_그룹추가"
        Me.MainMenu_그룹추가.Size = New System.Drawing.Size(169, 22)
        Me.MainMenu_그룹추가.Text = "그룹 추가(&N)"
        '
        'MainMenu_그룹이름변경
        '
        Me.MainMenu_그룹이름변경.Enabled = False
        Me.MainMenu_그룹이름변경.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_그룹이름변경.Name = "MainMenu_그룹이름변경"
        Me.MainMenu_그룹이름변경.Size = New System.Drawing.Size(169, 22)
        Me.MainMenu_그룹이름변경.Text = "그룹 이름 변경(&O)"
        '
        'MainMenu_그룹삭제
        '
        Me.MainMenu_그룹삭제.Enabled = False
        Me.MainMenu_그룹삭제.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_그룹삭제.Name = "MainMenu_그룹삭제"
        Me.MainMenu_그룹삭제.Size = New System.Drawing.Size(169, 22)
        Me.MainMenu_그룹삭제.Text = "그룹 삭제(&Q)"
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
        Me.MainMenu_내상태설정.Enabled = False
        Me.MainMenu_내상태설정.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_내상태설정.Name = "MainMenu_내상태설정"
        Me.MainMenu_내상태설정.Size = New System.Drawing.Size(156, 22)
        Me.MainMenu_내상태설정.Text = "내 상태 설정(&U)"
        '
        'MainMenu_온라인
        '
        Me.MainMenu_온라인.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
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
        Me.MainMenu_내대화명설정.Enabled = False
        Me.MainMenu_내대화명설정.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_내대화명설정.Name = "MainMenu_내대화명설정"
        Me.MainMenu_내대화명설정.Size = New System.Drawing.Size(156, 22)
        Me.MainMenu_내대화명설정.Text = "내 대화 명 설정"
        '
        'MainMenu_Line4
        '
        Me.MainMenu_Line4.Name = "MainMenu_Line4"
        Me.MainMenu_Line4.Size = New System.Drawing.Size(153, 6)
        '
        'MainMenu_항상위
        '
        Me.MainMenu_항상위.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_항상위.Name = "MainMenu_항상위"
        Me.MainMenu_항상위.Size = New System.Drawing.Size(156, 22)
        Me.MainMenu_항상위.Text = "항상 위(&A)"
        '
        'MainMenu_환경설정
        '
        Me.MainMenu_환경설정.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_환경설정.Name = "MainMenu_환경설정"
        Me.MainMenu_환경설정.Size = New System.Drawing.Size(156, 22)
        Me.MainMenu_환경설정.Text = "환경 설정(&S)"
        '
        'MainMenu_도움말
        '
        Me.MainMenu_도움말.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_홈페이지가기, Me.MainMenu_Line5, Me.MainMenu_메신저정보})
        Me.MainMenu_도움말.Name = "MainMenu_도움말"
        Me.MainMenu_도움말.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_도움말.Text = "정보(&H)"
        '
        'MainMenu_홈페이지가기
        '
        Me.MainMenu_홈페이지가기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_홈페이지가기.Name = "MainMenu_홈페이지가기"
        Me.MainMenu_홈페이지가기.Size = New System.Drawing.Size(188, 22)
        Me.MainMenu_홈페이지가기.Text = "zenletro 홈페이지(&S)"
        '
        'MainMenu_Line5
        '
        Me.MainMenu_Line5.Name = "MainMenu_Line5"
        Me.MainMenu_Line5.Size = New System.Drawing.Size(185, 6)
        '
        'MainMenu_메신저정보
        '
        Me.MainMenu_메신저정보.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_메신저정보.Name = "MainMenu_메신저정보"
        Me.MainMenu_메신저정보.Size = New System.Drawing.Size(188, 22)
        Me.MainMenu_메신저정보.Text = "메신저 정보(&I)"
        '
        'MyImage
        '
        Me.MyImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyImage.Image = Global.My.Resources.Resource_Messenger.메인화면_내사진
        Me.MyImage.ImageLocation = ""
        Me.MyImage.Location = New System.Drawing.Point(9, 27)
        Me.MyImage.Name = "MyImage"
        Me.MyImage.Size = New System.Drawing.Size(40, 40)
        Me.MyImage.TabIndex = 15
        Me.MyImage.TabStop = False
        Me.ToolTip.SetToolTip(Me.MyImage, "내 프로필")
        '
        'MyNickNameLabel
        '
        Me.MyNickNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyNickNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.MyNickNameLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyNickNameLabel.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MyNickNameLabel.ForeColor = System.Drawing.Color.Black
        Me.MyNickNameLabel.Location = New System.Drawing.Point(56, 32)
        Me.MyNickNameLabel.Name = "MyNickNameLabel"
        Me.MyNickNameLabel.Size = New System.Drawing.Size(278, 14)
        Me.MyNickNameLabel.TabIndex = 51
        '
        'MyName
        '
        Me.MyName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyName.BackColor = System.Drawing.Color.Transparent
        Me.MyName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MyName.ForeColor = System.Drawing.Color.Black
        Me.MyName.Location = New System.Drawing.Point(56, 53)
        Me.MyName.Name = "MyName"
        Me.MyName.Size = New System.Drawing.Size(219, 14)
        Me.MyName.TabIndex = 45
        '
        'MemoLabel
        '
        Me.MemoLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MemoLabel.AutoSize = True
        Me.MemoLabel.BackColor = System.Drawing.Color.Transparent
        Me.MemoLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MemoLabel.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MemoLabel.ForeColor = System.Drawing.Color.Black
        Me.MemoLabel.Location = New System.Drawing.Point(322, 60)
        Me.MemoLabel.Name = "MemoLabel"
        Me.MemoLabel.Size = New System.Drawing.Size(19, 11)
        Me.MemoLabel.TabIndex = 46
        Me.MemoLabel.Text = "(0)"
        Me.ToolTip.SetToolTip(Me.MemoLabel, "쪽지읽기")
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.My.Resources.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(325, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.Location = New System.Drawing.Point(26, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(109, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "코어 메신저 체험판"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Title.BackgroundImage = Global.My.Resources.Resource_Messenger.타이틀바
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(344, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BackgroundImage = Global.My.Resources.Resource_Messenger.메인화면_하단상태바
        Me.Panel3.Controls.Add(Me.Label_MainCopyright)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Location = New System.Drawing.Point(0, 441)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(344, 25)
        Me.Panel3.TabIndex = 100
        '
        'Label_MainCopyright
        '
        Me.Label_MainCopyright.AutoSize = True
        Me.Label_MainCopyright.BackColor = System.Drawing.Color.Transparent
        Me.Label_MainCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_MainCopyright.Font = New System.Drawing.Font("맑은 고딕", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MainCopyright.ForeColor = System.Drawing.Color.Black
        Me.Label_MainCopyright.Location = New System.Drawing.Point(2, 7)
        Me.Label_MainCopyright.Name = "Label_MainCopyright"
        Me.Label_MainCopyright.Size = New System.Drawing.Size(247, 13)
        Me.Label_MainCopyright.TabIndex = 105
        Me.Label_MainCopyright.Text = "Copyright ⓒ 2014 Soltato. All rights reserved."
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(326, 7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 104
        Me.PictureBox2.TabStop = False
        '
        'PopupMenu
        '
        Me.PopupMenu.BackColor = System.Drawing.Color.White
        Me.PopupMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.PopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PopupMenu_쪽지보내기, Me.PopupMenu_대화하기, Me.PopupMenu_파일보내기, Me.PopupMenu_Line1, Me.PopupMenu_친구추가, Me.PopupMenu_친구삭제, Me.PopupMenu_Line2, Me.PopupMenu_그룹추가, Me.PopupMenu_그룹이름변경, Me.PopupMenu_그룹삭제, Me.PopupMenu_Line3, Me.PopupMenu_목록새로고침, Me.PopupMenu_Line4, Me.PopupMenu_프로필, Me.PopupMenu_환경설정, Me.ToolStripMenuItem1, Me.PopupMenu_그룹전체열기, Me.PopupMenu_그룹전체닫기})
        Me.PopupMenu.Name = "ContextMenuStrip1"
        Me.PopupMenu.Size = New System.Drawing.Size(170, 320)
        '
        'PopupMenu_쪽지보내기
        '
        Me.PopupMenu_쪽지보내기.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_쪽지보내기.Name = "PopupMenu_쪽지보내기"
        Me.PopupMenu_쪽지보내기.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_쪽지보내기.Text = "쪽지 보내기(&M)"
        '
        'PopupMenu_대화하기
        '
        Me.PopupMenu_대화하기.Enabled = False
        Me.PopupMenu_대화하기.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_대화하기.Name = "PopupMenu_대화하기"
        Me.PopupMenu_대화하기.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_대화하기.Text = "대화 하기(&D)"
        '
        'PopupMenu_파일보내기
        '
        Me.PopupMenu_파일보내기.Enabled = False
        Me.PopupMenu_파일보내기.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_파일보내기.Name = "PopupMenu_파일보내기"
        Me.PopupMenu_파일보내기.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_파일보내기.Text = "파일 보내기(&F)"
        '
        'PopupMenu_Line1
        '
        Me.PopupMenu_Line1.Name = "PopupMenu_Line1"
        Me.PopupMenu_Line1.Size = New System.Drawing.Size(166, 6)
        '
        'PopupMenu_친구추가
        '
        Me.PopupMenu_친구추가.Enabled = False
        Me.PopupMenu_친구추가.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_친구추가.Name = "PopupMenu_친구추가"
        Me.PopupMenu_친구추가.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_친구추가.Text = "친구 추가(&A)"
        '
        'PopupMenu_친구삭제
        '
        Me.PopupMenu_친구삭제.Enabled = False
        Me.PopupMenu_친구삭제.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_친구삭제.Name = "PopupMenu_친구삭제"
        Me.PopupMenu_친구삭제.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_친구삭제.Text = "친구 삭제(&D)"
        '
        'PopupMenu_Line2
        '
        Me.PopupMenu_Line2.Name = "PopupMenu_Line2"
        Me.PopupMenu_Line2.Size = New System.Drawing.Size(166, 6)
        '
        'PopupMenu_그룹추가
        '
        Me.PopupMenu_그룹추가.Enabled = False
        Me.PopupMenu_그룹추가.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_그룹추가.Name = "PopupMenu_그룹추가"
        Me.PopupMenu_그룹추가.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_그룹추가.Text = "그룹 추가(&N)"
        '
        'PopupMenu_그룹이름변경
        '
        Me.PopupMenu_그룹이름변경.Enabled = False
        Me.PopupMenu_그룹이름변경.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_그룹이름변경.Name = "PopupMenu_그룹이름변경"
        Me.PopupMenu_그룹이름변경.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_그룹이름변경.Text = "그룹 이름 변경(&P)"
        '
        'PopupMenu_그룹삭제
        '
        Me.PopupMenu_그룹삭제.Enabled = False
        Me.PopupMenu_그룹삭제.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_그룹삭제.Name = "PopupMenu_그룹삭제"
        Me.PopupMenu_그룹삭제.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_그룹삭제.Text = "그룹 삭제(&Q)"
        '
        'PopupMenu_Line3
        '
        Me.PopupMenu_Line3.Name = "PopupMenu_Line3"
        Me.PopupMenu_Line3.Size = New System.Drawing.Size(166, 6)
        '
        'PopupMenu_목록새로고침
        '
        Me.PopupMenu_목록새로고침.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_목록새로고침.Name = "PopupMenu_목록새로고침"
        Me.PopupMenu_목록새로고침.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_목록새로고침.Text = "목록 새로 고침(&R)"
        '
        'PopupMenu_Line4
        '
        Me.PopupMenu_Line4.Name = "PopupMenu_Line4"
        Me.PopupMenu_Line4.Size = New System.Drawing.Size(166, 6)
        '
        'PopupMenu_프로필
        '
        Me.PopupMenu_프로필.Enabled = False
        Me.PopupMenu_프로필.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_프로필.Name = "PopupMenu_프로필"
        Me.PopupMenu_프로필.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_프로필.Text = "프로필(&P)"
        '
        'PopupMenu_환경설정
        '
        Me.PopupMenu_환경설정.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_환경설정.Name = "PopupMenu_환경설정"
        Me.PopupMenu_환경설정.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_환경설정.Text = "환경 설정(F9)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(166, 6)
        '
        'PopupMenu_그룹전체열기
        '
        Me.PopupMenu_그룹전체열기.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_그룹전체열기.Name = "PopupMenu_그룹전체열기"
        Me.PopupMenu_그룹전체열기.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_그룹전체열기.Text = "그룹 전체 열기(&P)"
        '
        'PopupMenu_그룹전체닫기
        '
        Me.PopupMenu_그룹전체닫기.ForeColor = System.Drawing.Color.Black
        Me.PopupMenu_그룹전체닫기.Name = "PopupMenu_그룹전체닫기"
        Me.PopupMenu_그룹전체닫기.Size = New System.Drawing.Size(169, 22)
        Me.PopupMenu_그룹전체닫기.Text = "그룹 전체 닫기(&C)"
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.BackColor = System.Drawing.Color.White
        Me.ToolTip.ForeColor = System.Drawing.Color.Black
        Me.ToolTip.InitialDelay = 100
        Me.ToolTip.ReshowDelay = 100
        '
        'MiniPopupMenu
        '
        Me.MiniPopupMenu.BackColor = System.Drawing.Color.White
        Me.MiniPopupMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MiniPopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MiniPopupMenu_내상태설정, Me.MiniPopupMenu_내대화명설정, Me.MiniPopupMenu_Line1, Me.MiniPopupMenu_로그아웃, Me.MiniPopupMenu_끝내기})
        Me.MiniPopupMenu.Name = "ContextMenuStrip2"
        Me.MiniPopupMenu.Size = New System.Drawing.Size(157, 98)
        '
        'MiniPopupMenu_내상태설정
        '
        Me.MiniPopupMenu_내상태설정.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MiniPopupMenu_온라인, Me.MiniPopupMenu_자리비움, Me.MiniPopupMenu_다른작업중, Me.MiniPopupMenu_통화중, Me.MiniPopupMenu_회의중, Me.MiniPopupMenu_외근중})
        Me.MiniPopupMenu_내상태설정.Enabled = False
        Me.MiniPopupMenu_내상태설정.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_내상태설정.Name = "MiniPopupMenu_내상태설정"
        Me.MiniPopupMenu_내상태설정.Size = New System.Drawing.Size(156, 22)
        Me.MiniPopupMenu_내상태설정.Text = "내 상태 설정(&U)"
        '
        'MiniPopupMenu_온라인
        '
        Me.MiniPopupMenu_온라인.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_온라인.Image = Global.My.Resources.Resource_Messenger.온라인상태
        Me.MiniPopupMenu_온라인.ImageTransparentColor = System.Drawing.Color.White
        Me.MiniPopupMenu_온라인.Name = "MiniPopupMenu_온라인"
        Me.MiniPopupMenu_온라인.Size = New System.Drawing.Size(138, 22)
        Me.MiniPopupMenu_온라인.Text = "온라인"
        '
        'MiniPopupMenu_자리비움
        '
        Me.MiniPopupMenu_자리비움.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_자리비움.Image = Global.My.Resources.Resource_Messenger.자리비움상태
        Me.MiniPopupMenu_자리비움.ImageTransparentColor = System.Drawing.Color.White
        Me.MiniPopupMenu_자리비움.Name = "MiniPopupMenu_자리비움"
        Me.MiniPopupMenu_자리비움.Size = New System.Drawing.Size(138, 22)
        Me.MiniPopupMenu_자리비움.Text = "자리비움"
        '
        'MiniPopupMenu_다른작업중
        '
        Me.MiniPopupMenu_다른작업중.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_다른작업중.Image = Global.My.Resources.Resource_Messenger.다른작업중상태
        Me.MiniPopupMenu_다른작업중.ImageTransparentColor = System.Drawing.Color.White
        Me.MiniPopupMenu_다른작업중.Name = "MiniPopupMenu_다른작업중"
        Me.MiniPopupMenu_다른작업중.Size = New System.Drawing.Size(138, 22)
        Me.MiniPopupMenu_다른작업중.Text = "다른 작업 중"
        '
        'MiniPopupMenu_통화중
        '
        Me.MiniPopupMenu_통화중.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_통화중.Image = Global.My.Resources.Resource_Messenger.통화중상태
        Me.MiniPopupMenu_통화중.ImageTransparentColor = System.Drawing.Color.White
        Me.MiniPopupMenu_통화중.Name = "MiniPopupMenu_통화중"
        Me.MiniPopupMenu_통화중.Size = New System.Drawing.Size(138, 22)
        Me.MiniPopupMenu_통화중.Text = "통화 중"
        '
        'MiniPopupMenu_회의중
        '
        Me.MiniPopupMenu_회의중.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_회의중.Image = Global.My.Resources.Resource_Messenger.회의중상태
        Me.MiniPopupMenu_회의중.ImageTransparentColor = System.Drawing.Color.White
        Me.MiniPopupMenu_회의중.Name = "MiniPopupMenu_회의중"
        Me.MiniPopupMenu_회의중.Size = New System.Drawing.Size(138, 22)
        Me.MiniPopupMenu_회의중.Text = "회의 중"
        '
        'MiniPopupMenu_외근중
        '
        Me.MiniPopupMenu_외근중.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_외근중.Image = Global.My.Resources.Resource_Messenger.외근중상태
        Me.MiniPopupMenu_외근중.ImageTransparentColor = System.Drawing.Color.White
        Me.MiniPopupMenu_외근중.Name = "MiniPopupMenu_외근중"
        Me.MiniPopupMenu_외근중.Size = New System.Drawing.Size(138, 22)
        Me.MiniPopupMenu_외근중.Text = "외근 중"
        '
        'MiniPopupMenu_내대화명설정
        '
        Me.MiniPopupMenu_내대화명설정.Enabled = False
        Me.MiniPopupMenu_내대화명설정.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_내대화명설정.Name = "MiniPopupMenu_내대화명설정"
        Me.MiniPopupMenu_내대화명설정.Size = New System.Drawing.Size(156, 22)
        Me.MiniPopupMenu_내대화명설정.Text = "대화명 설정"
        '
        'MiniPopupMenu_Line1
        '
        Me.MiniPopupMenu_Line1.Name = "MiniPopupMenu_Line1"
        Me.MiniPopupMenu_Line1.Size = New System.Drawing.Size(153, 6)
        '
        'MiniPopupMenu_로그아웃
        '
        Me.MiniPopupMenu_로그아웃.Enabled = False
        Me.MiniPopupMenu_로그아웃.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_로그아웃.Name = "MiniPopupMenu_로그아웃"
        Me.MiniPopupMenu_로그아웃.Size = New System.Drawing.Size(156, 22)
        Me.MiniPopupMenu_로그아웃.Text = "로그아웃(&L)"
        '
        'MiniPopupMenu_끝내기
        '
        Me.MiniPopupMenu_끝내기.ForeColor = System.Drawing.Color.Black
        Me.MiniPopupMenu_끝내기.Name = "MiniPopupMenu_끝내기"
        Me.MiniPopupMenu_끝내기.Size = New System.Drawing.Size(156, 22)
        Me.MiniPopupMenu_끝내기.Text = "끝내기(&E)"
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenuStrip = Me.TrayPopupMenu
        Me.TrayIcon.Visible = True
        '
        'TrayPopupMenu
        '
        Me.TrayPopupMenu.BackColor = System.Drawing.Color.White
        Me.TrayPopupMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TrayPopupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrayPopupMenu_홈페이지가기, Me.ToolStripSeparator1, Me.TrayPopupMenu_내상태설정, Me.TrayPopupMenu_환경설정, Me.TrayPopupMenu_Line2, Me.TrayPopupMenu_로그인, Me.TrayPopupMenu_로그아웃, Me.TrayPopupMenu_Line3, Me.TrayPopupMenu_메신저열기, Me.TrayPopupMenu_끝내기})
        Me.TrayPopupMenu.Name = "TrayPopupMenu"
        Me.TrayPopupMenu.Size = New System.Drawing.Size(189, 176)
        '
        'TrayPopupMenu_홈페이지가기
        '
        Me.TrayPopupMenu_홈페이지가기.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_홈페이지가기.Name = "TrayPopupMenu_홈페이지가기"
        Me.TrayPopupMenu_홈페이지가기.Size = New System.Drawing.Size(188, 22)
        Me.TrayPopupMenu_홈페이지가기.Text = "zenletro 홈페이지(&S)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(185, 6)
        '
        'TrayPopupMenu_내상태설정
        '
        Me.TrayPopupMenu_내상태설정.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrayPopupMenu_온라인, Me.TrayPopupMenu_자리비움, Me.TrayPopupMenu_다른작업중, Me.TrayPopupMenu_통화중, Me.TrayPopupMenu_회의중, Me.TrayPopupMenu_외근중})
        Me.TrayPopupMenu_내상태설정.Enabled = False
        Me.TrayPopupMenu_내상태설정.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_내상태설정.Name = "TrayPopupMenu_내상태설정"
        Me.TrayPopupMenu_내상태설정.Size = New System.Drawing.Size(188, 22)
        Me.TrayPopupMenu_내상태설정.Text = "내 상태 설정(&U)"
        '
        'TrayPopupMenu_온라인
        '
        Me.TrayPopupMenu_온라인.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_온라인.Image = Global.My.Resources.Resource_Messenger.온라인상태
        Me.TrayPopupMenu_온라인.ImageTransparentColor = System.Drawing.Color.White
        Me.TrayPopupMenu_온라인.Name = "TrayPopupMenu_온라인"
        Me.TrayPopupMenu_온라인.Size = New System.Drawing.Size(138, 22)
        Me.TrayPopupMenu_온라인.Text = "온라인"
        '
        'TrayPopupMenu_자리비움
        '
        Me.TrayPopupMenu_자리비움.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_자리비움.Image = Global.My.Resources.Resource_Messenger.자리비움상태
        Me.TrayPopupMenu_자리비움.ImageTransparentColor = System.Drawing.Color.White
        Me.TrayPopupMenu_자리비움.Name = "TrayPopupMenu_자리비움"
        Me.TrayPopupMenu_자리비움.Size = New System.Drawing.Size(138, 22)
        Me.TrayPopupMenu_자리비움.Text = "자리비움"
        '
        'TrayPopupMenu_다른작업중
        '
        Me.TrayPopupMenu_다른작업중.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_다른작업중.Image = Global.My.Resources.Resource_Messenger.다른작업중상태
        Me.TrayPopupMenu_다른작업중.ImageTransparentColor = System.Drawing.Color.White
        Me.TrayPopupMenu_다른작업중.Name = "TrayPopupMenu_다른작업중"
        Me.TrayPopupMenu_다른작업중.Size = New System.Drawing.Size(138, 22)
        Me.TrayPopupMenu_다른작업중.Text = "다른 작업 중"
        '
        'TrayPopupMenu_통화중
        '
        Me.TrayPopupMenu_통화중.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_통화중.Image = Global.My.Resources.Resource_Messenger.통화중상태
        Me.TrayPopupMenu_통화중.ImageTransparentColor = System.Drawing.Color.White
        Me.TrayPopupMenu_통화중.Name = "TrayPopupMenu_통화중"
        Me.TrayPopupMenu_통화중.Size = New System.Drawing.Size(138, 22)
        Me.TrayPopupMenu_통화중.Text = "통화 중"
        '
        'TrayPopupMenu_회의중
        '
        Me.TrayPopupMenu_회의중.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_회의중.Image = Global.My.Resources.Resource_Messenger.회의중상태
        Me.TrayPopupMenu_회의중.ImageTransparentColor = System.Drawing.Color.White
        Me.TrayPopupMenu_회의중.Name = "TrayPopupMenu_회의중"
        Me.TrayPopupMenu_회의중.Size = New System.Drawing.Size(138, 22)
        Me.TrayPopupMenu_회의중.Text = "회의 중"
        '
        'TrayPopupMenu_외근중
        '
        Me.TrayPopupMenu_외근중.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_외근중.Image = Global.My.Resources.Resource_Messenger.외근중상태
        Me.TrayPopupMenu_외근중.ImageTransparentColor = System.Drawing.Color.White
        Me.TrayPopupMenu_외근중.Name = "TrayPopupMenu_외근중"
        Me.TrayPopupMenu_외근중.Size = New System.Drawing.Size(138, 22)
        Me.TrayPopupMenu_외근중.Text = "외근 중"
        '
        'TrayPopupMenu_환경설정
        '
        Me.TrayPopupMenu_환경설정.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_환경설정.Name = "TrayPopupMenu_환경설정"
        Me.TrayPopupMenu_환경설정.Size = New System.Drawing.Size(188, 22)
        Me.TrayPopupMenu_환경설정.Text = "환경 설정(&C)"
        '
        'TrayPopupMenu_Line2
        '
        Me.TrayPopupMenu_Line2.Name = "TrayPopupMenu_Line2"
        Me.TrayPopupMenu_Line2.Size = New System.Drawing.Size(185, 6)
        '
        'TrayPopupMenu_로그인
        '
        Me.TrayPopupMenu_로그인.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_로그인.Name = "TrayPopupMenu_로그인"
        Me.TrayPopupMenu_로그인.Size = New System.Drawing.Size(188, 22)
        Me.TrayPopupMenu_로그인.Text = "로그인(&O)"
        '
        'TrayPopupMenu_로그아웃
        '
        Me.TrayPopupMenu_로그아웃.Enabled = False
        Me.TrayPopupMenu_로그아웃.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_로그아웃.Name = "TrayPopupMenu_로그아웃"
        Me.TrayPopupMenu_로그아웃.Size = New System.Drawing.Size(188, 22)
        Me.TrayPopupMenu_로그아웃.Text = "로그아웃(&L)"
        '
        'TrayPopupMenu_Line3
        '
        Me.TrayPopupMenu_Line3.Name = "TrayPopupMenu_Line3"
        Me.TrayPopupMenu_Line3.Size = New System.Drawing.Size(185, 6)
        '
        'TrayPopupMenu_메신저열기
        '
        Me.TrayPopupMenu_메신저열기.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_메신저열기.Name = "TrayPopupMenu_메신저열기"
        Me.TrayPopupMenu_메신저열기.Size = New System.Drawing.Size(188, 22)
        Me.TrayPopupMenu_메신저열기.Text = "메신저 열기(&D)"
        '
        'TrayPopupMenu_끝내기
        '
        Me.TrayPopupMenu_끝내기.ForeColor = System.Drawing.Color.Black
        Me.TrayPopupMenu_끝내기.Name = "TrayPopupMenu_끝내기"
        Me.TrayPopupMenu_끝내기.Size = New System.Drawing.Size(188, 22)
        Me.TrayPopupMenu_끝내기.Text = "끝내기(&X)"
        '
        'ActionTimer
        '
        Me.ActionTimer.Interval = 60000
        '
        'StateTimer
        '
        Me.StateTimer.Interval = 50
        '
        'WaitTimer
        '
        Me.WaitTimer.Interval = 60000
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Title = "Background"
        '
        'ReLoginTimer
        '
        Me.ReLoginTimer.Interval = 30000
        '
        'Form_Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(346, 468)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(310, 390)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "코어 메신저 체험판"
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        Me.LoginPanel.ResumeLayout(False)
        Me.LoginPanel.PerformLayout()
        CType(Me.Picture_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LoggingPanel.ResumeLayout(False)
        Me.LoggingPanel.PerformLayout()
        CType(Me.Picture_LoginCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.LoginButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.Picture_Setting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TreePanel.ResumeLayout(False)
        Me.TreePanel.PerformLayout()
        CType(Me.Picture_Company, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture_Private, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture_Favorite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        CType(Me.Picture_Memo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.MyImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupMenu.ResumeLayout(False)
        Me.MiniPopupMenu.ResumeLayout(False)
        Me.TrayPopupMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
