' A setup form that installs or removes one bundled program, with the mode chosen at load by
' Isinstall. Installing clears leftovers with Rollback, then Install runs fixed steps on the UI
' thread: it writes embedded resources to a temp folder, copies them to Program Files, adds
' shortcuts, and registers an uninstall entry that points to a per-user copy of this executable.
' Each step calls DisplayProgress and Delay so the window repaints. IsCurrent connects the flows:
' Install sets it to Complete, Rollback sets it to Fail, and FormClosing reads it to decide
' whether to undo a partial install or launch the program.
Imports System.IO
Imports Microsoft.Win32
Public Class Form_Main
    ''' <summary>
    ''' This handler runs on every mouse move over the title label or panel. It only acts while the
    ''' left button is held, and then passes the form's handle to ControlDrag.
    ''' </summary>
    Private Sub Label_Title_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_Title.MouseMove, Panel_Title.MouseMove
        If e.Button = MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub
    Private Sub Timer_End_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_End.Tick
        Me.Close()
    End Sub
    Private Sub Button_Close_ControlClick(ByVal sender As Object) Handles Button_Close.ControlClick
        Me.Close()
    End Sub
    Private Sub Button_Min_ControlClick(ByVal sender As Object) Handles Button_Min.ControlClick
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Toggles the checkbox so the label works as its clickable caption; Install shows both
    ''' controls only after it finishes.
    ''' </summary>
    Private Sub Label_04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_04.Click
        Check_01.Checked = Not Check_01.Checked
    End Sub
    ''' <summary>
    ''' Still Installing means the window closed partway through, which can happen during DoEvents,
    ''' so everything is undone. Complete launches the installed executable if the box is checked,
    ''' and a launch failure is ignored. Fail does nothing. The trailing End stops the whole process
    ''' instead of just closing this form.
    ''' </summary>
    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case IsCurrent
            Case CurrentInfo.Installing
                Rollback()
            Case CurrentInfo.Complete
                If Check_01.Checked Then
                    Try
                        ' The backslashes are swapped for the platform directory separator before
                        ' the path is started.
                        Process.Start((My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger\Core Messenger.exe").Replace("\", Path.DirectorySeparatorChar))
                    Catch
                    End Try
                End If
        End Select
        End
    End Sub
    Private Sub Form_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Isinstall Then
            Panel_Install.Visible = True
            Label_01.Text = "코어 메신저 설치를 시작합니다."
            Label_02.Text = "설치는 단계별로 자동으로 진행됩니다."
            Label_04.Text = "코어 메신저를 실행합니다."
        Else
            Panel_UnInstall.Visible = True
            Label_01.Text = "코어 메신저 제거를 시작합니다."
            Label_02.Text = "제거는 단계별로 자동으로 진행됩니다."
        End If
    End Sub
    ''' <summary>
    ''' Each required step that fails calls DisplayError, which rolls back, and then exits. The
    ''' shortcut steps, the uninstall registration and the final temp cleanup swallow their errors
    ''' and carry on. Progress moves in steps of 10 from 0 to 100.
    ''' </summary>
    Private Sub Install()
        Label_06.Text = "임시 폴더를 제거 합니다."
        DisplayProgress(0)
        Try
            ' Clears any temp folder left by an earlier run; a missing folder throws and is
            ' ignored.
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch
        End Try
        Delay(300)
        Label_06.Text = "임시 폴더를 생성 합니다."
        DisplayProgress(10)
        Try
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID)
        Catch
            DisplayError("임시 폴더 생성을 실패 했습니다.")
            Exit Sub
        End Try
        Delay(300)
        Label_06.Text = "프로그램 폴더를 생성 합니다."
        DisplayProgress(20)
        Try
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger")
        Catch
            DisplayError("프로그램 폴더 생성을 실패 했습니다.")
            Exit Sub
        End Try
        Delay(300)
        Label_06.Text = "파일을 확장 합니다."
        DisplayProgress(30)
        Try
            ' WriteAllBytes with append False replaces any existing file, so each resource is
            ' written fresh into the staging folder.
            My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID & "\Core Messenger.exe", My.Resources.Resource_UI.Core_Messenger, False)
        Catch
            DisplayError("파일을 확장할 수 없습니다.")
            Exit Sub
        End Try
        Try
            My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID & "\Core Messenger Update.exe", My.Resources.Resource_UI.Core_Messenger_Update, False)
        Catch
            DisplayError("파일을 확장할 수 없습니다.")
            Exit Sub
        End Try
        Try
            My.Computer.FileSystem.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID & "\DirectShowLib.dll", My.Resources.Resource_UI.DirectShowLib, False)
        Catch
            DisplayError("파일을 확장할 수 없습니다.")
            Exit Sub
        End Try
        Delay(300)
        Label_06.Text = "파일을 복사 합니다."
        DisplayProgress(40)
        Try
            ' Copies the whole staging folder into the program folder with overwrite set to True,
            ' so files from a previous install are replaced.
            My.Computer.FileSystem.CopyDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID, My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger", True)
        Catch
            DisplayError("파일을 복사할 수 없습니다.")
            Exit Sub
        End Try
        Delay(300)
        Label_06.Text = "프로그램 그룹을 생성 합니다."
        DisplayProgress(50)
        Try
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Programs & ".\코어 메신저")
        Catch
            DisplayError("프로그램 그룹을 생성할 수 없습니다.")
            Exit Sub
        End Try
        Delay(300)
        Label_06.Text = "바로가기를 생성 합니다."
        DisplayProgress(60)
        Try
            CreateShortCut(My.Computer.FileSystem.SpecialDirectories.Programs & ".\코어 메신저\코어 메신저.lnk", My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger\Core Messenger.exe", My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger\Core Messenger.exe", "")
        Catch
        End Try
        Delay(300)
        Label_06.Text = "바탕화면 바로가기를 생성 합니다."
        DisplayProgress(70)
        Try
            CreateShortCut(My.Computer.FileSystem.SpecialDirectories.Desktop & ".\코어 메신저.lnk", My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger\Core Messenger.exe", My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger\Core Messenger.exe", "")
        Catch
        End Try
        Delay(300)
        Label_06.Text = "임시 폴더를 제거 합니다."
        DisplayProgress(80)
        Try
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch
        End Try
        Delay(300)
        Label_06.Text = "제거 관리자 레지스트리를 생성 합니다."
        DisplayProgress(90)
        ' Takes the file name after the last backslash. For "C:\x\setup.exe", InStrRev returns 5
        ' and Mid from 6 gives "setup.exe". With no backslash, InStrRev returns 0 and the whole
        ' path is kept.
        Dim ExeFile As String = Mid(Application.ExecutablePath, InStrRev(Application.ExecutablePath, "\") + 1)
        Try
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & ".\Core Messenger")
            ' The setup executable is copied to the per-user data folder so the uninstall entry
            ' and shortcut still work after the original file is gone. The registry key below runs
            ' that copy with "-uninstall".
            My.Computer.FileSystem.CopyFile(Application.ExecutablePath, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & ".\Core Messenger\" & ExeFile, True)
            ' The key is created under HKEY_LOCAL_MACHINE, which normally needs administrator
            ' rights. Any failure here is swallowed and installation still completes.
            Using UninstallKey As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\코어 메신저")
                UninstallKey.SetValue("DisplayIcon", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & ".\Core Messenger\" & ExeFile)
                UninstallKey.SetValue("DisplayName", "코어 메신저")
                UninstallKey.SetValue("DisplayVersion", "2.1.0.0")
                UninstallKey.SetValue("Publisher", "Soltato")
                UninstallKey.SetValue("UninstallString", Chr(34) & My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & ".\Core Messenger\" & ExeFile & Chr(34) & " -uninstall")
                UninstallKey.SetValue("URLInfoAbout", "www.soltato.example")
            End Using
        Catch
        End Try
        Delay(300)
        Label_06.Text = "제거 관리자를 생성 합니다."
        DisplayProgress(100)
        Try
            CreateShortCut(My.Computer.FileSystem.SpecialDirectories.Programs & ".\코어 메신저\코어 메신저 제거.lnk", My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & ".\Core Messenger\" & ExeFile, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & ".\Core Messenger\" & ExeFile, "-uninstall")
        Catch
        End Try
        Delay(300)
        If "Core Messenger.exe".Length > 0 Then
            RegisterFirewall("코어 메신저", My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger\Core Messenger.exe")
            Delay(300)
        End If
        Label_01.Text = "코어 메신저 설치를 완료 했습니다."
        Label_02.Text = "설치 관리자를 종료합니다."
        Label_06.Visible = False
        Label_07.Visible = False
        Check_01.Visible = True
        Check_01.Checked = True
        Label_04.Visible = True
        Panel_Progress.Visible = False
        ' Setting Complete last is what lets FormClosing launch the program instead of rolling
        ' back.
        IsCurrent = CurrentInfo.Complete
    End Sub
    ''' <summary>
    ''' Shows the message and hides the progress display, then rolls back. Rollback leaves IsCurrent
    ''' at Fail, so a later close does not undo the install a second time.
    ''' </summary>
    Private Sub DisplayError(ByVal Message As String)
        Label_01.Text = "코어 메신저 설치중 오류가 발생 했습니다."
        Label_02.Text = Message
        Label_03.Text = "설치를 취소 합니다."
        Label_06.Visible = False
        Label_07.Visible = False
        Panel_Progress.Visible = False
        Rollback()
    End Sub
    ''' <summary>
    ''' Moves the progress picture: Left is -100 at 0% and 0 at 100%, so 30% puts it at -70.
    ''' DoEvents lets the form repaint, because the install runs on the UI thread.
    ''' </summary>
    Private Sub DisplayProgress(ByVal Percent As Integer)
        Picture_Progress.Left = -100 + Percent
        Label_07.Text = Percent.ToString & "%"
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Removes every artifact that Install creates, plus a per-user registry tree. Each removal has
    ''' its own Try, so a missing item does not stop the rest. This makes Rollback serve as
    ''' pre-install cleanup, error recovery and the whole uninstall.
    ''' </summary>
    Private Sub Rollback()
        If "Core Messenger.exe".Length > 0 Then
            UnRegisterFirewall("코어 메신저", My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger\Core Messenger.exe")
        End If
        Try
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\코어 메신저")
        Catch
        End Try
        Try
            Registry.CurrentUser.DeleteSubKeyTree("Software\Soltato\Core Messenger")
        Catch
        End Try
        Try
            My.Computer.FileSystem.DeleteDirectory("C:\ProgramData\Microsoft\Windows\Start Menu\Programs\코어 메신저", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch
        End Try
        Try
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Programs & ".\코어 메신저", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch
        End Try
        Try
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Desktop & ".\코어 메신저.lnk")
        Catch
        End Try
        Try
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & ".\Core Messenger", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch
        End Try
        Try
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & ".\" & ProgramID, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch
        End Try
        ' Fail tells FormClosing that nothing remains to undo or launch.
        IsCurrent = CurrentInfo.Fail
    End Sub

    Private Sub Button_Install_ControlClick(ByVal sender As Object) Handles Button_Install.ControlClick
        Label_06.Text = "설치를 준비중입니다.."
        Label_07.Text = "0%"
        Picture_Progress.Left = -100
        Panel_Install.Visible = False
        Application.DoEvents()
        Delay(500)

        ' ProcessKill and Rollback run first so that a previous install is removed before the new
        ' one starts.
        ProcessKill()
        Rollback()
        ' Must come after Rollback, since Rollback sets IsCurrent to Fail; in this order, closing
        ' during Install undoes the partial work.
        IsCurrent = CurrentInfo.Installing
        Install()
    End Sub
    Private Sub Button_UnInstall_ControlClick(ByVal sender As Object) Handles Button_UnInstall.ControlClick
        Label_06.Visible = False
        Label_07.Visible = False
        Panel_Progress.Visible = False
        Panel_UnInstall.Visible = False
        Application.DoEvents()
        Delay(500)

        ProcessKill()
        ' Uninstall reuses Rollback, which leaves IsCurrent at Fail, so the timer-driven close
        ' neither rolls back again nor launches anything.
        Rollback()
        Label_01.Text = "코어 메신저 제거를 완료 했습니다."
        Label_02.Text = "설치 관리자를 종료합니다."
        ' Timer_End closes the form on its first tick, giving time to read the completion message
        ' before FormClosing ends the process.
        Timer_End.Enabled = True
    End Sub
End Class
