<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Control
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Control))
        Me.ScreenPanel = New System.Windows.Forms.Panel()
        Me.Label_State = New System.Windows.Forms.Label()
        Me.ScreenBox = New System.Windows.Forms.PictureBox()
        Me.Panel_OutLine = New System.Windows.Forms.Panel()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Description_Label1 = New System.Windows.Forms.Label()
        Me.Panel_Encoding = New System.Windows.Forms.Panel()
        Me.PictureBox_Encoding = New System.Windows.Forms.PictureBox()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.MainMenu_파일 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_창닫기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_동작 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_디스플레이 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_설정 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_항상위 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_도움말 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu_홈페이지가기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.Panel_Lower = New System.Windows.Forms.Panel()
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer_Display = New System.Windows.Forms.Timer(Me.components)
        Me.ScreenPanel.SuspendLayout()
        CType(Me.ScreenBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_Encoding.SuspendLayout()
        CType(Me.PictureBox_Encoding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Lower.SuspendLayout()
        Me.SuspendLayout()
        '
        'ScreenPanel
        '
        Me.ScreenPanel.AllowDrop = True
        Me.ScreenPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScreenPanel.AutoScroll = True
        Me.ScreenPanel.BackColor = System.Drawing.Color.Black
        Me.ScreenPanel.Controls.Add(Me.Label_State)
        Me.ScreenPanel.Controls.Add(Me.ScreenBox)
        Me.ScreenPanel.Location = New System.Drawing.Point(0, 49)
        Me.ScreenPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScreenPanel.Name = "ScreenPanel"
        Me.ScreenPanel.Size = New System.Drawing.Size(478, 274)
        Me.ScreenPanel.TabIndex = 4
        '
        'Label_State
        '
        Me.Label_State.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_State.BackColor = System.Drawing.Color.Transparent
        Me.Label_State.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_State.ForeColor = System.Drawing.Color.White
        Me.Label_State.Location = New System.Drawing.Point(129, 6)
        Me.Label_State.Name = "Label_State"
        Me.Label_State.Size = New System.Drawing.Size(346, 12)
        Me.Label_State.TabIndex = 123
        Me.Label_State.Text = "Core Remote Control"
        Me.Label_State.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ScreenBox
        '
        Me.ScreenBox.BackColor = System.Drawing.Color.Black
        Me.ScreenBox.Location = New System.Drawing.Point(0, 0)
        Me.ScreenBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScreenBox.Name = "ScreenBox"
        Me.ScreenBox.Size = New System.Drawing.Size(135, 111)
        Me.ScreenBox.TabIndex = 2
        Me.ScreenBox.TabStop = False
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.Transparent
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Resize)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Lower)
        Me.Panel_OutLine.Controls.Add(Me.ScreenPanel)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(480, 350)
        Me.Panel_OutLine.TabIndex = 105
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Main.BackgroundImage = Global.Resource_Messenger.상단배경
        Me.Panel_Main.Controls.Add(Me.Description_Label1)
        Me.Panel_Main.Controls.Add(Me.Panel_Encoding)
        Me.Panel_Main.Controls.Add(Me.MainMenu)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(478, 24)
        Me.Panel_Main.TabIndex = 121
        '
        'Description_Label1
        '
        Me.Description_Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Description_Label1.BackColor = System.Drawing.Color.Transparent
        Me.Description_Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Description_Label1.ForeColor = System.Drawing.Color.Black
        Me.Description_Label1.Location = New System.Drawing.Point(243, 6)
        Me.Description_Label1.Name = "Description_Label1"
        Me.Description_Label1.Size = New System.Drawing.Size(177, 15)
        Me.Description_Label1.TabIndex = 120
        Me.Description_Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel_Encoding
        '
        Me.Panel_Encoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Encoding.Controls.Add(Me.PictureBox_Encoding)
        Me.Panel_Encoding.Location = New System.Drawing.Point(424, 4)
        Me.Panel_Encoding.Name = "Panel_Encoding"
        Me.Panel_Encoding.Size = New System.Drawing.Size(49, 16)
        Me.Panel_Encoding.TabIndex = 119
        '
        'PictureBox_Encoding
        '
        Me.PictureBox_Encoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Encoding.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Encoding.Enabled = False
        Me.PictureBox_Encoding.Image = Global.Resource_Messenger.인코딩바배경
        Me.PictureBox_Encoding.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Encoding.Name = "PictureBox_Encoding"
        Me.PictureBox_Encoding.Size = New System.Drawing.Size(49, 16)
        Me.PictureBox_Encoding.TabIndex = 97
        Me.PictureBox_Encoding.TabStop = False
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_파일, Me.MainMenu_동작, Me.MainMenu_설정, Me.MainMenu_도움말})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(478, 24)
        Me.MainMenu.Stretch = False
        Me.MainMenu.TabIndex = 62
        Me.MainMenu.Text = "MenuStrip1"
        '
        'MainMenu_파일
        '
        Me.MainMenu_파일.BackColor = System.Drawing.Color.Transparent
        Me.MainMenu_파일.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_창닫기})
        Me.MainMenu_파일.Name = "MainMenu_파일"
        Me.MainMenu_파일.Size = New System.Drawing.Size(58, 20)
        Me.MainMenu_파일.Text = "파일(&F)"
        '
        'MainMenu_창닫기
        '
        Me.MainMenu_창닫기.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_창닫기.Name = "MainMenu_창닫기"
        Me.MainMenu_창닫기.Size = New System.Drawing.Size(125, 22)
        Me.MainMenu_창닫기.Text = "끝내기(&Q)"
        '
        'MainMenu_동작
        '
        Me.MainMenu_동작.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_디스플레이})
        Me.MainMenu_동작.Name = "MainMenu_동작"
        Me.MainMenu_동작.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_동작.Text = "보기(&V)"
        '
        'MainMenu_디스플레이
        '
        Me.MainMenu_디스플레이.Enabled = False
        Me.MainMenu_디스플레이.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_디스플레이.Name = "MainMenu_디스플레이"
        Me.MainMenu_디스플레이.Size = New System.Drawing.Size(148, 22)
        Me.MainMenu_디스플레이.Text = "디스플레이(&D)"
        '
        'MainMenu_설정
        '
        Me.MainMenu_설정.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_항상위})
        Me.MainMenu_설정.Name = "MainMenu_설정"
        Me.MainMenu_설정.Size = New System.Drawing.Size(59, 20)
        Me.MainMenu_설정.Text = "설정(S)"
        '
        'MainMenu_항상위
        '
        Me.MainMenu_항상위.ForeColor = System.Drawing.Color.Black
        Me.MainMenu_항상위.Name = "MainMenu_항상위"
        Me.MainMenu_항상위.Size = New System.Drawing.Size(128, 22)
        Me.MainMenu_항상위.Text = "항상 위(&A)"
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
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Global.Resource_Messenger.타이틀아이콘
        Me.PictureBox_Icon.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(16, 14)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Icon.TabIndex = 116
        Me.PictureBox_Icon.TabStop = False
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Global.Resource_Messenger.메인화면_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(460, 330)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 107
        Me.PictureBox_Resize.TabStop = False
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(416, 5)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 105
        Me.PictureBox_Min.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Min, "작게")
        '
        'PictureBox_Max
        '
        Me.PictureBox_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Max.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Max.Image = Global.Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(437, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 104
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Max, "크게")
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(458, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox_Close, "끝내기")
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.Black
        Me.Label_Title.Location = New System.Drawing.Point(26, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(85, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "코어 원격 제어"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackColor = System.Drawing.Color.Black
        Me.PictureBox_Title.BackgroundImage = Global.Resource_Messenger.타이틀바
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(478, 25)
        Me.PictureBox_Title.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel_Lower
        '
        Me.Panel_Lower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Lower.BackColor = System.Drawing.Color.White
        Me.Panel_Lower.BackgroundImage = Global.Resource_Messenger.메인화면_하단상태바
        Me.Panel_Lower.Controls.Add(Me.Label_Info)
        Me.Panel_Lower.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel_Lower.Location = New System.Drawing.Point(0, 323)
        Me.Panel_Lower.Name = "Panel_Lower"
        Me.Panel_Lower.Size = New System.Drawing.Size(478, 25)
        Me.Panel_Lower.TabIndex = 115
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.AutoSize = True
        Me.Label_Info.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Info.Location = New System.Drawing.Point(5, 7)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(267, 12)
        Me.Label_Info.TabIndex = 122
        Me.Label_Info.Text = "Copyright ⓒ 2014 Soltato. All rights reserved."
        '
        'Timer_Display
        '
        Me.Timer_Display.Interval = 5000
        '
        'Form_Control
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(480, 350)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(480, 350)
        Me.Name = "Form_Control"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "코어 원격 제어"
        Me.ScreenPanel.ResumeLayout(False)
        CType(Me.ScreenBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        Me.Panel_Encoding.ResumeLayout(False)
        CType(Me.PictureBox_Encoding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Lower.ResumeLayout(False)
        Me.Panel_Lower.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ScreenPanel As System.Windows.Forms.Panel
    Friend WithEvents ScreenBox As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Lower As System.Windows.Forms.Panel
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Encoding As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Encoding As System.Windows.Forms.PictureBox
    Friend WithEvents Description_Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer_Display As System.Windows.Forms.Timer
    Friend WithEvents Label_State As System.Windows.Forms.Label
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MainMenu_파일 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_창닫기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_동작 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_디스플레이 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_도움말 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_항상위 As System.Windows.Forms.ToolStripMenuItem
End Class
