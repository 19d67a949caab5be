''' <summary>
''' The messenger's question box (Module_Main.ShowQuestionBox). Result is True only when the user
''' presses Ok_Button; any other close leaves it False.
''' </summary>
Public Class Form_QuetionBox
    Public Result As Boolean = False

    Private Sub Form_QuetionBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label_Title.Parent = PictureBox_Title
    End Sub

    Private Sub Form_QuetionBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove
        If e.Button = MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub Ok_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok_Button.Click
        Result = True
        Me.Close()
    End Sub

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click, PictureBox_Close.Click
        Result = False
        Me.Close()
    End Sub
End Class
