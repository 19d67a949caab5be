''' <summary>
''' The messenger's message box (Module_Main.ShowMessageBox). With AutoCloseFlag set it closes by
''' itself after the Timer interval; otherwise it stays until the user closes it.
''' </summary>
Public Class Form_MessageBox
    Public AutoCloseFlag As Boolean

    Private Sub Form_MessageBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label_Title.Parent = PictureBox_Title
        If AutoCloseFlag Then Timer.Start()
    End Sub

    Private Sub Form_MessageBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove
        If e.Button = MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click, PictureBox_Close.Click, Timer.Tick
        Timer.Stop()
        Me.Close()
    End Sub
End Class
