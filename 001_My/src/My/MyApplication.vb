Namespace My
Partial Friend Class MyApplication
    ''' <summary>
    ''' Because the app is single-instance, a second launch runs this handler in the first instance
    ''' and opens no new window.
    ''' </summary>
    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        With Form_Main
            .WindowState = FormWindowState.Normal
            .Show()
            .BringToFront()
            .Activate()
        End With
    End Sub

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Try
            ' Only the first argument is checked; with no arguments, CommandLine(0) throws and the
            ' Catch turns updating on.
            Select Case Trim(e.CommandLine(0))
                Case "NoUpdate"
                    UpdateFlag = False
                Case Else
                    UpdateFlag = True
            End Select
        Catch ex As Exception
            UpdateFlag = True
        End Try
    End Sub

    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        With Form_Exception
            .ExceptionMessage = e.Exception.ToString()
            ' The exception's Source goes into both the label and the window caption.
            .Label_Title.Text = "예외 오류 알림 - [" & e.Exception.Source & "]"
            .Text = "예외 오류 알림 - [" & e.Exception.Source & "]"
            .WindowState = FormWindowState.Normal
            ' ShowDialog blocks until the user closes the dialog.
            .ShowDialog()
            .BringToFront()
            .Activate()
        End With
        ' The application then exits.
        e.ExitApplication = True
    End Sub
End Class
End Namespace
