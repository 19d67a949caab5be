''' <summary>
''' Shows an error text passed in through ExceptionMessage, saves it to a time-stamped file, and
''' runs a hand-drawn title bar for the borderless window. The caller must set ExceptionMessage
''' before the form loads, because Load copies it into the read-only box and then writes it to disk.
''' The button picture boxes swap images on hover, press and leave, and WindowFormState keeps the
''' maximize button's image and tooltip matched to the window state. Title bar drags and the corner
''' grip pass the form handle to ControlDrag and ControlResize, and every close path ends the
''' application.
''' </summary>
Public Class Form_Exception
    Public ExceptionMessage As String
    ''' <summary>
    ''' True only after the maximize button has maximized the form. It selects the 이전크기 image set
    ''' instead of the 최대화 set.
    ''' </summary>
    Dim WindowFormState As Boolean = False

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Runs when the window handle is created, so these bits are ORed into the base form's
            ' values from the start rather than replacing them.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.Style = cp.Style Or &H20000
            cp.ClassStyle = cp.ClassStyle Or &H8
            Return cp
        End Get
    End Property

    Private Sub Form_Exception_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ReduceMemory()

        ' End stops the whole process right away, so closing this window by any path (Escape, the
        ' close button or the system) ends the application.
        Me.Dispose()
        End
    End Sub

    Private Sub Form_Exception_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Call Me.Close()
        End If
    End Sub

    Private Sub Form_Exception_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both the folder path and the file path are built by appending to this application
        ' directory.
        Dim DirectoryPath As String = My.Application.Info.DirectoryPath

        Me.TopMost = True

        ' A transparent label paints its parent's background. Reparenting it onto the title
        ' picture lets the title bar image show behind the text. Both parents sit at (0,0), so the
        ' label stays in the same place.
        Label_Title.Parent = PictureBox_Title


        RichTextBox.Text = ExceptionMessage

        ' Any failure is swallowed: a missing message, a denied path or a locked file leaves the
        ' error on screen but unsaved.
        Try
            ' CreateDirectory does nothing if the folder already exists, so later errors reuse it.
            My.Computer.FileSystem.CreateDirectory(DirectoryPath + ".\Exception")

            Dim Writer As System.IO.BinaryWriter
            ' The stamp has second precision. Two errors in the same second get the same name, and
            ' FileMode.Create overwrites the earlier file.
            Dim FilS As New System.IO.FileStream(DirectoryPath + ".\Exception\exc." + Format(Now(), "yyyyMMddHHmmss") + ".Txt", IO.FileMode.Create, IO.FileAccess.ReadWrite)
            Writer = New IO.BinaryWriter(FilS)
            Writer.Seek(0, IO.SeekOrigin.Begin)
            ' Writes the raw bytes in the system's default ANSI code page, with no byte order
            ' mark. A Nothing message throws here and is caught below.
            Writer.Write(System.Text.Encoding.Default.GetBytes(ExceptionMessage))
            FilS.Close()

        Catch ex As Exception

        End Try
    End Sub


    Private Sub PictureBox_Min_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseDown
        PictureBox_Min.Image = Resource_Messenger.최소화3
    End Sub

    Private Sub PictureBox_Min_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseHover
        PictureBox_Min.Image = Resource_Messenger.최소화2
    End Sub

    Private Sub PictureBox_Min_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Min.MouseLeave
        PictureBox_Min.Image = Resource_Messenger.최소화1
    End Sub

    ''' <summary>
    ''' The image resets on release, and the window minimizes without any check of where the pointer
    ''' was released.
    ''' </summary>
    Private Sub PictureBox_Min_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Min.MouseUp

        PictureBox_Min.Image = Resource_Messenger.최소화1

        Me.WindowState = FormWindowState.Minimized

    End Sub

    Private Sub PictureBox_Max_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseDown

        If (WindowFormState = True) Then
            PictureBox_Max.Image = Resource_Messenger.이전크기3
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화3
        End If
    End Sub

    Private Sub PictureBox_Max_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseHover
        If (WindowFormState = True) Then
            PictureBox_Max.Image = Resource_Messenger.이전크기2
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화2
        End If
    End Sub

    Private Sub PictureBox_Max_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Max.MouseLeave
        If (WindowFormState = True) Then
            PictureBox_Max.Image = Resource_Messenger.이전크기1
        Else
            PictureBox_Max.Image = Resource_Messenger.최대화1
        End If
    End Sub

    ''' <summary>
    ''' Setting WindowState raises Resize before the flag is updated, so the flag is assigned after
    ''' WindowState.
    ''' </summary>
    Private Sub PictureBox_Max_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Max.MouseUp

        If (WindowFormState = True) Then
            PictureBox_Max.Image = Resource_Messenger.최대화1
            Call ToolTip1.SetToolTip(PictureBox_Max, "크게")
            Me.WindowState = FormWindowState.Normal
            WindowFormState = False

        Else
            PictureBox_Max.Image = Resource_Messenger.이전크기1
            Call ToolTip1.SetToolTip(PictureBox_Max, "이전크기로")
            Me.WindowState = FormWindowState.Maximized
            WindowFormState = True

        End If

    End Sub

    ''' <summary>
    ''' A resize to the normal state while the flag is True means the form has left the maximized
    ''' state by another route, so the button goes back to its maximize look. When the button itself
    ''' restores the form, this runs first and the assignment after it repeats the same reset.
    ''' </summary>
    Private Sub Form_Exception_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If (WindowFormState = True) AndAlso WindowState = FormWindowState.Normal Then
            WindowFormState = False
            PictureBox_Max.Image = Resource_Messenger.최대화1
            Call ToolTip1.SetToolTip(PictureBox_Max, "크게")

        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the title text toggles maximize exactly like releasing the maximize button.
    ''' </summary>
    Private Sub Label_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub Label_Title_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove
        ' Only a left-button drag moves the window. The call repeats on every move while the
        ' button is held.
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            Call ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Title_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Title.DoubleClick
        PictureBox_Max_MouseUp(sender, e)
    End Sub

    Private Sub PictureBox_Title_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_Title.MouseMove
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            Call ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Close_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
     Handles PictureBox_Close.MouseDown
        PictureBox_Close.Image = Resource_Messenger.닫기3
    End Sub

    Private Sub PictureBox_Close_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles PictureBox_Close.MouseHover
        PictureBox_Close.Image = Resource_Messenger.닫기2
    End Sub

    Private Sub PictureBox_Close_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles PictureBox_Close.MouseLeave
        PictureBox_Close.Image = Resource_Messenger.닫기1
    End Sub

    Private Sub PictureBox_Close_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
     Handles PictureBox_Close.MouseUp
        PictureBox_Close.Image = Resource_Messenger.닫기1

        Call Me.Close()
    End Sub

    Private Sub PictureBox_Resize_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
     Handles PictureBox_Resize.MouseMove
        ' The corner grip resizes only while the left button is held, down to the 300x300
        ' MinimumSize.
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            Call ControlResize(Me.Handle)

        End If

    End Sub

End Class
