<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Agent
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox_Title = New System.Windows.Forms.PictureBox()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.PictureBox_Close = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Display = New System.Windows.Forms.PictureBox()
        Me.Label_State = New System.Windows.Forms.Label()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.Timer_Capture = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Display, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_Title
        '
        Me.PictureBox_Title.BackgroundImage = Resource_Messenger.타이틀바
        Me.PictureBox_Title.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Title.Name = "PictureBox_Title"
        Me.PictureBox_Title.Size = New System.Drawing.Size(300, 25)
        Me.PictureBox_Title.TabStop = False
        '
        'Label_Title
        '
        Me.Label_Title.AutoSize = True
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.Label_Title.Location = New System.Drawing.Point(4, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Text = "코어 원격 제어"
        '
        'PictureBox_Close
        '
        Me.PictureBox_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Close.Image = Resource_Messenger.닫기1
        Me.PictureBox_Close.Location = New System.Drawing.Point(280, 5)
        Me.PictureBox_Close.Name = "PictureBox_Close"
        Me.PictureBox_Close.Size = New System.Drawing.Size(15, 15)
        Me.PictureBox_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Close.TabStop = False
        '
        'PictureBox_Display
        '
        Me.PictureBox_Display.Image = Resource_Messenger.원격제어_디스플레이
        Me.PictureBox_Display.Location = New System.Drawing.Point(10, 36)
        Me.PictureBox_Display.Name = "PictureBox_Display"
        Me.PictureBox_Display.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox_Display.TabStop = False
        '
        'Label_State
        '
        Me.Label_State.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.Label_State.Location = New System.Drawing.Point(50, 36)
        Me.Label_State.Name = "Label_State"
        Me.Label_State.Size = New System.Drawing.Size(240, 32)
        Me.Label_State.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Close_Button
        '
        Me.Close_Button.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.Close_Button.Location = New System.Drawing.Point(90, 78)
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.Size = New System.Drawing.Size(120, 23)
        Me.Close_Button.TabIndex = 0
        Me.Close_Button.Text = "원격제어 끝내기"
        '
        'Timer_Capture
        '
        Me.Timer_Capture.Interval = 100
        '
        'Form_Agent
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(300, 110)
        Me.Controls.Add(Me.Label_Title)
        Me.Controls.Add(Me.PictureBox_Close)
        Me.Controls.Add(Me.PictureBox_Title)
        Me.Controls.Add(Me.PictureBox_Display)
        Me.Controls.Add(Me.Label_State)
        Me.Controls.Add(Me.Close_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form_Agent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "코어 원격 제어"
        CType(Me.PictureBox_Title, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Display, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox_Title As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Close As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Display As System.Windows.Forms.PictureBox
    Friend WithEvents Label_State As System.Windows.Forms.Label
    Friend WithEvents Close_Button As System.Windows.Forms.Button
    Friend WithEvents Timer_Capture As System.Windows.Forms.Timer
End Class
