<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_Close = New My.Controls.Control_Button
        Me.Button_Min = New My.Controls.Control_Button
        Me.Panel_OutLine = New System.Windows.Forms.Panel
        Me.Panel_Title = New System.Windows.Forms.Panel
        Me.Label_Title = New System.Windows.Forms.Label
        Me.Panel_Lower = New System.Windows.Forms.Panel
        Me.Label_Info = New System.Windows.Forms.Label
        Me.Panel_Back = New System.Windows.Forms.Panel
        Me.Panel_Install = New System.Windows.Forms.Panel
        Me.Button_Install = New My.Controls.Control_Button
        Me.Label_05 = New System.Windows.Forms.Label
        Me.Panel_UnInstall = New System.Windows.Forms.Panel
        Me.Button_UnInstall = New My.Controls.Control_Button
        Me.Label_08 = New System.Windows.Forms.Label
        Me.Check_01 = New My.Controls.Control_Check
        Me.Label_03 = New System.Windows.Forms.Label
        Me.Label_04 = New System.Windows.Forms.Label
        Me.Label_07 = New System.Windows.Forms.Label
        Me.Panel_Progress = New System.Windows.Forms.Panel
        Me.Picture_Progress = New System.Windows.Forms.PictureBox
        Me.Label_06 = New System.Windows.Forms.Label
        Me.Label_02 = New System.Windows.Forms.Label
        Me.Label_Copyright = New System.Windows.Forms.Label
        Me.Label_01 = New System.Windows.Forms.Label
        Me.Timer_End = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_OutLine.SuspendLayout()
        Me.Panel_Title.SuspendLayout()
        Me.Panel_Lower.SuspendLayout()
        Me.Panel_Back.SuspendLayout()
        Me.Panel_Install.SuspendLayout()
        Me.Panel_UnInstall.SuspendLayout()
        Me.Panel_Progress.SuspendLayout()
        CType(Me.Picture_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.AutomaticDelay = 300
        Me.ToolTip.AutoPopDelay = 3000
        Me.ToolTip.InitialDelay = 100
        Me.ToolTip.ReshowDelay = 60
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImage = Global.My.Resources.Resource_UI.닫기1
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Close.ControlText = Nothing
        Me.Button_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Close.DownImage = Global.My.Resources.Resource_UI.닫기3
        Me.Button_Close.ForeColor = System.Drawing.Color.Black
        Me.Button_Close.LeaveImage = Global.My.Resources.Resource_UI.닫기1
        Me.Button_Close.Location = New System.Drawing.Point(349, 5)
        Me.Button_Close.Lock = False
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.OverImage = Global.My.Resources.Resource_UI.닫기2
        Me.Button_Close.Size = New System.Drawing.Size(15, 15)
        Me.Button_Close.TabIndex = 127
        Me.ToolTip.SetToolTip(Me.Button_Close, "닫기")
        Me.Button_Close.UpImage = Global.My.Resources.Resource_UI.닫기1
        '
        'Button_Min
        '
        Me.Button_Min.BackColor = System.Drawing.Color.White
        Me.Button_Min.BackgroundImage = Global.My.Resources.Resource_UI.최소화1
        Me.Button_Min.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Min.ControlText = Nothing
        Me.Button_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Min.DownImage = Global.My.Resources.Resource_UI.최소화3
        Me.Button_Min.ForeColor = System.Drawing.Color.Black
        Me.Button_Min.LeaveImage = Global.My.Resources.Resource_UI.최소화1
        Me.Button_Min.Location = New System.Drawing.Point(327, 5)
        Me.Button_Min.Lock = False
        Me.Button_Min.Name = "Button_Min"
        Me.Button_Min.OverImage = Global.My.Resources.Resource_UI.최소화2
        Me.Button_Min.Size = New System.Drawing.Size(16, 15)
        Me.Button_Min.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.Button_Min, "작게")
        Me.Button_Min.UpImage = Global.My.Resources.Resource_UI.최소화1
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.Black
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel_Title)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Lower)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Back)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(370, 350)
        Me.Panel_OutLine.TabIndex = 102
        '
        'Panel_Title
        '
        Me.Panel_Title.BackColor = System.Drawing.Color.Black
        Me.Panel_Title.BackgroundImage = Global.My.Resources.Resource_UI.타이틀바
        Me.Panel_Title.Controls.Add(Me.Button_Close)
        Me.Panel_Title.Controls.Add(Me.Button_Min)
        Me.Panel_Title.Controls.Add(Me.Label_Title)
        Me.Panel_Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Title.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Title.Name = "Panel_Title"
        Me.Panel_Title.Size = New System.Drawing.Size(368, 25)
        Me.Panel_Title.TabIndex = 123
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(3, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(316, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "zenletro 설치 관리자"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel_Lower
        '
        Me.Panel_Lower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Lower.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Lower.BackgroundImage = Global.My.Resources.Resource_UI.메인화면_하단상태바
        Me.Panel_Lower.Controls.Add(Me.Label_Info)
        Me.Panel_Lower.Location = New System.Drawing.Point(0, 323)
        Me.Panel_Lower.Name = "Panel_Lower"
        Me.Panel_Lower.Size = New System.Drawing.Size(368, 25)
        Me.Panel_Lower.TabIndex = 100
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.AutoSize = True
        Me.Label_Info.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Info.Location = New System.Drawing.Point(3, 7)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(267, 12)
        Me.Label_Info.TabIndex = 105
        Me.Label_Info.Text = "Copyright ⓒ 2014 Soltato. All rights reserved."
        '
        'Panel_Back
        '
        Me.Panel_Back.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Back.BackColor = System.Drawing.Color.White
        Me.Panel_Back.BackgroundImage = Global.My.Resources.Resource_UI.메인화면_로고
        Me.Panel_Back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel_Back.Controls.Add(Me.Panel_Install)
        Me.Panel_Back.Controls.Add(Me.Panel_UnInstall)
        Me.Panel_Back.Controls.Add(Me.Check_01)
        Me.Panel_Back.Controls.Add(Me.Label_03)
        Me.Panel_Back.Controls.Add(Me.Label_04)
        Me.Panel_Back.Controls.Add(Me.Label_07)
        Me.Panel_Back.Controls.Add(Me.Panel_Progress)
        Me.Panel_Back.Controls.Add(Me.Label_06)
        Me.Panel_Back.Controls.Add(Me.Label_02)
        Me.Panel_Back.Controls.Add(Me.Label_Copyright)
        Me.Panel_Back.Controls.Add(Me.Label_01)
        Me.Panel_Back.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Back.Name = "Panel_Back"
        Me.Panel_Back.Size = New System.Drawing.Size(368, 298)
        Me.Panel_Back.TabIndex = 122
        '
        'Panel_Install
        '
        Me.Panel_Install.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Install.Controls.Add(Me.Button_Install)
        Me.Panel_Install.Controls.Add(Me.Label_05)
        Me.Panel_Install.Location = New System.Drawing.Point(0, 220)
        Me.Panel_Install.Name = "Panel_Install"
        Me.Panel_Install.Size = New System.Drawing.Size(368, 55)
        Me.Panel_Install.TabIndex = 123
        Me.Panel_Install.Visible = False
        '
        'Button_Install
        '
        Me.Button_Install.BackColor = System.Drawing.Color.White
        Me.Button_Install.BackgroundImage = Global.My.Resources.Resource_UI.메인화면_설치시작1
        Me.Button_Install.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_Install.ControlText = Nothing
        Me.Button_Install.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Install.DownImage = Global.My.Resources.Resource_UI.메인화면_설치시작3
        Me.Button_Install.ForeColor = System.Drawing.Color.Black
        Me.Button_Install.LeaveImage = Global.My.Resources.Resource_UI.메인화면_설치시작1
        Me.Button_Install.Location = New System.Drawing.Point(304, 26)
        Me.Button_Install.Lock = False
        Me.Button_Install.Name = "Button_Install"
        Me.Button_Install.OverImage = Global.My.Resources.Resource_UI.메인화면_설치시작2
        Me.Button_Install.Size = New System.Drawing.Size(56, 22)
        Me.Button_Install.TabIndex = 114
        Me.Button_Install.UpImage = Global.My.Resources.Resource_UI.메인화면_설치시작1
        '
        'Label_05
        '
        Me.Label_05.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_05.BackColor = System.Drawing.Color.Transparent
        Me.Label_05.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_05.Location = New System.Drawing.Point(3, 7)
        Me.Label_05.Name = "Label_05"
        Me.Label_05.Size = New System.Drawing.Size(362, 12)
        Me.Label_05.TabIndex = 112
        Me.Label_05.Text = "계속 진행하려면 설치시작 버튼을 클릭하세요."
        Me.Label_05.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Panel_UnInstall
        '
        Me.Panel_UnInstall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_UnInstall.Controls.Add(Me.Button_UnInstall)
        Me.Panel_UnInstall.Controls.Add(Me.Label_08)
        Me.Panel_UnInstall.Location = New System.Drawing.Point(0, 220)
        Me.Panel_UnInstall.Name = "Panel_UnInstall"
        Me.Panel_UnInstall.Size = New System.Drawing.Size(368, 55)
        Me.Panel_UnInstall.TabIndex = 128
        Me.Panel_UnInstall.Visible = False
        '
        'Button_UnInstall
        '
        Me.Button_UnInstall.BackColor = System.Drawing.Color.White
        Me.Button_UnInstall.BackgroundImage = Global.My.Resources.Resource_UI.메인화면_제거시작1
        Me.Button_UnInstall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_UnInstall.ControlText = Nothing
        Me.Button_UnInstall.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_UnInstall.DownImage = Global.My.Resources.Resource_UI.메인화면_제거시작3
        Me.Button_UnInstall.ForeColor = System.Drawing.Color.Black
        Me.Button_UnInstall.LeaveImage = Global.My.Resources.Resource_UI.메인화면_제거시작1
        Me.Button_UnInstall.Location = New System.Drawing.Point(304, 26)
        Me.Button_UnInstall.Lock = False
        Me.Button_UnInstall.Name = "Button_UnInstall"
        Me.Button_UnInstall.OverImage = Global.My.Resources.Resource_UI.메인화면_제거시작2
        Me.Button_UnInstall.Size = New System.Drawing.Size(56, 22)
        Me.Button_UnInstall.TabIndex = 114
        Me.Button_UnInstall.UpImage = Global.My.Resources.Resource_UI.메인화면_제거시작1
        '
        'Label_08
        '
        Me.Label_08.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_08.BackColor = System.Drawing.Color.Transparent
        Me.Label_08.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_08.Location = New System.Drawing.Point(3, 7)
        Me.Label_08.Name = "Label_08"
        Me.Label_08.Size = New System.Drawing.Size(362, 12)
        Me.Label_08.TabIndex = 112
        Me.Label_08.Text = "계속 진행하려면 설치제거 버튼을 클릭하세요."
        Me.Label_08.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Check_01
        '
        Me.Check_01.BackColor = System.Drawing.Color.White
        Me.Check_01.BackgroundImage = CType(resources.GetObject("Check_01.BackgroundImage"), System.Drawing.Image)
        Me.Check_01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Check_01.Checked = False
        Me.Check_01.ForeColor = System.Drawing.Color.Black
        Me.Check_01.Location = New System.Drawing.Point(6, 70)
        Me.Check_01.MaximumSize = New System.Drawing.Size(13, 13)
        Me.Check_01.MinimumSize = New System.Drawing.Size(13, 13)
        Me.Check_01.Name = "Check_01"
        Me.Check_01.Size = New System.Drawing.Size(13, 13)
        Me.Check_01.TabIndex = 127
        Me.Check_01.Visible = False
        '
        'Label_03
        '
        Me.Label_03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_03.BackColor = System.Drawing.Color.Transparent
        Me.Label_03.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_03.Location = New System.Drawing.Point(3, 43)
        Me.Label_03.Name = "Label_03"
        Me.Label_03.Size = New System.Drawing.Size(362, 12)
        Me.Label_03.TabIndex = 126
        Me.Label_03.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label_04
        '
        Me.Label_04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_04.AutoSize = True
        Me.Label_04.BackColor = System.Drawing.Color.Transparent
        Me.Label_04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_04.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_04.Location = New System.Drawing.Point(22, 71)
        Me.Label_04.Name = "Label_04"
        Me.Label_04.Size = New System.Drawing.Size(13, 12)
        Me.Label_04.TabIndex = 125
        Me.Label_04.Text = ".."
        Me.Label_04.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label_04.Visible = False
        '
        'Label_07
        '
        Me.Label_07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_07.BackColor = System.Drawing.Color.Transparent
        Me.Label_07.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_07.Location = New System.Drawing.Point(3, 259)
        Me.Label_07.Name = "Label_07"
        Me.Label_07.Size = New System.Drawing.Size(362, 12)
        Me.Label_07.TabIndex = 122
        Me.Label_07.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel_Progress
        '
        Me.Panel_Progress.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel_Progress.BackColor = System.Drawing.Color.White
        Me.Panel_Progress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Progress.Controls.Add(Me.Picture_Progress)
        Me.Panel_Progress.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel_Progress.Location = New System.Drawing.Point(134, 242)
        Me.Panel_Progress.Name = "Panel_Progress"
        Me.Panel_Progress.Size = New System.Drawing.Size(100, 11)
        Me.Panel_Progress.TabIndex = 121
        '
        'Picture_Progress
        '
        Me.Picture_Progress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Picture_Progress.BackColor = System.Drawing.Color.Black
        Me.Picture_Progress.Image = Global.My.Resources.Resource_UI.진행바
        Me.Picture_Progress.Location = New System.Drawing.Point(-100, 0)
        Me.Picture_Progress.Name = "Picture_Progress"
        Me.Picture_Progress.Size = New System.Drawing.Size(100, 9)
        Me.Picture_Progress.TabIndex = 116
        Me.Picture_Progress.TabStop = False
        '
        'Label_06
        '
        Me.Label_06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_06.BackColor = System.Drawing.Color.Transparent
        Me.Label_06.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_06.Location = New System.Drawing.Point(3, 225)
        Me.Label_06.Name = "Label_06"
        Me.Label_06.Size = New System.Drawing.Size(362, 15)
        Me.Label_06.TabIndex = 113
        Me.Label_06.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label_02
        '
        Me.Label_02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_02.BackColor = System.Drawing.Color.Transparent
        Me.Label_02.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_02.Location = New System.Drawing.Point(3, 25)
        Me.Label_02.Name = "Label_02"
        Me.Label_02.Size = New System.Drawing.Size(362, 15)
        Me.Label_02.TabIndex = 111
        Me.Label_02.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label_Copyright
        '
        Me.Label_Copyright.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Label_Copyright.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Copyright.ForeColor = System.Drawing.Color.DimGray
        Me.Label_Copyright.Location = New System.Drawing.Point(3, 281)
        Me.Label_Copyright.Name = "Label_Copyright"
        Me.Label_Copyright.Size = New System.Drawing.Size(362, 12)
        Me.Label_Copyright.TabIndex = 2
        Me.Label_Copyright.Text = "이 소프트웨어의 저작권 및 모든 권리는 코어티브에 있습니다."
        Me.Label_Copyright.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label_01
        '
        Me.Label_01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_01.BackColor = System.Drawing.Color.Transparent
        Me.Label_01.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_01.Location = New System.Drawing.Point(3, 7)
        Me.Label_01.Name = "Label_01"
        Me.Label_01.Size = New System.Drawing.Size(362, 15)
        Me.Label_01.TabIndex = 1
        Me.Label_01.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Timer_End
        '
        Me.Timer_End.Interval = 3000
        '
        'Form_Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(370, 350)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "zenletro 설치 관리자"
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_Title.ResumeLayout(False)
        Me.Panel_Lower.ResumeLayout(False)
        Me.Panel_Lower.PerformLayout()
        Me.Panel_Back.ResumeLayout(False)
        Me.Panel_Back.PerformLayout()
        Me.Panel_Install.ResumeLayout(False)
        Me.Panel_UnInstall.ResumeLayout(False)
        Me.Panel_Progress.ResumeLayout(False)
        CType(Me.Picture_Progress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Panel_Lower As System.Windows.Forms.Panel
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents Panel_Back As System.Windows.Forms.Panel
    Friend WithEvents Label_01 As System.Windows.Forms.Label
    Friend WithEvents Label_Copyright As System.Windows.Forms.Label
    Friend WithEvents Label_02 As System.Windows.Forms.Label
    Friend WithEvents Panel_Progress As System.Windows.Forms.Panel
    Friend WithEvents Picture_Progress As System.Windows.Forms.PictureBox
    Friend WithEvents Label_06 As System.Windows.Forms.Label
    Friend WithEvents Label_07 As System.Windows.Forms.Label
    Friend WithEvents Panel_Install As System.Windows.Forms.Panel
    Friend WithEvents Label_05 As System.Windows.Forms.Label
    Friend WithEvents Label_04 As System.Windows.Forms.Label
    Friend WithEvents Label_03 As System.Windows.Forms.Label
    Friend WithEvents Timer_End As System.Windows.Forms.Timer
    Friend WithEvents Panel_Title As System.Windows.Forms.Panel
    Friend WithEvents Button_Min As My.Controls.Control_Button
    Friend WithEvents Button_Close As My.Controls.Control_Button
    Friend WithEvents Check_01 As My.Controls.Control_Check
    Friend WithEvents Button_Install As My.Controls.Control_Button
    Friend WithEvents Panel_UnInstall As System.Windows.Forms.Panel
    Friend WithEvents Button_UnInstall As My.Controls.Control_Button
    Friend WithEvents Label_08 As System.Windows.Forms.Label

End Class
