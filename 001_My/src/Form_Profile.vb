''' <summary>
''' A user's profile from the server's AT reply (Form_Main.ResultUserProfile fills the labels and
''' the picture). On the user's own profile a click on the picture picks an image file, shows it
''' and sends it to the server as the new profile image (CB, Base64 of a JPEG the picture's size).
''' </summary>
Public Class Form_Profile

    Private Sub Form_Profile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Label_Title.Parent = PictureBox_Title
    End Sub

    Private Sub Form_Profile_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove, Label_Title.MouseMove
        If e.Button = MouseButtons.Left Then ControlDrag(Me.Handle)
    End Sub

    Private Sub PictureBox_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Close.Click
        Me.Close()
    End Sub

    Private Sub ProfileImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfileImage.Click
        If Label18.Text <> MyInfo.LoginID Then Exit Sub
        If OpenFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Try
            Dim SourceImage As Image = Image.FromFile(OpenFileDialog.FileName)
            Dim ProfileBitmap As New Bitmap(ProfileImage.Width, ProfileImage.Height)
            Dim Canvas As Graphics = Graphics.FromImage(ProfileBitmap)

            Canvas.Clear(Color.White)
            Canvas.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            Canvas.DrawImage(SourceImage, New Rectangle(0, 0, ProfileBitmap.Width, ProfileBitmap.Height))
            Canvas.Dispose()
            SourceImage.Dispose()

            Dim Memory As New System.IO.MemoryStream
            ProfileBitmap.Save(Memory, Imaging.ImageFormat.Jpeg)
            ProfileImage.Image = ProfileBitmap

            Form_Main.Socket.SendData("CB" & Convert.ToBase64String(Memory.ToArray()))
        Catch
            ShowMessageBox("코어 메신저", "프로필 이미지를 읽을 수 없습니다.", True)
        End Try
    End Sub
End Class
