Option Explicit On
Option Strict On

Imports System.Threading
Imports System.Net.Sockets

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 파일 제어 메세지
    ''' </summary>
    Private Sub ResultFileControllMessage(ByVal ResultCode As String, ByVal Data As String)
        Dim DialogForm As Form_Dialog = Nothing
        ' Every branch reads TempDataArray(3) as the UserDialogList key, so Data must carry at
        ' least four fields; field 0 picks the action.
        Dim TempDataArray() As String = Split(Data, Chr(2))

        ' Only ResultCode "1" is handled; any other code leaves every dialog untouched.
        Select Case ResultCode
            Case Is = "1"
                ' Sub-codes 1, 2 and 5 restart the dialog's Timer after the call, while 3 and 4
                ' leave it as is; any other sub-code, or a key with no open dialog, drops the
                ' reply.
                Select Case TempDataArray(0)
                    Case Is = "1"
                        If UserDialogList.ContainsKey(TempDataArray(3)) = True Then
                            DialogForm = UserDialogList.Item(TempDataArray(3))
                            With DialogForm
                                .FileSendStart(Data)
                            End With
                            DialogForm.Timer.Start()
                        End If
                    Case Is = "2"
                        If UserDialogList.ContainsKey(TempDataArray(3)) = True Then
                            DialogForm = UserDialogList.Item(TempDataArray(3))
                            With DialogForm
                                .FileSendCancel(Data, "")
                            End With
                            DialogForm.Timer.Start()
                        End If
                    Case Is = "3"
                        If UserDialogList.ContainsKey(TempDataArray(3)) = True Then
                            DialogForm = UserDialogList.Item(TempDataArray(3))
                            With DialogForm
                                .FileDataSend(Data)
                            End With
                        End If
                    Case Is = "4"
                        If UserDialogList.ContainsKey(TempDataArray(3)) = True Then
                            DialogForm = UserDialogList.Item(TempDataArray(3))
                            With DialogForm
                                .FileDataReceive(Data)
                            End With
                        End If
                    Case Is = "5"
                        If UserDialogList.ContainsKey(TempDataArray(3)) = True Then
                            DialogForm = UserDialogList.Item(TempDataArray(3))
                            With DialogForm
                                .FileDownloadCancel(Data, "")
                            End With
                            DialogForm.Timer.Start()
                        End If
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' 쪽지 파일 전송 데이터
    ''' </summary>
    Private Sub ResultMemoFileData(ByVal ResultCode As String, ByVal Data As String)
        Dim MemoSendForm As Form_MemoSend
        ' Field 0 is compared to each form's MemoGuID; the other fields are read by
        ' MemoFileDataSend from the full Data.
        Dim TempDataArray() As String = Split(Data, Chr(2))

        ' Any exception in the search or inside MemoFileDataSend is swallowed with no message.
        Try
            ' Exit For means only the first form with a matching MemoGuID gets the data; if none
            ' matches, nothing happens.
            For Each MemoSendForm In MemoSendList
                If MemoSendForm.MemoGuID = TempDataArray(0) Then
                    With MemoSendForm
                        .MemoFileDataSend(ResultCode, Data)
                    End With
                    Exit For
                End If
            Next MemoSendForm
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' 파일 다운로드 데이터
    ''' </summary>
    Private Sub ResultMemoDownFileData(ByVal ResultCode As String, ByVal Data As String)
        Dim MemoReceiveForm As Form_MemoReceive
        ' Mirrors ResultMemoFileData for downloads: ResultCode is passed on unchanged so
        ' FileDataWrite decides per code, and errors are reported with a message.
        Dim TempDataArray() As String = Split(Data, Chr(2))

        Try
            For Each MemoReceiveForm In MemoReceiveList
                If MemoReceiveForm.MemoGuid = TempDataArray(0) Then
                    With MemoReceiveForm
                        .FileDataWrite(ResultCode, Data)
                    End With
                    Exit For
                End If
            Next MemoReceiveForm
        Catch
            ShowMessageBox("코어 메신저", "쪽지 파일 다운로드 처리 중 오류가 발생 했습니다.", True)
        End Try

    End Sub

    ''' <summary>
    ''' 이 메소드는 대화명을 변경했을 때 변경된 대화명을 프로그램에 적용하고 다이어로그창에
    ''' 남아있을수 있는 대화명을 변경하기 위한 코드입니다.
    ''' </summary>
    Private Sub ResultUserNickNameChange(ByVal ResultCode As String, ByVal Data As String)
        Dim DialogForm As Form_Dialog
        ' Field 0 is the login ID whose nickname changed and field 1 the new nickname, trimmed
        ' before every use, so " Nick " becomes "Nick".
        Dim TempDataArray() As String = Split(Data, Chr(2))
        Dim Node As TreeNode
        Dim UserInfo As UserInfoType
        ' tempLevel starts as Nothing, which concatenates as an empty string; a LoginState outside
        ' 0–6 keeps whatever value tempLevel held before.
        Dim tempLevel As String = Nothing

        ' Only ResultCode "1" is handled; other codes change nothing.
        Select Case ResultCode
            Case Is = "1"
                Try
                    ' The own label and MyInfo.NickName change only when the ID is the signed-in
                    ' user's; the trees and dialogs below are updated for any user.
                    If TempDataArray(0) = MyInfo.LoginID Then
                        MyNickNameLabel.Text = Trim(TempDataArray(1))
                        MyInfo.NickName = Trim(TempDataArray(1))
                    End If

                    CompanyTree.BeginUpdate()

                    '회사 트리에 해당 유저 정보 변경
                    If CompanyTreeNodeList.ContainsKey("U" & TempDataArray(0)) = True Then
                        Node = CompanyTreeNodeList.Item("U" & TempDataArray(0))
                        UserInfo = CType(Node.Tag, UserInfoType)
                        UserInfo.NickName = Trim(TempDataArray(1))

                        Select Case UserInfo.LoginState
                            Case Is = 0
                                tempLevel = ""
                            Case Is = 1
                                tempLevel = "[온라인]"
                            Case Is = 2
                                tempLevel = "[자리비움]"
                            Case Is = 3
                                tempLevel = "[다른 작업 중]"
                            Case Is = 4
                                tempLevel = "[통화 중]"
                            Case Is = 5
                                tempLevel = "[회의 중]"
                            Case Is = 6
                                tempLevel = "[외근 중]"
                        End Select

                        ' With Position "P", LoginName "N", nickname "Nick", LoginState 1 and
                        ' nickname view on, type 0 gives "[P] N (Nick) [온라인]", type 1 puts LoginID
                        ' minus its first character in the brackets, and type 2 drops the bracket;
                        ' with nickname view off or an empty nickname the "(Nick) " part vanishes.
                        ' Any other view type leaves the text unchanged.
                        Select Case EnvironmentInfo.UserViewType
                            Case Is = 0
                                Node.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & _
                                    CStr(IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "")) & tempLevel
                            Case Is = 1
                                Node.Text = "[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & _
                                    CStr(IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "")) & tempLevel
                            Case Is = 2
                                Node.Text = UserInfo.LoginName & " " & _
                                    CStr(IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "")) & tempLevel
                        End Select

                        ' Tag is assigned the updated UserInfo so later reads of the node see the
                        ' new nickname.
                        Node.Tag = UserInfo

                    End If

                    CompanyTree.EndUpdate()
                    PrivateTree.BeginUpdate()

                    '개인 트리에 해당 유저 정보 변경
                    For Each Node In PrivateTreeNodeList
                        UserInfo = CType(Node.Tag, UserInfoType)
                        ' Private nodes hold LoginID with a "U" prefix, so "U1234" matches ID
                        ' "1234"; nodes with any other first character are skipped.
                        If Mid(UserInfo.LoginID, 1, 1) = "U" And Mid(UserInfo.LoginID, 2) = TempDataArray(0) Then
                            UserInfo.NickName = Trim(TempDataArray(1))

                            Select Case UserInfo.LoginState
                                Case Is = 0
                                    tempLevel = ""
                                Case Is = 1
                                    tempLevel = "[온라인]"
                                Case Is = 2
                                    tempLevel = "[자리비움]"
                                Case Is = 3
                                    tempLevel = "[다른 작업 중]"
                                Case Is = 4
                                    tempLevel = "[통화 중]"
                                Case Is = 5
                                    tempLevel = "[회의 중]"
                                Case Is = 6
                                    tempLevel = "[외근 중]"
                            End Select

                            ' Same text rules as the company tree, so both trees show the user
                            ' alike.
                            Select Case EnvironmentInfo.UserViewType
                                Case Is = 0
                                    Node.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " " & _
                                        CStr(IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "")) & tempLevel
                                Case Is = 1
                                    Node.Text = "[" & Mid(UserInfo.LoginID, 2) & "] " & UserInfo.LoginName & " " & _
                                        CStr(IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "")) & tempLevel
                                Case Is = 2
                                    Node.Text = UserInfo.LoginName & " " & _
                                        CStr(IIf(EnvironmentInfo.CompanyGroupNicknameView = True, IIf(UserInfo.NickName = "", "", "(" & UserInfo.NickName & ") "), "")) & tempLevel
                            End Select

                            Node.Tag = UserInfo
                        End If
                    Next Node

                    PrivateTree.EndUpdate()

                    '대화창 목록에 해당 유저 정보 변경
                    For Each DialogForm In UserDialogList.Values
                        ' Only dialogs with DialogType 0 whose DestinationID equals the bare ID,
                        ' without the "U" prefix, are retitled.
                        If DialogForm.DialogType = 0 Then
                            If DialogForm.DestinationID = TempDataArray(0) Then
                                ' The info comes from GetUserInfo rather than a tree node, and
                                ' these titles always use the Position form whatever UserViewType
                                ' is set.
                                UserInfo = GetUserInfo(TempDataArray(0))

                                ' An empty nickname drops the parentheses, giving "[P] N" on the
                                ' label and "[P] N 님과의 대화" as the caption.
                                If UserInfo.NickName.Length > 0 Then
                                    DialogForm.DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ")"
                                    DialogForm.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " (" & UserInfo.NickName & ") 님과의 대화"
                                Else
                                    DialogForm.DialogLabel.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName
                                    DialogForm.Text = "[" & UserInfo.Position & "] " & UserInfo.LoginName & " 님과의 대화"
                                End If
                                ' The dialog's Label_Title is kept equal to its caption.
                                DialogForm.Label_Title.Text = DialogForm.Text
                            End If
                        End If
                    Next DialogForm

                Catch
                    ' Any exception in the own-label, tree or dialog steps ends the handler here
                    ' with this message, and the remaining updates are not made.
                    CompanyTree.EndUpdate()
                    PrivateTree.EndUpdate()
                    ShowMessageBox("코어 메신저", "대화명 변경 처리 중 오류가 발생 했습니다.", True)
                End Try
        End Select

    End Sub

End Class
