' Shared state and helpers for a desktop messenger client: the data structures for users, memos,
' dialogs, links and file transfers, plus module-wide lists, settings, Win32 declarations and
' utilities. ReadEnvironmentInfo loads settings from the registry into EnvironmentInfo and MyInfo.
' It is also where the DES key and IV are set, so it has to run before EncryptData or DecryptData
' handle stored values. User records sit as UserInfoType values in the Tag of TreeNodes held by
' CompanyTreeNodeList and PrivateTreeNodeList; GetUserInfo reads them and RefreshUser rebuilds
' their labels. The other helpers build message and popup forms, cut window shapes from bitmaps,
' detect input activity, hide and restore the wallpaper, pick a free TCP port and patch
' RichTextBox RTF.
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.NetworkInformation
Imports System.Text
Imports System.Security.Cryptography
Imports System.Reflection
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.IO

Module Module_Main

    ''' <summary>
    ''' One dialog entry as shown through DialogList; every field is kept as a string, the date
    ''' included.
    ''' </summary>
    Public Structure DialogBoxType
        Dim DialogID As String
        Dim DialogUserID As String
        Dim DialogUser As String
        Dim DialogTitle As String
        Dim DialogDate As String
        Dim DialogData As String
    End Structure

    ''' <summary>
    ''' In-memory copy of the user settings; ReadEnvironmentInfo fills it from the registry, and
    ''' SetAlwaysOnTop writes AlwaysOnTopFlag back.
    ''' </summary>
    Public Structure EnvironmentInfoType
        Dim LoginIDSaveFlag As Boolean
        Dim AutoStart As Boolean
        Dim AutoOrgnExpandAll As Boolean
        Dim AutoLogin As Boolean
        Dim DoubleClickProcess As Integer
        Dim UserViewType As Integer
        Dim ToolTipViewType_UserPart As Boolean
        Dim ToolTipViewType_UserID As Boolean
        Dim ToolTipViewType_UserName As Boolean
        Dim ToolTipViewType_UserTel As Boolean
        Dim ToolTipViewType_UserHP As Boolean
        Dim MemoReceiveCheck As Boolean
        Dim FileReceivePath As String
        Dim MemoReceiveType As Integer
        Dim MemoReceiveHideFlag As Boolean
        Dim MemoReceiveHideSecond As Integer
        Dim AlarmWindowHideFlag As Boolean
        Dim AlarmWindowHideSecond As Integer
        Dim UserLoginAlarm As Boolean
        Dim DialogAlarm As Boolean
        Dim WaitFlag As Boolean
        Dim WaitFlagMinute As Integer
        Dim AlarmWaveEffect As Boolean
        Dim DialogEndProcess As Integer
        Dim CompanyGroupNicknameView As Boolean
        Dim PrivateGroupNicknameView As Boolean
        Dim FontInfo As String
        Dim FontColor As Integer
        Dim AlwaysOnTopFlag As Boolean
        Dim VideoCaptureDevice As String
        Dim AudioCaptureDevice As String
        Dim AudioOutputDevice As String
        Dim Resolution As String
    End Structure

    ''' <summary>
    ''' Per-transfer record for a file being received, holding its open stream, the current offset
    ''' into the file and the progress control to update.
    ''' </summary>
    Public Structure FileGetInfoType
        Dim IsUse As Boolean
        Dim Mode As Integer
        Dim FileStream As System.IO.FileStream
        Dim SenderID As String
        Dim FileHandle As Integer
        Dim FileName As String
        Dim FileSize As Long
        Dim EventIndex As Integer
        Dim FileOffset As Long
        Dim Graph As Control_Progress
    End Structure

    Public Structure FileOpenInfoType
        Dim IsUse As Boolean
        Dim FileName As String
        Dim OpenIndex As Integer
    End Structure

    ''' <summary>
    ''' Record for a file being sent, holding one FileSendSubInfoType per recipient in UserInfo so
    ''' each recipient gets its own progress control.
    ''' </summary>
    Public Structure FileSendInfoType
        Dim IsUse As Boolean
        Dim FileStream As FileStream
        Dim FileName As String
        Dim FileSize As Long
        Dim FileHandle As Integer
        Dim EventIndex As Integer
        Dim UserCount As Integer
        Dim UserInfo() As FileSendSubInfoType
    End Structure

    Public Structure FileSendSubInfoType
        Dim UserID As String
        Dim Graph As Control_Progress
        Dim EventIndex As Integer
    End Structure

    Public Structure LinkInfoType
        Dim Name As String
        Dim URL As String
    End Structure

    Public Structure MemoInfoType
        Dim MemoID As String
        Dim Sender As String
        Dim SenderID As String
        Dim FileName As String
        Dim ReceiveTime As String
        Dim MemoTitle As String
        Dim MemoData As String
        Dim FontInfo As Font
        Dim FontColor As Color
        Dim ReadCheck As Integer
    End Structure

    ''' <summary>
    ''' Details of the logged-in user; ReadEnvironmentInfo restores LoginID and the decrypted
    ''' LoginPassword from the registry.
    ''' </summary>
    Public Structure MyInfoType
        Dim LoginID As String
        Dim LoginPassword As String
        Dim LoginName As String
        Dim Position As String
        Dim NickName As String
        Dim PhotoImage As String
        Dim Phone As String
        Dim HP As String
        Dim Part As String
        Dim LoginFlag As Boolean
        Dim LoginState As Integer
    End Structure

    Public Structure ProcessInfoType
        Dim ProcessClass As Object
        Dim ProcessBuffer As String
    End Structure

    ''' <summary>
    ''' Stored as the Tag of each user TreeNode; GetUserInfo, RefreshUser and GetLastUserIndex cast
    ''' Tag back to this type.
    ''' </summary>
    Public Structure UserInfoType
        Dim LoginID As String
        Dim LoginName As String
        Dim Position As String
        Dim NickName As String
        Dim Phone As String
        Dim HP As String
        Dim Part As String
        Dim LoginState As Integer
        Dim LoginCount As Integer
        Dim TotalCount As Integer
        Dim CompanyGroupNode As TreeNode
        Dim PrivateGroupNode As TreeNode
        Dim PrivateUserIP As String
        Dim PrivateUserPort As Integer
    End Structure

    '전원 관리 메시지
    Public Const WM_POWERBROADCAST As Integer = 536
    ''' <summary>
    ''' Event codes that arrive in wParam with WM_POWERBROADCAST.
    ''' </summary>
    Public Const PBT_APMRESUMESUSPEND As Integer = 7
    Public Const PBT_APMSUSPEND As Integer = 4
    Public Const PBT_APMQUERYSUSPEND As Integer = 0

    Public TreeViewUserType As Boolean
    Public MyInfo As MyInfoType
    Public EnvironmentInfo As EnvironmentInfoType

    Public Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function FlashWindow Lib "user32" Alias "FlashWindow" (ByVal Hwnd As Integer, ByVal bInvert As Integer) As Integer
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function GetForegroundWindow Lib "user32" Alias "GetForegroundWindow" () As Integer
    Public Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hwnd As Integer) As Integer
    Public Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" Alias "SetProcessWorkingSetSize" (ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean
    Public Declare Function GetAsyncKeyState Lib "user32" Alias "GetAsyncKeyState" (ByVal vKey As Integer) As Short
    Public Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer

    '시스템
    Public MessengerVersion As String = My.Application.Info.Version.ToString
    ''' <summary>
    ''' Fallback endpoint only: ReadEnvironmentInfo passes these values as the registry defaults, so
    ''' any stored server IP or port replaces them.
    ''' </summary>
    Public MessengerServerIP As String = "127.0.0.1"
    Public MessengerServerPortNo As Integer = 38000

    '회사 웹사이트 정보
    Public CompanyWebSite As String = "www.soltato.com"

    'Ex Property
    '다이얼로그 최대 생성가능 수
    Public MaxDialogUser As Integer = 30

    '회사TreeView 기본 노드셋
    Public CompanyTreeNodeList As New Dictionary(Of String, TreeNode)

    '개인TreeView 기본 노드셋
    Public PrivateTreeNodeList As New ArrayList

    ' 즐겨찾기
    Public FavoriteTreeNodeList As New ArrayList

    ''' <summary>
    ''' Open dialog forms; SetAlwaysOnTop walks its Values to keep each form's always-on-top menu
    ''' check in step.
    ''' </summary>
    Public UserDialogList As New Dictionary(Of String, Form_Dialog)

    '메모리스트
    Public MemoSendList As New ArrayList
    Public MemoReceiveList As New ArrayList
    Public ReceiveMemoList As New BindingList(Of MemoInfoType)
    Public SendMemoList As New BindingList(Of MemoInfoType)

    '다이얼로그리스트
    Public DialogList As New BindingList(Of DialogBoxType)


    '링크리스트
    Public LinkList As New BindingList(Of LinkInfoType)
    Public TempLinkList As New BindingList(Of LinkInfoType)

    '자동 업데이트
    Public UpdateFlag As Boolean = True
    Public MemoSendUserList As String
    Public PrevMouseX As Long
    Public PrevMouseY As Long
    Public TimerWaitFlag As Boolean
    Public LoginCancelFlag As Boolean
    Public ReLoginFlag As Boolean
    Public UserListCloseFlag As Boolean
    Public ExtraServicePortNo As Integer

    Public SearchIndex As Integer
    Public SearchData As String

    Public WallPaper As String
    ''' <summary>
    ''' Sized and seeded in ReadEnvironmentInfo with four rows and one column per popup height that
    ''' fits in the screen's working area; row 0 starts with the working area's right and bottom
    ''' edges.
    ''' </summary>
    Public MiniDialogBoxList(,) As Integer
    Public LogoutProcessFlag As Boolean

    Public UserinGroup As String
    Public ExtendDestinationID As String
    Public ExtendGuID As String

    '암호화,복호화 객체변수
    Public DES As New DESCryptoServiceProvider
    ''' <summary>
    ''' The same bytes serve as both key and IV once ReadEnvironmentInfo assigns them to DES.
    ''' </summary>
    Public DESKey() As Byte = System.Text.Encoding.ASCII.GetBytes("ABCDEFGH")

    Public DisplayFont As New Font("굴림", 9)
    Public DisplayColor As Color = Color.FromArgb(0, 0, 0)

    ''' <summary>
    ''' Lets only one thread at a time run GetPortNo's scan-and-pick.
    ''' </summary>
    Public PortLock As Object = New Object

    'Ex 어우야..
    ' 다른뭣가 있나 싶었는데 Camera 관련..
    ' 이 클래스와 높은 결합도를 가진것 같아서, 여기에 밖에 둘 수가 없었다.
    Public Camera As New Class_Camera
    Public IsRemoteControl As Boolean = False
    Public IsVideoAudio As Boolean = False

    ''' <summary>
    ''' Starts a window drag from a mouse-down on a borderless form or control. Mouse capture is
    ''' released first so that the window, not the control holding capture, handles the message sent
    ''' next. Any failure is ignored.
    ''' </summary>
    Public Sub ControlDrag(ByVal Handle As Integer)
        Try
            ReleaseCapture()
            SendMessage(Handle, 161, 2, 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as ControlDrag but with a different hit-test code in wParam, which starts a
    ''' resize instead of a move.
    ''' </summary>
    Public Sub ControlResize(ByVal Handle As Integer)
        Try
            ReleaseCapture()
            SendMessage(Handle, 161, 17, 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows a modal message form, then disposes it. Prompt is split on the two-character text
    ''' backslash-n, not on a real newline. Only the first two pieces are shown, so "A\nB\nC" shows
    ''' A and B and drops C.
    ''' </summary>
    Public Sub ShowMessageBox(ByVal Title As String, ByVal Prompt As String, Optional ByVal CloseFlag As Boolean = True)
        Dim MessageForm As New Form_MessageBox
        Dim PromptLines() As String

        With MessageForm
            .AutoCloseFlag = CloseFlag
            .Text = Title
            .Label_Title.Text = Title
            PromptLines = Split(Prompt, "\n")
            If PromptLines.Length = 1 Then
                .Description_Label1.Text = PromptLines(0)
                .Description_Label2.Text = ""
            Else
                .Description_Label1.Text = PromptLines(0)
                .Description_Label2.Text = PromptLines(1)
            End If
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Asks a modal yes/no question and returns the form's Result. ExFlag swaps the captions for
    ''' save / don't save. Result is read before Dispose because the form holds the answer. Prompt
    ''' splitting works as in ShowMessageBox.
    ''' </summary>
    Public Function ShowQuestionBox(ByVal Title As String, ByVal Prompt As String, Optional ByVal ExFlag As Boolean = False) As Boolean
        Dim QuestionForm As New Form_QuetionBox
        Dim PromptLines() As String

        With QuestionForm
            .Text = Title
            .Label_Title.Text = Title
            PromptLines = Split(Prompt, "\n")
            If PromptLines.Length = 1 Then
                .Description_Label1.Text = PromptLines(0)
                .Description_Label2.Text = ""
            Else
                .Description_Label1.Text = PromptLines(0)
                .Description_Label2.Text = PromptLines(1)
            End If
            If ExFlag Then
                .Ok_Button.Text = "저장"
                .Close_Button.Text = "저장안함"
            Else
                .Ok_Button.Text = "예"
                .Close_Button.Text = "취소"
            End If
            .ShowDialog()
            ShowQuestionBox = .Result
            .Dispose()
            Return ShowQuestionBox
        End With
    End Function

    ''' <summary>
    ''' Opens a non-modal popup, so it is not disposed here. The literal backslash-n in Prompt
    ''' becomes CRLF, so every line is kept, unlike the two-label message boxes. The logo is cut to
    ''' shape with magenta as the transparent colour.
    ''' </summary>
    Public Sub ShowDialogBox(ByVal LogoImage As Image, ByVal Title As String, ByVal Prompt As String, ByVal DestinationForm As Form, ByVal AutoShow As Boolean, ByVal DelayTime As Integer, Optional ByVal ExtraFlag As Integer = 0, Optional ByVal ExtraData As String = "")
        Dim PopupForm As New Form_Popup

        With PopupForm
            .DelayTime = DelayTime
            .LogoImage.Image = LogoImage
            ' GetRegion returns Nothing when LogoImage is Nothing, and the logo is then left
            ' unshaped.
            .LogoImage.Region = GetRegion(CType(.LogoImage.Image, Bitmap), False)
            .TitleLabel.Text = Title
            .PromptLabel.Text = Replace(Prompt, "\n", vbCrLf)
            .DestinationForm = DestinationForm
            .ExtraFlag = ExtraFlag
            .ExtraData = ExtraData
            .AutoShow = AutoShow
            .Show()
        End With
    End Sub

    Public Sub ShowMemoSend(ByVal DestinationID As String)
        Dim MemoForm As New Form_MemoSend

        With MemoForm
            .WindowState = FormWindowState.Normal
            ' DestinationID may carry several recipient IDs joined by Chr(3); each piece becomes
            ' one entry in the memo's recipient list.
            .MemoUserList = Split(DestinationID, Chr(3))
            .ContextMenuStrip = .PopupMenu
            .Show()
            .Activate()
        End With
    End Sub

    ''' <summary>
    ''' Looks the user up under the key "U" plus UserID. An unknown ID gives a record whose name and
    ''' position hold placeholder text and whose other fields keep their default values, so callers
    ''' get no exception and no Nothing.
    ''' </summary>
    Public Function GetUserInfo(ByVal UserID As String) As UserInfoType
        Dim Info As UserInfoType = Nothing

        If CompanyTreeNodeList.ContainsKey("U" & UserID) Then
            Info = CType(CompanyTreeNodeList("U" & UserID).Tag, UserInfoType)
        Else
            Info.LoginName = "ID없음"
            Info.Position = "없음"
        End If

        Return Info
    End Function

    ''' <summary>
    ''' Saves the setting, then applies TopMost to every open form except the one named
    ''' Form_MiniDialogBox, and updates the always-on-top menu check on the main, memo, control,
    ''' video and dialog forms.
    ''' </summary>
    Public Sub SetAlwaysOnTop(ByVal Flag As Boolean)
        EnvironmentInfo.AlwaysOnTopFlag = Flag

        If Flag Then
            WriteRegKey("Software\Soltato\Core Messenger", "AlwaysOnTopFlag", True)
        Else
            WriteRegKey("Software\Soltato\Core Messenger", "AlwaysOnTopFlag", False)
        End If

        Dim OpenForm As Form
        Dim DialogForm As Form_Dialog

        For Each OpenForm In My.Application.OpenForms
            If OpenForm.Name <> "Form_MiniDialogBox" Then
                OpenForm.TopMost = Flag
            End If
        Next

        If My.Forms.Form_MemoBox IsNot Nothing Then
            My.Forms.Form_MemoBox.MenuItem_항상위.Checked = Flag
        End If
        If My.Forms.Form_Main IsNot Nothing Then
            My.Forms.Form_Main.MainMenu_항상위.Checked = Flag
        End If
        If My.Forms.Form_Control IsNot Nothing Then
            My.Forms.Form_Control.MainMenu_항상위.Checked = Flag
        End If
        If My.Forms.Form_Video IsNot Nothing Then
            My.Forms.Form_Video.MainMenu_항상위.Checked = Flag
        End If

        For Each DialogForm In UserDialogList.Values
            DialogForm.MainMenu_항상위.Checked = Flag
        Next
    End Sub

    ''' <summary>
    ''' Builds a window region from a bitmap by joining, row by row, each horizontal run of pixels
    ''' that are not the transparent colour (magenta, or white when IsWhite is set). Example: in a
    ''' 5-pixel row T A A T A, the run starts at x=1 and closes at x=3 as a 2-wide rectangle; a new
    ''' run starts at x=4 and, still open at row end, gets width 5-4=1.
    ''' </summary>
    Public Function GetRegion(ByVal Image As Bitmap, Optional ByVal IsWhite As Boolean = False) As Region
        Dim InRegion As Boolean
        Dim TransparentColor As Color
        Dim ImageRegion As New Region
        Dim LineRect As New Rectangle(0, 0, 0, 0)

        InRegion = False
        Dim X As Integer = 0
        Dim Y As Integer = 0

        If Image Is Nothing Then
            Return Nothing
        End If

        If IsWhite Then
            TransparentColor = Color.FromArgb(255, 255, 255)
        Else
            TransparentColor = Color.FromArgb(255, 0, 255)
        End If

        ' A new Region covers everything, so it is emptied before the runs are added.
        ImageRegion.MakeEmpty()

        Do While Y <> Image.Height
            X = 0
            Do While X <> Image.Width
                If Not InRegion Then
                    If Image.GetPixel(X, Y) <> TransparentColor Then
                        InRegion = True
                        LineRect.X = X
                        LineRect.Y = Y
                        LineRect.Height = 1
                    End If
                ElseIf Image.GetPixel(X, Y) = TransparentColor Then
                    InRegion = False
                    LineRect.Width = X - LineRect.X
                    ImageRegion.Union(LineRect)
                End If
                X += 1
            Loop

            ' Closes a run that reaches the right edge so that it does not carry over into the
            ' next row.
            If InRegion Then
                InRegion = False
                LineRect.Width = Image.Width - LineRect.X
                ImageRegion.Union(LineRect)
            End If
            Y += 1
        Loop

        Return ImageRegion
    End Function

    ''' <summary>
    ''' Polls virtual-key codes 1 to 222 and returns True at the first key whose state is exactly
    ''' -32767; any other state counts as no input. If the API call throws, the function returns
    ''' False.
    ''' </summary>
    Public Function KeyBoardCheck() As Boolean
        Dim KeyIndex As Integer = 1
        Dim KeyState As Integer

        For KeyIndex = 1 To 222
            Try
                KeyState = GetAsyncKeyState(KeyIndex)
            Catch ex As Exception
                Return False
            End Try
            If KeyState = -32767 Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Reports whether the cursor has moved since the last call, using PrevMouseX and PrevMouseY as
    ''' shared memory. Both start at 0, so the first call returns True unless the cursor is at the
    ''' origin.
    ''' </summary>
    Public Function MouseCheck() As Boolean
        Dim MousePosition As Point = Cursor.Position

        If PrevMouseX = MousePosition.X And PrevMouseY = MousePosition.Y Then
            Return False
        End If

        PrevMouseX = MousePosition.X
        PrevMouseY = MousePosition.Y
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the label and tooltip of each user node in both trees from LoginState and the
    ''' display settings. Nodes whose LoginID does not start with "U" are left as they are.
    ''' BeginUpdate/EndUpdate wrap each loop so a tree repaints once rather than per node.
    ''' </summary>
    Public Sub RefreshUser()
        Dim StateText As String = ""

        My.Forms.Form_Main.CompanyTree.BeginUpdate()

        Dim Info As UserInfoType
        Dim Node As TreeNode

        For Each Node In CompanyTreeNodeList.Values
            Info = CType(Node.Tag, UserInfoType)
            With Node
                If Mid(Info.LoginID, 1, 1) = "U" Then
                    Select Case Info.LoginState
                        Case 0
                            StateText = ""
                        Case 1
                            StateText = "[온라인]"
                        Case 2
                            StateText = "[자리비움]"
                        Case 3
                            StateText = "[다른 작업 중]"
                        Case 4
                            StateText = "[통화 중]"
                        Case 5
                            StateText = "[회의 중]"
                        Case 6
                            StateText = "[외근 중]"
                    End Select

                    ' UserViewType 0 shows position, 1 shows the ID without its leading "U", and 2
                    ' shows the name only. Any other value leaves the node text unchanged. The
                    ' nickname appears in parentheses only when the company-group nickname option
                    ' is on and the nickname is not empty.
                    Select Case EnvironmentInfo.UserViewType
                        Case 0
                            .Text = "[" & Info.Position & "] " & Info.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Info.NickName = "", "", "(" & Info.NickName & ") "), "") & StateText
                        Case 1
                            .Text = "[" & Mid(Info.LoginID, 2) & "] " & Info.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Info.NickName = "", "", "(" & Info.NickName & ") "), "") & StateText
                        Case 2
                            .Text = Info.LoginName & " " & IIf(EnvironmentInfo.CompanyGroupNicknameView, IIf(Info.NickName = "", "", "(" & Info.NickName & ") "), "") & StateText
                    End Select

                    If EnvironmentInfo.ToolTipViewType_UserPart Or EnvironmentInfo.ToolTipViewType_UserID Or EnvironmentInfo.ToolTipViewType_UserName Or EnvironmentInfo.ToolTipViewType_UserTel Or EnvironmentInfo.ToolTipViewType_UserHP Then
                        StateText = ""
                        If EnvironmentInfo.ToolTipViewType_UserPart Then
                            StateText = StateText & " 부서 : " & Info.Part & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserID Then
                            StateText = StateText & " 아이디 : " & Mid(Info.LoginID, 2) & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserName Then
                            StateText = StateText & " 이름 : " & Info.LoginName & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserTel Then
                            StateText = StateText & " 전화 : " & Info.Phone & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserHP Then
                            StateText = StateText & " 휴대폰 : " & Info.HP & " " & vbCrLf
                        End If
                        ' Each tooltip line ends in a space and CRLF; dropping the last two
                        ' characters removes only the final CRLF. With only the department option
                        ' on, " dept : X " & CRLF becomes " dept : X ".
                        .ToolTipText = Mid(StateText, 1, StateText.Length - 2)
                    Else
                        .ToolTipText = ""
                    End If
                End If
            End With
        Next

        My.Forms.Form_Main.CompanyTree.EndUpdate()

        My.Forms.Form_Main.PrivateTree.BeginUpdate()

        For Each Node In PrivateTreeNodeList
            Info = CType(Node.Tag, UserInfoType)
            With Node
                If Mid(Info.LoginID, 1, 1) = "U" Then
                    Select Case Info.LoginState
                        Case 0
                            StateText = ""
                        Case 1
                            StateText = "[온라인]"
                        Case 2
                            StateText = "[자리비움]"
                        Case 3
                            StateText = "[다른 작업 중]"
                        Case 4
                            StateText = "[통화 중]"
                        Case 5
                            StateText = "[회의 중]"
                        Case 6
                            StateText = "[외근 중]"
                    End Select

                    ' Same label layouts as the company tree, but the nickname follows the
                    ' private-group nickname option.
                    Select Case EnvironmentInfo.UserViewType
                        Case 0
                            .Text = "[" & Info.Position & "] " & Info.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(Info.NickName = "", "", "(" & Info.NickName & ") "), "") & StateText
                        Case 1
                            .Text = "[" & Mid(Info.LoginID, 2) & "] " & Info.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(Info.NickName = "", "", "(" & Info.NickName & ") "), "") & StateText
                        Case 2
                            .Text = Info.LoginName & " " & IIf(EnvironmentInfo.PrivateGroupNicknameView, IIf(Info.NickName = "", "", "(" & Info.NickName & ") "), "") & StateText
                    End Select

                    If EnvironmentInfo.ToolTipViewType_UserPart Or EnvironmentInfo.ToolTipViewType_UserID Or EnvironmentInfo.ToolTipViewType_UserName Or EnvironmentInfo.ToolTipViewType_UserTel Or EnvironmentInfo.ToolTipViewType_UserHP Then
                        StateText = ""
                        If EnvironmentInfo.ToolTipViewType_UserPart Then
                            StateText = StateText & " 부서 : " & Info.Part & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserID Then
                            StateText = StateText & " 아이디 : " & Mid(Info.LoginID, 2) & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserName Then
                            StateText = StateText & " 이름 : " & Info.LoginName & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserTel Then
                            StateText = StateText & " 전화 : " & Info.Phone & " " & vbCrLf
                        End If
                        If EnvironmentInfo.ToolTipViewType_UserHP Then
                            StateText = StateText & " 휴대폰 : " & Info.HP & " " & vbCrLf
                        End If
                        .ToolTipText = Mid(StateText, 1, StateText.Length - 2)
                    Else
                        .ToolTipText = ""
                    End If
                End If
            End With
        Next

        My.Forms.Form_Main.PrivateTree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Forces a garbage collection and runs the pending finalizers, then passes -1 for both
    ''' working-set limits, which asks Windows to trim as many pages as it can from the process.
    ''' Errors are swallowed.
    ''' </summary>
    Public Sub ReduceMemory()
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Dim CurrentProcess As Process = Process.GetCurrentProcess()
            SetProcessWorkingSetSize(CurrentProcess.Handle, -1, -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads every setting, using the third argument of ReadRegKey as its default. The auto-start
    ''' choice is applied right away by adding or removing the Run entry that points at this
    ''' executable.
    ''' </summary>
    Public Sub ReadEnvironmentInfo()
        EnvironmentInfo.LoginIDSaveFlag = CBool(ReadRegKey("Software\Soltato\Core Messenger", "LoginIDSaveFlag", True))
        EnvironmentInfo.AutoStart = CBool(ReadRegKey("Software\Soltato\Core Messenger", "AutoStart", True))
        EnvironmentInfo.AutoOrgnExpandAll = CBool(ReadRegKey("Software\Soltato\Core Messenger", "AutoOrgnExpandAll", True))

        If EnvironmentInfo.AutoStart Then
            WriteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Core Messenger", Process.GetCurrentProcess().MainModule.FileName)
        Else
            DeleteRegKey("Software\Microsoft\Windows\CurrentVersion\Run", "Core Messenger")
        End If

        EnvironmentInfo.AutoLogin = CBool(ReadRegKey("Software\Soltato\Core Messenger", "AutoLogin", False))
        EnvironmentInfo.DoubleClickProcess = CInt(ReadRegKey("Software\Soltato\Core Messenger", "DoubleClickProcess", 0))
        EnvironmentInfo.UserViewType = CInt(ReadRegKey("Software\Soltato\Core Messenger", "UserViewType", 0))
        EnvironmentInfo.ToolTipViewType_UserPart = CBool(ReadRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserPart", False))
        EnvironmentInfo.ToolTipViewType_UserID = CBool(ReadRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserID", False))
        EnvironmentInfo.ToolTipViewType_UserName = CBool(ReadRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserName", False))
        EnvironmentInfo.ToolTipViewType_UserTel = CBool(ReadRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserTel", False))
        EnvironmentInfo.ToolTipViewType_UserHP = CBool(ReadRegKey("Software\Soltato\Core Messenger", "ToolTipViewType_UserHP", False))
        EnvironmentInfo.MemoReceiveCheck = CBool(ReadRegKey("Software\Soltato\Core Messenger", "MemoReceiveCheck", True))
        EnvironmentInfo.FileReceivePath = CStr(ReadRegKey("Software\Soltato\Core Messenger", "FileReceivePath", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Core Messenger Storage"))
        EnvironmentInfo.MemoReceiveType = CInt(ReadRegKey("Software\Soltato\Core Messenger", "MemoReceiveType", 0))
        EnvironmentInfo.MemoReceiveHideSecond = CInt(ReadRegKey("Software\Soltato\Core Messenger", "MemoReceiveHideSecond", 5))
        EnvironmentInfo.AlarmWindowHideFlag = CBool(ReadRegKey("Software\Soltato\Core Messenger", "AlarmWindowHideFlag", True))
        EnvironmentInfo.AlarmWindowHideSecond = CInt(ReadRegKey("Software\Soltato\Core Messenger", "AlarmWindowHideSecond", 5))
        EnvironmentInfo.UserLoginAlarm = CBool(ReadRegKey("Software\Soltato\Core Messenger", "UserLoginAlarm", True))
        EnvironmentInfo.DialogAlarm = CBool(ReadRegKey("Software\Soltato\Core Messenger", "DialogAlarm", True))
        EnvironmentInfo.WaitFlag = CBool(ReadRegKey("Software\Soltato\Core Messenger", "WaitFlag", True))
        EnvironmentInfo.WaitFlagMinute = CInt(ReadRegKey("Software\Soltato\Core Messenger", "WaitFlagMinute", 10))
        EnvironmentInfo.AlarmWaveEffect = CBool(ReadRegKey("Software\Soltato\Core Messenger", "AlarmWaveEffect", True))
        EnvironmentInfo.DialogEndProcess = CInt(ReadRegKey("Software\Soltato\Core Messenger", "DialogEndProcess", 1))
        EnvironmentInfo.CompanyGroupNicknameView = CBool(ReadRegKey("Software\Soltato\Core Messenger", "CompanyGroupNicknameView", True))
        EnvironmentInfo.PrivateGroupNicknameView = CBool(ReadRegKey("Software\Soltato\Core Messenger", "PrivateGroupNicknameView", True))
        EnvironmentInfo.AlwaysOnTopFlag = CBool(ReadRegKey("Software\Soltato\Core Messenger", "AlwaysOnTopFlag", False))
        EnvironmentInfo.VideoCaptureDevice = CStr(ReadRegKey("Software\Soltato\Core Messenger", "VideoCaptureDevice", "장치 없음"))
        EnvironmentInfo.AudioCaptureDevice = CStr(ReadRegKey("Software\Soltato\Core Messenger", "AudioCaptureDevice", "장치 없음"))
        EnvironmentInfo.AudioOutputDevice = CStr(ReadRegKey("Software\Soltato\Core Messenger", "AudioOutputDevice", "장치 없음"))
        EnvironmentInfo.Resolution = CStr(ReadRegKey("Software\Soltato\Core Messenger", "Resolution", "기본값"))

        ' Must come before the DecryptData call below, or the saved password cannot be decrypted.
        DES.Key = DESKey
        DES.IV = DESKey

        MyInfo.LoginID = CStr(ReadRegKey("Software\Soltato\Core Messenger", "LoginID", ""))
        MyInfo.LoginPassword = DecryptData(CStr(ReadRegKey("Software\Soltato\Core Messenger", "LoginPassword", "")))

        MessengerServerIP = CStr(ReadRegKey("Software\Soltato\Core Messenger", "MessengerServerIP", MessengerServerIP))
        MessengerServerPortNo = CInt(ReadRegKey("Software\Soltato\Core Messenger", "MessengerServerPortNo", MessengerServerPortNo))

        ' Makes sure the receive folder exists before any file transfer writes to it; an existing
        ' folder is left as it is.
        My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)

        Dim WorkingArea As Rectangle = My.Computer.Screen.WorkingArea
        ' Column count is the working-area bottom divided by the popup height, plus one from VB's
        ' upper-bound array syntax. For example, 1040 \ 100 = 10 gives columns 0 to 10.
        MiniDialogBoxList = New Integer(3, WorkingArea.Bottom \ My.Forms.Form_Popup.Height) {}
        MiniDialogBoxList(0, 0) = WorkingArea.Right
        MiniDialogBoxList(0, 1) = WorkingArea.Bottom

        My.Forms.Form_Main.TrayIcon.Text = "코어 메신저 - 오프라인 상태입니다."
    End Sub

    ''' <summary>
    ''' Turns the text into UTF-8, DES-encrypts it with the module key and IV, and Base64-encodes
    ''' the result. Empty input and any exception both give an empty string, so callers cannot tell
    ''' a failure from empty data.
    ''' </summary>
    Public Function EncryptData(ByVal Data As String) As String
        If Data.Length = 0 Then
            Return ""
        End If

        Try
            Dim DataBytes() As Byte
            Dim CryptStream As CryptoStream
            Dim MemStream As New MemoryStream

            CryptStream = New CryptoStream(MemStream, DES.CreateEncryptor(), CryptoStreamMode.Write)
            DataBytes = Encoding.UTF8.GetBytes(Data)
            CryptStream.Write(DataBytes, 0, DataBytes.Length)
            ' FlushFinalBlock writes the padded last block; without it the output would be cut
            ' short and could not be decrypted.
            CryptStream.FlushFinalBlock()
            CryptStream.Dispose()

            Return Convert.ToBase64String(MemStream.ToArray())
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reverses EncryptData: Base64, then DES decrypt, then UTF-8. Bad Base64, a wrong key or bad
    ''' padding throws, and the function returns an empty string.
    ''' </summary>
    Public Function DecryptData(ByVal Data As String) As String
        If Data.Length = 0 Then
            Return ""
        End If

        Try
            Dim DataBytes() As Byte
            Dim CryptStream As CryptoStream
            Dim MemStream As New MemoryStream

            CryptStream = New CryptoStream(MemStream, DES.CreateDecryptor(), CryptoStreamMode.Write)
            DataBytes = Convert.FromBase64String(Data)
            CryptStream.Write(DataBytes, 0, DataBytes.Length)
            CryptStream.FlushFinalBlock()
            CryptStream.Dispose()

            ' GetBuffer returns the stream's whole internal array, including unused zeroed
            ' capacity past the data, so the NUL characters this produces are removed.
            Return Replace(Encoding.UTF8.GetString(MemStream.GetBuffer()), Chr(0), "")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Hashes the text's bytes in the system's default ANSI code page and returns the 16-byte MD5
    ''' digest as 24 Base64 characters. The same non-ASCII text can hash differently on machines
    ''' with different code pages.
    ''' </summary>
    Public Function MD5Encode(ByVal Data As String) As String
        Dim HashProvider As HashAlgorithm
        Dim HashBytes() As Byte
        Dim Encoder As New UnicodeEncoding

        HashProvider = New MD5CryptoServiceProvider
        HashBytes = HashProvider.ComputeHash(Encoding.Default.GetBytes(Data))

        Return Convert.ToBase64String(HashBytes)
    End Function

    ''' <summary>
    ''' Scans the children from last to first and returns the position just after the last child
    ''' whose LoginID starts with "U", or 0 if there is none. For children group, user, user, group
    ''' it returns 3.
    ''' </summary>
    Public Function GetLastUserIndex(ByVal Node As TreeNode) As Integer
        Dim Index As Integer
        Dim Info As UserInfoType

        For Index = Node.Nodes.Count - 1 To 0 Step -1
            Info = CType(Node.Nodes(Index).Tag, UserInfoType)
            If Mid(Info.LoginID, 1, 1) = "U" Then
                Return Index + 1
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Call first with False and later with True. False saves the current wallpaper path from the
    ''' user's Desktop registry key and sets an empty wallpaper. True applies the saved path and
    ''' clears it, so a second True does nothing.
    ''' </summary>
    Public Sub DisplayWallPaper(ByVal Visible As Boolean)
        If Visible Then
            If WallPaper <> "" Then
                Try
                    SystemParametersInfo(20, 0, WallPaper, 1)
                Catch ex As Exception
                End Try
                WallPaper = ""
            End If
        Else
            Using DesktopKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Control Panel\Desktop")
                WallPaper = DesktopKey.GetValue("Wallpaper")
            End Using
            Try
                SystemParametersInfo(20, 0, "", 1)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists the local ports of active TCP connections and of TCP listeners, then returns the
    ''' lowest port from 1024 up that is in neither list, or 0 when all are taken. Returning from
    ''' inside SyncLock still releases PortLock.
    ''' </summary>
    Public Function GetPortNo() As Integer
        Dim ConnectionList() As TcpConnectionInformation
        Dim ListenerList() As System.Net.IPEndPoint
        Dim UsedPortList As List(Of Integer)
        Dim Connection As TcpConnectionInformation
        Dim Listener As System.Net.IPEndPoint
        Dim PortNo As Integer

        SyncLock PortLock
            UsedPortList = New List(Of Integer)

            ConnectionList = IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpConnections()
            For Each Connection In ConnectionList
                UsedPortList.Add(Connection.LocalEndPoint.Port)
            Next

            ListenerList = IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpListeners()
            For Each Listener In ListenerList
                UsedPortList.Add(Listener.Port)
            Next

            For PortNo = 1024 To 65535
                If Not UsedPortList.Contains(PortNo) Then
                    Return PortNo
                End If
            Next
        End SyncLock

        Return 0
    End Function

    ' Mono's RichTextBox writes a character above 255 as \' and its whole code in hex ("빨" as
    ' \'BE68), which no reader takes back; such characters are written as \uN? here instead.
    Public Function GetRtf(ByVal Box As RichTextBox) As String
        Dim Rtf As String = Box.Rtf

        For Each Character As Char In Box.Text.Distinct()
            If AscW(Character) > 255 Then Rtf = Replace(Rtf, "\'" & Hex(AscW(Character)), "\u" & (AscW(Character) - If(AscW(Character) > 32767, 65536, 0)) & "?")
        Next

        Return Rtf
    End Function
End Module
