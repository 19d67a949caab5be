Option Explicit On
Option Strict On

Imports System.IO

Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------------------
    '태그 클릭
    '-------------------------------------------------------------------------------------------------------
    Private Sub RichTextBox_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox.LinkClicked

        Dim ReceiveString As String = "" '받은 문자열
        Dim i As Integer '인덱스
        Dim LoginID As String '로그인 ID
        Dim UserList As String = "" '대화 상대 리스트
        Dim FilePath As String = "" '저장 할 파일 경로

        'ReceiveString 형식은 아래와 같다.
        'A + 숫자     (숫자 : 파일 번호)(파일 전송 취소)
        'B + 숫자     (숫자 : 파일 번호)(파일 다운로드 시작)
        'C + 숫자     (숫자 : 파일 번호)(파일 다운로드 취소)
        'D + 숫자     (숫자 : 파일 번호)(파일 다운로드 거부)
        'E + 숫자     (숫자 : 파일 번호)(파일 열기 요청)
        'F + 파일경로(디스크 시작에서 파일 명까지)
        '(파일 열기 요청)
        'G + 숫자 + 숫자(첫번째 숫자 : 파일 번호)(두번째 숫자 : 대화 상대 번호)(특정 사용자에게 파일 전송 취소)
        'H + 숫자     (숫자 : 파일 번호)(다른이름으로 저장 클릭)
        'I + 요청번호 (원격제어 요청 아직 수락 않했을떄)
        'J + 요청번호 (원격제어 수락)
        'K + 요청번호 (원격제어 거부)
        'L + 요청번호 (화상대화 요청, 수락 않했을떄)
        'M + 요청번호 (화상대화 수락)
        'N + 요청번호 (화상대화 거부)
        'O + 숫자     (숫자 : 파일 번호)(폴더 열기)

        '태그 분리
        ReceiveString = Split(e.LinkText, Chr(1))(1)

        'A + 숫자     (숫자 : 파일 번호)(파일 전송 취소)
        If Mid(ReceiveString, 1, 1) = "A" Then
            Try

                '파일 스트림 닫기
                If Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).FileStream IsNot Nothing Then
                    Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).FileStream.Close()
                End If

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 글쓰기
                    .SelectionStart = Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).EventIndex
                    .SelectionLength = 26
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "파일 전송을 취소 했습니다.           "

                    '대화 상대 리스트 for문
                    For i = 1 To UBound(Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).UserInfo)

                        '대화 상대 ID가 ""이 아니면
                        If (Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).UserInfo(i).UserID = "") = False Then

                            '대화 상대 리스트에서 대화 상대 초기화
                            Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).UserInfo(i).UserID = ""
                            Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).UserCount -= 1

                            '내 RichTextBox 이벤트 지점
                            .SelectionStart = Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).UserInfo(i).EventIndex
                            .SelectionLength = 33
                            .SelectionFont = New Font("굴림", 9)
                            .SelectedText = "님께 파일 전송을 취소 했습니다.               "

                        End If

                    Next
                    '대화 상대 리스트 for문

                    '파일 전송 사용유무 변수에 취소
                    Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).IsUse = False

                    '대화 상대 리스트 Dictionary
                    For Each LoginID In Me.DialogUserList.Keys

                        '대화 상대 리스트를 Chr(3)으로 연결
                        UserList = UserList & LoginID & Chr(3)

                    Next
                    '대화 상대 리스트 Dictionary

                    '대화 상대에게 파일 전송 취소 BG2 전송
                    My.Forms.Form_Main.Socket.SendData("BG2" & Chr(2) & _
                        Module_Main.MyInfo.LoginID & Chr(2) & _
                        UserList & Chr(2) & _
                        Me.DialogGuid & Chr(2) & _
                        Me.FileSendInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))

                End With
                '내 RichTextBox

                '입력란에 포커스
                Me.TextBox.Focus()

            Catch ex As Exception

            End Try
            'A + 숫자     (숫자 : 파일 번호)(파일 전송 취소)

            'B + 숫자     (숫자 : 파일 번호)(파일 다운로드 시작)
        ElseIf Mid(ReceiveString, 1, 1) = "B" Then
            Try

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 글쓰기
                    .SelectionStart = Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).EventIndex
                    .SelectionLength = 49
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "파일 다운로드를 시작합니다.                                  "

                End With
                '내 RichTextBox

                '모드 변수
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).Mode = FileGetMode.FileWaitOK

                '파일 위치 변수
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileOffset = 0

                '입력란에 포커스
                Me.TextBox.Focus()

                '파일 경로 변수
                FilePath = EnvironmentInfo.FileReceivePath & _
                    "\" & Path.GetFileName(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName)

                '파일 경로가 있으면
                If My.Computer.FileSystem.FileExists(FilePath) Then

                    '파일 명에 "."이 있으면
                    If InStrRev(Path.GetFileName(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName), ".") > 0 Then

                        '파일 경로 변수
                        FilePath = _
                            Mid(FilePath, 1, InStrRev(FilePath, ".") - 1) & " (" & _
                            Format(Now, "yyyyMMddHHmmss") & ")" & Mid(FilePath, InStrRev(FilePath, "."))

                    Else

                        '파일 경로 변수
                        FilePath = FilePath & " (" & Format(Now, "yyyyMMddHHmmss") & ")"

                    End If

                End If

                '파일 명 변수
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName = FilePath

                '파일 스트림 객체
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileStream = New FileStream(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)

                '소켓 리스트 나를 리스트 Dictionary
                If My.Forms.Form_Main.Socket.UserSocketList. _
                    ContainsKey(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID) AndAlso _
                    My.Forms.Form_Main.Socket.UserSocketList( _
                    Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID).IsConnect = True Then

                    '나를 리스트 Value => My.Forms.Form_Main.Socket.UserSocketList
                    With My.Forms.Form_Main.Socket.UserSocketList(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID)

                        '파일 다운로드 시작 BG1 전송
                        .SendData("BG1" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 시작 BG1 전송

                    End With

                    '윈도우 메시지 처리
                    Application.DoEvents()

                    With My.Forms.Form_Main.Socket.UserSocketList(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID)

                        '파일 다운로드 전송 BG3 전송
                        .SendData("BG3" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileOffset.ToString)
                        '파일 다운로드 전송 BG3 전송

                    End With

                Else

                    '서버
                    With My.Forms.Form_Main.Socket

                        '파일 다운로드 시작 BG1 전송
                        .SendData("BG1" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 시작 BG1 전송

                    End With

                    '윈도우 메시지 처리
                    Application.DoEvents()

                    With My.Forms.Form_Main.Socket

                        '파일 다운로드 전송 BG3 전송
                        .SendData("BG3" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileOffset.ToString)
                        '파일 다운로드 전송 BG3 전송

                    End With
                    '서버

                End If
                '소켓 리스트 나를 리스트 Dictionary

            Catch ex As Exception
                RichTextBox_LinkClicked(sender, New LinkClickedEventArgs(Chr(1) & "C" & Mid(ReceiveString, 2)))
                ShowMessageBox("코어 메신저", ex.Message, True)
            End Try
            'B + 숫자     (숫자 : 파일 번호)(파일 다운로드 시작)

            'C + 숫자     (숫자 : 파일 번호)(파일 다운로드 취소)
        ElseIf Mid(ReceiveString, 1, 1) = "C" Then
            Try

                '파일 스트림 객체
                If Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileStream IsNot Nothing Then
                    Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileStream.Close()
                End If

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 글쓰기
                    .SelectionStart = Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).EventIndex
                    .SelectionLength = 49
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "파일 다운로드를 취소 했습니다.                                "

                End With
                '내 RichTextBox

                '파일 전송 사용유무 변수에 취소
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).IsUse = False

                '입력란에 포커스
                Me.TextBox.Focus()

                '소켓 리스트 나를 리스트 Dictionary
                If My.Forms.Form_Main.Socket.UserSocketList. _
                    ContainsKey(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID) AndAlso _
                    My.Forms.Form_Main.Socket.UserSocketList( _
                    Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID).IsConnect = True Then

                    '나를 리스트 Value => My.Forms.Form_Main.Socket.UserSocketList
                    With My.Forms.Form_Main.Socket.UserSocketList(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID)

                        '파일 다운로드 취소 BG5 전송
                        .SendData("BG5" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 취소 BG5 전송

                    End With

                Else

                    '서버
                    With My.Forms.Form_Main.Socket

                        '파일 다운로드 취소 BG5 전송
                        .SendData("BG5" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 취소 BG5 전송

                    End With
                    '서버

                End If
                '소켓 리스트 나를 리스트 Dictionary

            Catch ex As Exception

            End Try
            'C + 숫자     (숫자 : 파일 번호)(파일 다운로드 취소)

            'D + 숫자     (숫자 : 파일 번호)(파일 다운로드 거부)
        ElseIf Mid(ReceiveString, 1, 1) = "D" Then
            Try

                '파일 스트림 객체
                If Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileStream IsNot Nothing Then
                    Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileStream.Close()
                End If

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 글쓰기
                    .SelectionStart = Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).EventIndex
                    .SelectionLength = 49
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "파일 다운로드를 취소 했습니다.                                "

                End With
                '내 RichTextBox

                '파일 전송 사용유무 변수에 취소
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).IsUse = False

                '입력란에 포커스
                Me.TextBox.Focus()

                '소켓 리스트 나를 리스트 Dictionary
                If My.Forms.Form_Main.Socket.UserSocketList. _
                    ContainsKey(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID) AndAlso _
                    My.Forms.Form_Main.Socket.UserSocketList( _
                    Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID).IsConnect = True Then

                    '나를 리스트 Value => My.Forms.Form_Main.Socket.UserSocketList
                    With My.Forms.Form_Main.Socket.UserSocketList(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID)

                        '파일 다운로드 거부 BG5 전송
                        .SendData("BG5" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 거부 BG5 전송

                    End With

                Else

                    '서버
                    With My.Forms.Form_Main.Socket

                        '파일 다운로드 거부 BG5 전송
                        .SendData("BG5" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 거부 BG5 전송

                    End With
                    '서버

                End If
                '소켓 리스트 나를 리스트 Dictionary

            Catch ex As Exception

            End Try
            'D + 숫자     (숫자 : 파일 번호)(파일 다운로드 거부)

            'E + 숫자     (숫자 : 파일 번호)(파일 열기 요청)
        ElseIf Mid(ReceiveString, 1, 1) = "E" Then
            Try

                '파일 열기
                Process.Start(Me.FileOpenInfoList(CInt(Mid(ReceiveString, 2))).FileName)

            Catch ex As Exception

            End Try
            'E + 숫자     (숫자 : 파일 번호)(파일 열기 요청)

            'F + 파일경로(디스크 시작에서 파일 명까지)
        ElseIf Mid(ReceiveString, 1, 1) = "F" Then
            Try

                '파일 열기
                Process.Start(Mid(ReceiveString, 2))

            Catch ex As Exception

            End Try
            'F + 파일경로(디스크 시작에서 파일 명까지)

            'G + 숫자 + 숫자(첫번째 숫자 : 파일 번호)(두번째 숫자 : 대화 상대 번호)(특정 사용자에게 파일 전송 취소)
        ElseIf Mid(ReceiveString, 1, 1) = "G" Then
            Try

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 글쓰기
                    .SelectionStart = Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).UserInfo(CInt(Mid(ReceiveString, 5))).EventIndex
                    .SelectionLength = 33
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "님께 파일 전송을 취소 했습니다.               "

                    '대화 상대 카운트 변수 -1
                    Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).UserCount -= 1

                    '대화 상대 ID 임시 변수
                    UserList = Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).UserInfo(CInt(Mid(ReceiveString, 5))).UserID

                    '대화 상대 ID 변수 ""
                    Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).UserInfo(CInt(Mid(ReceiveString, 5))).UserID = ""

                    '대화 상대에게 파일 전송 취소 BG2 전송
                    My.Forms.Form_Main.Socket.SendData("BG2" & Chr(2) & _
                        Module_Main.MyInfo.LoginID & Chr(2) & _
                        UserList & Chr(2) & _
                        Me.DialogGuid & Chr(2) & _
                        Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).FileHandle & Chr(2))

                    '대화 상대 카운트 변수가 0이하면
                    If Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).UserCount <= 0 Then

                        '파일 전송 사용유무 변수에 취소
                        Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).IsUse = False

                        '파일 스트림 객체
                        If Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).FileStream IsNot Nothing Then
                            Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).FileStream.Close()
                        End If

                        '내 RichTextBox 취소 글쓰기
                        .SelectionStart = Me.FileSendInfoList(CInt(Mid(ReceiveString, 2, 3))).EventIndex
                        .SelectionLength = 26
                        .SelectionFont = New Font("굴림", 9)
                        .SelectedText = "파일 전송을 취소 했습니다.           "

                    End If

                End With
                '내 RichTextBox

                '입력란에 포커스
                Me.TextBox.Focus()


            Catch ex As Exception

            End Try
            'G + 숫자 + 숫자(첫번째 숫자 : 파일 번호)(두번째 숫자 : 대화 상대 번호)(특정 사용자에게 파일 전송 취소)

            'H + 숫자     (숫자 : 파일 번호)(다른이름으로 저장 클릭)
        ElseIf Mid(ReceiveString, 1, 1) = "H" Then
            Try

                '파일 명에 "."이 있으면
                If InStrRev(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName, ".") > 0 Then

                    '파일 명 변수 앞
                    FilePath = Mid(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName, 1, _
                                   InStrRev(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName, ".") - 1)

                    'SaveFileDialog 확장자 변수
                    UserList = Mid(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName, InStrRev(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName, ".") + 1)

                Else

                    '파일 명 변수 앞
                    FilePath = Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName

                    'SaveFileDialog 확장자 변수
                    UserList = ""

                End If

                '다른이름으로 저장 다이어로그
                With Me.SaveFileDialog1

                    '타이틀
                    .Title = "다른 이름으로 저장"

                    '필터
                    If UserList = "" Then
                        .Filter = "모든 파일 (*.*)|*.*"
                    Else
                        .Filter = UserList & " 파일 (*." & UserList & ")|*." & UserList
                    End If

                    '파일명
                    .FileName = FilePath

                End With

                '다른이름으로 저장 다이어로그 보여줌
                If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    FilePath = Me.SaveFileDialog1.FileName
                Else
                    Me.TextBox.Focus()
                    Exit Sub
                End If

                '파일 경로가 있으면
                If My.Computer.FileSystem.FileExists(FilePath) Then

                    Try

                        '파일 삭제
                        My.Computer.FileSystem.DeleteFile( _
                            FilePath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)

                    Catch ex As Exception
                        Exit Sub
                    End Try

                End If

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 글쓰기
                    .SelectionStart = Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).EventIndex
                    .SelectionLength = 49
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "파일 다운로드를 시작합니다.                                  "

                End With
                '내 RichTextBox

                '모드 변수
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).Mode = FileGetMode.FileWaitOK

                '파일 위치 변수
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileOffset = 0

                '윈도우 메시지 처리
                Application.DoEvents()

                '입력란에 포커스
                Me.TextBox.Focus()

                '파일 명 변수
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName = FilePath

                '파일 스트림 객체
                Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileStream = New FileStream(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileName, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)

                '소켓 리스트 나를 리스트 Dictionary
                If My.Forms.Form_Main.Socket.UserSocketList. _
                    ContainsKey(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID) AndAlso _
                    My.Forms.Form_Main.Socket.UserSocketList( _
                    Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID).IsConnect = True Then

                    '나를 리스트 Value => My.Forms.Form_Main.Socket.UserSocketList
                    With My.Forms.Form_Main.Socket.UserSocketList(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID)

                        '파일 다운로드 시작 BG1 전송
                        .SendData("BG1" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 시작 BG1 전송

                    End With

                    '윈도우 메시지 처리
                    Application.DoEvents()

                    With My.Forms.Form_Main.Socket.UserSocketList(Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID)

                        '파일 다운로드 전송 BG3 전송
                        .SendData("BG3" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileOffset.ToString)
                        '파일 다운로드 전송 BG3 전송

                    End With

                Else

                    '서버
                    With My.Forms.Form_Main.Socket

                        '파일 다운로드 시작 BG1 전송
                        .SendData("BG1" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2))
                        '파일 다운로드 시작 BG1 전송

                    End With

                    '윈도우 메시지 처리
                    Application.DoEvents()

                    With My.Forms.Form_Main.Socket

                        '파일 다운로드 전송 BG3 전송
                        .SendData("BG3" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).SenderID & Chr(2) & _
                            Me.DialogGuid & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileHandle & Chr(2) & _
                            Me.FileGetInfoList(CInt(Mid(ReceiveString, 2))).FileOffset.ToString)
                        '파일 다운로드 전송 BG3 전송

                    End With
                    '서버

                End If
                '소켓 리스트 나를 리스트 Dictionary

            Catch ex As Exception
                RichTextBox_LinkClicked(sender, New LinkClickedEventArgs(Chr(1) & "C" & Mid(ReceiveString, 2)))
                ShowMessageBox("코어 메신저", ex.Message, True)
            End Try
            'H + 숫자     (숫자 : 파일 번호)(다른이름으로 저장 클릭)

            'I + 요청번호 (원격제어 요청 아직 수락 않했을떄)
        ElseIf Mid(ReceiveString, 1, 1) = "I" Then
            Try

                '요청번호
                Me.IsRemoteControlRequest = False
                Me.IsRemoteControlAccept = False

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 문구
                    .SelectionStart = Me.RemoteControlIndex
                    .SelectionLength = 23
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "원격제어 요청을 취소 했습니다.      "

                End With
                '내 RichTextBox

                '서버
                With My.Forms.Form_Main.Socket

                    '원격제어 취소 RB1 전송
                    .SendData("RB1" & Chr(2) & _
                        Module_Main.MyInfo.LoginID & Chr(2) & _
                        Me.DestinationID & Chr(2) & _
                        Me.DialogGuid & Chr(2))
                    '원격제어 취소 RB1 전송

                End With
                '서버

                '입력란에 포커스
                Me.TextBox.Focus()

            Catch ex As Exception

            End Try
            'I + 요청번호 (원격제어 요청 아직 수락 않했을떄)

            'J + 요청번호 (원격제어 수락)
        ElseIf Mid(ReceiveString, 1, 1) = "J" Then
            Try

                '원격제어 실행중이면
                If Module_Main.IsRemoteControl = True Then

                    '요청번호
                    Me.IsRemoteControlAccept = False

                    '원격제어 아이디
                    Module_Main.ExtendDestinationID = Me.DestinationID

                    '원격제어 GuID
                    Module_Main.ExtendGuID = Me.DialogGuid

                    '내 RichTextBox
                    With Me.RichTextBox

                        '내 RichTextBox 취소 문구
                        .SelectionStart = Me.RemoteControlIndex
                        .SelectionLength = 33
                        .SelectionFont = New Font("굴림", 9)
                        .SelectedText = "원격제어를 시작할 수 없습니다.                "

                    End With
                    '내 RichTextBox 

                    '입력란에 포커스
                    Me.TextBox.Focus()

                    '서버
                    With My.Forms.Form_Main.Socket

                        '원격제어 거부 RB3 전송
                        .SendData("RB3" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.DestinationID & Chr(2) & _
                            Me.DialogGuid & Chr(2))
                        '원격제어 거부 RB3 전송

                    End With
                    '서버

                    '시스템 로그 출력
                    Me.InternalDisplayMessage("원격제어를 시작할 수 없습니다. 현재 원격제어중 입니다.", 4)

                Else

                    '원격제어 중
                    Module_Main.IsRemoteControl = True

                    '요청번호
                    Me.IsRemoteControlAccept = False

                    '원격제어 아이디
                    Module_Main.ExtendDestinationID = Me.DestinationID

                    '원격제어 GuID
                    Module_Main.ExtendGuID = Me.DialogGuid

                    '내 RichTextBox
                    With Me.RichTextBox

                        '내 RichTextBox 취소 문구
                        .SelectionStart = Me.RemoteControlIndex
                        .SelectionLength = 33
                        .SelectionFont = New Font("굴림", 9)
                        .SelectedText = "원격제어 요청을 허용 했습니다.                "

                    End With
                    '내 RichTextBox

                    '서버
                    With My.Forms.Form_Main.Socket

                        '원격제어 수락 RB2 전송
                        .SendData("RB2" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.DestinationID & Chr(2) & _
                            Me.DialogGuid & Chr(2))
                        '원격제어 수락 RB2 전송

                    End With
                    '서버

                    '입력란에 포커스
                    Me.TextBox.Focus()

                    '원격제어 화면이 열려 있으면 닫기
                    If My.Forms.Form_Agent IsNot Nothing Then
                        My.Forms.Form_Agent.Close()
                    End If

                    '원격제어 화면 열기
                    My.Forms.Form_Agent.Show()

                    '사용자 프로파일 구조
                    Dim UserInfo As UserInfoType = Module_Main.GetUserInfo(Me.DestinationID)

                    '런타임 로그 출력
                    Me.InternalDisplayMessage("[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 원격제어를 시작합니다.", 4)

                End If

            Catch ex As Exception

            End Try
            'J + 요청번호 (원격제어 수락)

            'K + 요청번호 (원격제어 거부)
        ElseIf Mid(ReceiveString, 1, 1) = "K" Then
            Try

                '요청번호
                Me.IsRemoteControlAccept = False

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 문구
                    .SelectionStart = Me.RemoteControlIndex
                    .SelectionLength = 33
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "원격제어 요청을 거부 했습니다.                "

                End With
                '내 RichTextBox

                '서버
                With My.Forms.Form_Main.Socket

                    '원격제어 거부 RB3 전송
                    .SendData("RB3" & Chr(2) & _
                        Module_Main.MyInfo.LoginID & Chr(2) & _
                        Me.DestinationID & Chr(2) & _
                        Me.DialogGuid & Chr(2))
                    '원격제어 거부 RB3 전송

                End With
                '서버

                '입력란에 포커스
                Me.TextBox.Focus()

            Catch ex As Exception

            End Try
            'K + 요청번호 (원격제어 거부)

            'L + 요청번호 (화상대화 요청, 수락 않했을떄)
        ElseIf Mid(ReceiveString, 1, 1) = "L" Then
            Try

                '요청번호
                Me.IsVideoAudioRequest = False
                Me.IsVideoAudioAccept = False

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 문구
                    .SelectionStart = Me.VideoAudioIndex
                    .SelectionLength = 23
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "화상채팅 요청을 취소 했습니다.      "

                End With
                '내 RichTextBox

                '서버
                With My.Forms.Form_Main.Socket

                    '화상채팅 취소 SB1 전송
                    .SendData("SB1" & Chr(2) & _
                        Module_Main.MyInfo.LoginID & Chr(2) & _
                        Me.DestinationID & Chr(2) & _
                        Me.DialogGuid & Chr(2))
                    '화상채팅 취소 SB1 전송

                End With
                '서버

                '입력란에 포커스
                Me.TextBox.Focus()

            Catch ex As Exception

            End Try
            'L + 요청번호 (화상대화 요청, 수락 않했을떄)

            'M + 요청번호 (화상대화 수락)
        ElseIf Mid(ReceiveString, 1, 1) = "M" Then
            Try

                '화상채팅 실행중이면
                If Module_Main.IsVideoAudio = True Then

                    '요청번호
                    Me.IsVideoAudioAccept = False

                    '화상채팅 아이디
                    Module_Main.ExtendDestinationID = Me.DestinationID

                    '화상채팅 GuID
                    Module_Main.ExtendGuID = Me.DialogGuid

                    '내 RichTextBox
                    With Me.RichTextBox

                        '내 RichTextBox 취소 문구
                        .SelectionStart = Me.VideoAudioIndex
                        .SelectionLength = 33
                        .SelectionFont = New Font("굴림", 9)
                        .SelectedText = "화상채팅을 시작할 수 없습니다.                "

                    End With
                    '내 RichTextBox

                    '입력란에 포커스
                    Me.TextBox.Focus()

                    '서버
                    With My.Forms.Form_Main.Socket

                        '화상채팅 거부 SB3 전송
                        .SendData("SB3" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.DestinationID & Chr(2) & _
                            Me.DialogGuid & Chr(2))
                        '화상채팅 거부 SB3 전송

                    End With
                    '서버

                    '시스템 로그 출력
                    Me.InternalDisplayMessage("화상채팅을 시작할 수 없습니다. 현재 화상채팅중 입니다.", 6)

                Else

                    '화상채팅 중
                    Module_Main.IsVideoAudio = True

                    '요청번호
                    Me.IsVideoAudioAccept = False

                    '화상채팅 아이디
                    Module_Main.ExtendDestinationID = Me.DestinationID

                    '화상채팅 GuID
                    Module_Main.ExtendGuID = Me.DialogGuid

                    '내 RichTextBox
                    With Me.RichTextBox

                        '내 RichTextBox 취소 문구
                        .SelectionStart = Me.VideoAudioIndex
                        .SelectionLength = 33
                        .SelectionFont = New Font("굴림", 9)
                        .SelectedText = "화상채팅 요청을 허용 했습니다.                "

                    End With
                    '내 RichTextBox

                    '서버
                    With My.Forms.Form_Main.Socket

                        '화상채팅 수락 SB2 전송
                        .SendData("SB2" & Chr(2) & _
                            Module_Main.MyInfo.LoginID & Chr(2) & _
                            Me.DestinationID & Chr(2) & _
                            Me.DialogGuid & Chr(2))
                        '화상채팅 수락 SB2 전송

                    End With
                    '서버

                    '입력란에 포커스
                    Me.TextBox.Focus()

                    '화상채팅 화면이 열려 있으면 닫기
                    If My.Forms.Form_Video IsNot Nothing Then
                        My.Forms.Form_Video.Close()
                    End If

                    '화상채팅 화면 열기
                    My.Forms.Form_Video.Show()

                    '화상채팅 준비
                    My.Forms.Form_Video.Ready()

                    '사용자 프로파일 구조
                    Dim UserInfo As UserInfoType = Module_Main.GetUserInfo(Me.DestinationID)

                    '런타임 로그 출력
                    Me.InternalDisplayMessage("[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 화상채팅을 시작합니다.", 6)

                End If

            Catch ex As Exception

            End Try
            'M + 요청번호 (화상대화 수락)

            'N + 요청번호 (화상대화 거부)
        ElseIf Mid(ReceiveString, 1, 1) = "N" Then
            Try

                '요청번호
                Me.IsVideoAudioAccept = False

                '내 RichTextBox
                With Me.RichTextBox

                    '내 RichTextBox 취소 문구
                    .SelectionStart = Me.VideoAudioIndex
                    .SelectionLength = 33
                    .SelectionFont = New Font("굴림", 9)
                    .SelectedText = "화상채팅 요청을 거부 했습니다.                "

                End With
                '내 RichTextBox

                '서버
                With My.Forms.Form_Main.Socket

                    '화상채팅 거부 SB3 전송
                    .SendData("SB3" & Chr(2) & _
                        Module_Main.MyInfo.LoginID & Chr(2) & _
                        Me.DestinationID & Chr(2) & _
                        Me.DialogGuid & Chr(2))
                    '화상채팅 거부 SB3 전송

                End With
                '서버

                '입력란에 포커스
                Me.TextBox.Focus()

            Catch ex As Exception

            End Try
            'N + 요청번호 (화상대화 거부)

            'O + 숫자     (숫자 : 파일 번호)(폴더 열기)
        ElseIf Mid(ReceiveString, 1, 1) = "O" Then
            Try

                '파일 위치 변수
                FilePath = _
                    Mid(Me.FileOpenInfoList(CInt(Mid(ReceiveString, 2))).FileName, 1, _
                    InStrRev(Me.FileOpenInfoList(CInt(Mid(ReceiveString, 2))).FileName, "\"))

                '저장 폴더 열기
                Process.Start(FilePath)

            Catch ex As Exception

            End Try
            'O + 숫자     (숫자 : 파일 번호)(폴더 열기)

        End If

    End Sub
    '태그 클릭

End Class
