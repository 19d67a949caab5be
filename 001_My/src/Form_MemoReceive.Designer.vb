<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MemoReceive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_MemoReceive))
        Me.ListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.SenderIDTitleLabel = New System.Windows.Forms.Label
        Me.ReceiveTimeTitleLabel = New System.Windows.Forms.Label
        Me.SenderIDLabel = New System.Windows.Forms.Label
        Me.ReceiveTimeLabel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_ClipboardProgress2 = New System.Windows.Forms.Panel
        Me.PictureBox_ClipboardProgress2 = New System.Windows.Forms.PictureBox
        Me.Panel_ClipboardProgress1 = New System.Windows.Forms.Panel
        Me.PictureBox_ClipboardProgress1 = New System.Windows.Forms.PictureBox
        Me.Label_File = New System.Windows.Forms.Label
        Me.RichTextBox = New System.Windows.Forms.RichTextBox
        Me.Panel_OutLine = New System.Windows.Forms.Panel
        Me.Label_Info = New System.Windows.Forms.Label
        Me.PictureBox_Download = New System.Windows.Forms.PictureBox
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox
        Me.PictureBox_Max = New System.Windows.Forms.PictureBox
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox
        Me.Panel_Main = New System.Windows.Forms.Panel
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox
        Me.Label_Title = New System.Windows.Forms.Label
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox_Resize = New System.Windows.Forms.PictureBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.Icon5 = New System.Windows.Forms.PictureBox
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Icon1 = New System.Windows.Forms.PictureBox
        Me.Icon2 = New System.Windows.Forms.PictureBox
        Me.Icon3 = New System.Windows.Forms.PictureBox
        Me.Icon4 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel_ClipboardProgress2.SuspendLayout()
        CType(Me.PictureBox_ClipboardProgress2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ClipboardProgress1.SuspendLayout()
        CType(Me.PictureBox_ClipboardProgress1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OutLine.SuspendLayout()
        CType(Me.PictureBox_Download, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView
        '
        Me.ListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView.BackColor = System.Drawing.Color.LightGray
        Me.ListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView.ForeColor = System.Drawing.Color.Black
        Me.ListView.HideSelection = False
        Me.ListView.Location = New System.Drawing.Point(276, 27)
        Me.ListView.Name = "ListView"
        Me.ListView.Size = New System.Drawing.Size(17, 18)
        Me.ListView.TabIndex = 5
        Me.ListView.UseCompatibleStateImageBehavior = False
        Me.ListView.View = System.Windows.Forms.View.SmallIcon
        Me.ListView.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "To"
        Me.ColumnHeader1.Width = 130
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Department."
        Me.ColumnHeader2.Width = 300
        '
        'SenderIDTitleLabel
        '
        Me.SenderIDTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SenderIDTitleLabel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.SenderIDTitleLabel.ForeColor = System.Drawing.Color.Black
        Me.SenderIDTitleLabel.Location = New System.Drawing.Point(9, 9)
        Me.SenderIDTitleLabel.Name = "SenderIDTitleLabel"
        Me.SenderIDTitleLabel.Size = New System.Drawing.Size(63, 15)
        Me.SenderIDTitleLabel.TabIndex = 6
        Me.SenderIDTitleLabel.Text = "보낸사람 :"
        '
        'ReceiveTimeTitleLabel
        '
        Me.ReceiveTimeTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.ReceiveTimeTitleLabel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ReceiveTimeTitleLabel.ForeColor = System.Drawing.Color.Black
        Me.ReceiveTimeTitleLabel.Location = New System.Drawing.Point(9, 28)
        Me.ReceiveTimeTitleLabel.Name = "ReceiveTimeTitleLabel"
        Me.ReceiveTimeTitleLabel.Size = New System.Drawing.Size(63, 15)
        Me.ReceiveTimeTitleLabel.TabIndex = 7
        Me.ReceiveTimeTitleLabel.Text = "받은일자 :"
        '
        'SenderIDLabel
        '
        Me.SenderIDLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SenderIDLabel.BackColor = System.Drawing.Color.Transparent
        Me.SenderIDLabel.ForeColor = System.Drawing.Color.Black
        Me.SenderIDLabel.Location = New System.Drawing.Point(74, 9)
        Me.SenderIDLabel.Name = "SenderIDLabel"
        Me.SenderIDLabel.Size = New System.Drawing.Size(212, 15)
        Me.SenderIDLabel.TabIndex = 8
        Me.SenderIDLabel.Text = ".."
        '
        'ReceiveTimeLabel
        '
        Me.ReceiveTimeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceiveTimeLabel.BackColor = System.Drawing.Color.Transparent
        Me.ReceiveTimeLabel.ForeColor = System.Drawing.Color.Black
        Me.ReceiveTimeLabel.Location = New System.Drawing.Point(74, 28)
        Me.ReceiveTimeLabel.Name = "ReceiveTimeLabel"
        Me.ReceiveTimeLabel.Size = New System.Drawing.Size(212, 15)
        Me.ReceiveTimeLabel.TabIndex = 9
        Me.ReceiveTimeLabel.Text = ".."
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Controls.Add(Me.Panel_ClipboardProgress2)
        Me.Panel1.Controls.Add(Me.Panel_ClipboardProgress1)
        Me.Panel1.Controls.Add(Me.Label_File)
        Me.Panel1.Location = New System.Drawing.Point(0, 239)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(297, 21)
        Me.Panel1.TabIndex = 73
        Me.Panel1.Visible = False
        '
        'Panel_ClipboardProgress2
        '
        Me.Panel_ClipboardProgress2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_ClipboardProgress2.BackColor = System.Drawing.Color.White
        Me.Panel_ClipboardProgress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ClipboardProgress2.Controls.Add(Me.PictureBox_ClipboardProgress2)
        Me.Panel_ClipboardProgress2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel_ClipboardProgress2.Location = New System.Drawing.Point(209, 12)
        Me.Panel_ClipboardProgress2.Name = "Panel_ClipboardProgress2"
        Me.Panel_ClipboardProgress2.Size = New System.Drawing.Size(80, 6)
        Me.Panel_ClipboardProgress2.TabIndex = 123
        '
        'PictureBox_ClipboardProgress2
        '
        Me.PictureBox_ClipboardProgress2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_ClipboardProgress2.BackColor = System.Drawing.Color.DarkOrchid
        Me.PictureBox_ClipboardProgress2.Location = New System.Drawing.Point(-38, 0)
        Me.PictureBox_ClipboardProgress2.Name = "PictureBox_ClipboardProgress2"
        Me.PictureBox_ClipboardProgress2.Size = New System.Drawing.Size(80, 4)
        Me.PictureBox_ClipboardProgress2.TabIndex = 108
        Me.PictureBox_ClipboardProgress2.TabStop = False
        '
        'Panel_ClipboardProgress1
        '
        Me.Panel_ClipboardProgress1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_ClipboardProgress1.BackColor = System.Drawing.Color.White
        Me.Panel_ClipboardProgress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ClipboardProgress1.Controls.Add(Me.PictureBox_ClipboardProgress1)
        Me.Panel_ClipboardProgress1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel_ClipboardProgress1.Location = New System.Drawing.Point(209, 3)
        Me.Panel_ClipboardProgress1.Name = "Panel_ClipboardProgress1"
        Me.Panel_ClipboardProgress1.Size = New System.Drawing.Size(80, 6)
        Me.Panel_ClipboardProgress1.TabIndex = 122
        '
        'PictureBox_ClipboardProgress1
        '
        Me.PictureBox_ClipboardProgress1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_ClipboardProgress1.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.PictureBox_ClipboardProgress1.Location = New System.Drawing.Point(-22, 0)
        Me.PictureBox_ClipboardProgress1.Name = "PictureBox_ClipboardProgress1"
        Me.PictureBox_ClipboardProgress1.Size = New System.Drawing.Size(80, 4)
        Me.PictureBox_ClipboardProgress1.TabIndex = 116
        Me.PictureBox_ClipboardProgress1.TabStop = False
        '
        'Label_File
        '
        Me.Label_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_File.BackColor = System.Drawing.Color.Transparent
        Me.Label_File.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_File.ForeColor = System.Drawing.Color.Black
        Me.Label_File.Location = New System.Drawing.Point(3, 6)
        Me.Label_File.Name = "Label_File"
        Me.Label_File.Size = New System.Drawing.Size(201, 11)
        Me.Label_File.TabIndex = 76
        Me.Label_File.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RichTextBox
        '
        Me.RichTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.RichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox.ForeColor = System.Drawing.Color.Black
        Me.RichTextBox.Location = New System.Drawing.Point(3, 77)
        Me.RichTextBox.Name = "RichTextBox"
        Me.RichTextBox.ReadOnly = True
        Me.RichTextBox.Size = New System.Drawing.Size(291, 159)
        Me.RichTextBox.TabIndex = 74
        Me.RichTextBox.Text = ""
        '
        'Panel_OutLine
        '
        Me.Panel_OutLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_OutLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.Panel_OutLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_OutLine.Controls.Add(Me.Panel1)
        Me.Panel_OutLine.Controls.Add(Me.Label_Info)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Download)
        Me.Panel_OutLine.Controls.Add(Me.LinkLabel6)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Min)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Max)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Icon)
        Me.Panel_OutLine.Controls.Add(Me.Panel_Main)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Close)
        Me.Panel_OutLine.Controls.Add(Me.Label_Title)
        Me.Panel_OutLine.Controls.Add(Me.PictureBox_Title)
        Me.Panel_OutLine.Controls.Add(Me.RichTextBox)
        Me.Panel_OutLine.Controls.Add(Me.Panel2)
        Me.Panel_OutLine.Location = New System.Drawing.Point(0, 0)
        Me.Panel_OutLine.Name = "Panel_OutLine"
        Me.Panel_OutLine.Size = New System.Drawing.Size(299, 288)
        Me.Panel_OutLine.TabIndex = 101
        '
        'Label_Info
        '
        Me.Label_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Info.AutoSize = True
        Me.Label_Info.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info.CausesValidation = False
        Me.Label_Info.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Info.Location = New System.Drawing.Point(3, 245)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(58, 11)
        Me.Label_Info.TabIndex = 111
        Me.Label_Info.Text = "0000/4000"
        '
        'PictureBox_Download
        '
        Me.PictureBox_Download.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Download.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Download.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Download.Image = Global.Resource_Messenger.받은쪽지_첨부파일다운로드
        Me.PictureBox_Download.Location = New System.Drawing.Point(180, 243)
        Me.PictureBox_Download.Name = "PictureBox_Download"
        Me.PictureBox_Download.Size = New System.Drawing.Size(14, 15)
        Me.PictureBox_Download.TabIndex = 110
        Me.PictureBox_Download.TabStop = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel6.Location = New System.Drawing.Point(196, 245)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel6.TabIndex = 108
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "첨부파일 다운로드"
        Me.LinkLabel6.UseCompatibleTextRendering = True
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = Global.Resource_Messenger.최소화1
        Me.PictureBox_Min.Location = New System.Drawing.Point(240, 5)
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
        Me.PictureBox_Max.Image = Global.Resource_Messenger.최대화1
        Me.PictureBox_Max.Location = New System.Drawing.Point(259, 5)
        Me.PictureBox_Max.Name = "PictureBox_Max"
        Me.PictureBox_Max.Size = New System.Drawing.Size(16, 15)
        Me.PictureBox_Max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Max.TabIndex = 106
        Me.PictureBox_Max.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Max, "크게")
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox_Icon.Image = Global.Resource_Messenger.타이틀아이콘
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
        Me.Panel_Main.BackgroundImage = Global.Resource_Messenger.상단배경
        Me.Panel_Main.Controls.Add(Me.ListView)
        Me.Panel_Main.Controls.Add(Me.SenderIDTitleLabel)
        Me.Panel_Main.Controls.Add(Me.ReceiveTimeTitleLabel)
        Me.Panel_Main.Controls.Add(Me.SenderIDLabel)
        Me.Panel_Main.Controls.Add(Me.ReceiveTimeLabel)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 25)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(297, 49)
        Me.Panel_Main.TabIndex = 98
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Global.Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(278, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabIndex = 97
        Me.PictureBox_Close.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox_Close, "닫기")
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label_Title.Location = New System.Drawing.Point(26, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(57, 12)
        Me.Label_Title.TabIndex = 95
        Me.Label_Title.Text = "받은 쪽지"
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Title.BackgroundImage = Global.Resource_Messenger.타이틀바
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(297, 25)
        Me.PictureBox_Title.TabIndex = 94
        Me.PictureBox_Title.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BackgroundImage = Global.Resource_Messenger.받은쪽지_하단상태바
        Me.Panel2.Controls.Add(Me.PictureBox_Resize)
        Me.Panel2.Controls.Add(Me.LinkLabel5)
        Me.Panel2.Controls.Add(Me.Icon5)
        Me.Panel2.Controls.Add(Me.LinkLabel4)
        Me.Panel2.Controls.Add(Me.LinkLabel3)
        Me.Panel2.Controls.Add(Me.LinkLabel2)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.Icon1)
        Me.Panel2.Controls.Add(Me.Icon2)
        Me.Panel2.Controls.Add(Me.Icon3)
        Me.Panel2.Controls.Add(Me.Icon4)
        Me.Panel2.Location = New System.Drawing.Point(0, 261)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(297, 25)
        Me.Panel2.TabIndex = 100
        '
        'PictureBox_Resize
        '
        Me.PictureBox_Resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Resize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.PictureBox_Resize.Image = Global.Resource_Messenger.받은쪽지_크기조절
        Me.PictureBox_Resize.Location = New System.Drawing.Point(279, 7)
        Me.PictureBox_Resize.Name = "PictureBox_Resize"
        Me.PictureBox_Resize.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Resize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Resize.TabIndex = 103
        Me.PictureBox_Resize.TabStop = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel5.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel5.Location = New System.Drawing.Point(242, 8)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel5.TabIndex = 86
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "대화"
        Me.LinkLabel5.UseCompatibleTextRendering = True
        '
        'Icon5
        '
        Me.Icon5.BackColor = System.Drawing.Color.Transparent
        Me.Icon5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon5.Image = Global.Resource_Messenger.받은쪽지_대화
        Me.Icon5.Location = New System.Drawing.Point(223, 5)
        Me.Icon5.Name = "Icon5"
        Me.Icon5.Size = New System.Drawing.Size(16, 16)
        Me.Icon5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Icon5.TabIndex = 85
        Me.Icon5.TabStop = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel4.Location = New System.Drawing.Point(178, 8)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(38, 18)
        Me.LinkLabel4.TabIndex = 84
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "프로필"
        Me.LinkLabel4.UseCompatibleTextRendering = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel3.Location = New System.Drawing.Point(126, 8)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel3.TabIndex = 83
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "삭제"
        Me.LinkLabel3.UseCompatibleTextRendering = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Location = New System.Drawing.Point(74, 8)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel2.TabIndex = 82
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "전달"
        Me.LinkLabel2.UseCompatibleTextRendering = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.DimGray
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Location = New System.Drawing.Point(23, 8)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(27, 18)
        Me.LinkLabel1.TabIndex = 81
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "회신"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'Icon1
        '
        Me.Icon1.BackColor = System.Drawing.Color.Transparent
        Me.Icon1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon1.Image = Global.Resource_Messenger.쪽지보관함_회신
        Me.Icon1.Location = New System.Drawing.Point(5, 5)
        Me.Icon1.Name = "Icon1"
        Me.Icon1.Size = New System.Drawing.Size(14, 15)
        Me.Icon1.TabIndex = 77
        Me.Icon1.TabStop = False
        '
        'Icon2
        '
        Me.Icon2.BackColor = System.Drawing.Color.Transparent
        Me.Icon2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon2.Image = Global.Resource_Messenger.쪽지보관함_전달
        Me.Icon2.Location = New System.Drawing.Point(56, 6)
        Me.Icon2.Name = "Icon2"
        Me.Icon2.Size = New System.Drawing.Size(14, 14)
        Me.Icon2.TabIndex = 78
        Me.Icon2.TabStop = False
        '
        'Icon3
        '
        Me.Icon3.BackColor = System.Drawing.Color.Transparent
        Me.Icon3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon3.Image = Global.Resource_Messenger.쪽지보관함_삭제
        Me.Icon3.Location = New System.Drawing.Point(108, 5)
        Me.Icon3.Name = "Icon3"
        Me.Icon3.Size = New System.Drawing.Size(16, 16)
        Me.Icon3.TabIndex = 79
        Me.Icon3.TabStop = False
        '
        'Icon4
        '
        Me.Icon4.BackColor = System.Drawing.Color.Transparent
        Me.Icon4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icon4.Image = Global.Resource_Messenger.쪽지보관함_프로필
        Me.Icon4.Location = New System.Drawing.Point(159, 5)
        Me.Icon4.Name = "Icon4"
        Me.Icon4.Size = New System.Drawing.Size(16, 16)
        Me.Icon4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Icon4.TabIndex = 80
        Me.Icon4.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form_MemoReceive
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(299, 288)
        Me.Controls.Add(Me.Panel_OutLine)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(299, 288)
        Me.Name = "Form_MemoReceive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "받은 쪽지"
        Me.Panel1.ResumeLayout(False)
        Me.Panel_ClipboardProgress2.ResumeLayout(False)
        CType(Me.PictureBox_ClipboardProgress2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ClipboardProgress1.ResumeLayout(False)
        CType(Me.PictureBox_ClipboardProgress1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OutLine.ResumeLayout(False)
        Me.Panel_OutLine.PerformLayout()
        CType(Me.PictureBox_Download, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Icon4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SenderIDTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiveTimeTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SenderIDLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiveTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_File As System.Windows.Forms.Label
    Friend WithEvents RichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel_OutLine As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Icon1 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon2 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon3 As System.Windows.Forms.PictureBox
    Friend WithEvents Icon4 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Icon5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Max As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox_Download As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents Panel_ClipboardProgress2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_ClipboardProgress2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_ClipboardProgress1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_ClipboardProgress1 As System.Windows.Forms.PictureBox
End Class
