''' <summary>
''' The About box, opened from the main menu (메신저 정보); it shows the running version.
''' </summary>
Public Class Form_ProgramInfo

    Private Sub Form_ProgramInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label_Title.Parent = PictureBox_Title
        Label_Version.Text = "버전 " & MessengerVersion
    End Sub

    Private Sub Form_ProgramInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove
        If e.Button = MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click, PictureBox_Close.Click
        Me.Close()
    End Sub
End Class
