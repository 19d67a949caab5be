<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LinkLabel_초대 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox_초대 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LinkLabel_대화상대 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_UserInfo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Encoding As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_Encoding As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu_도움말 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PopupMenu_대화내용복사 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupMenu_대화내용모두선택 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MiniPopupMenu_붙여넣기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_모두선택 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniPopupMenu_잘라내기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LinkLabel_원격제어 As System.Windows.Forms.LinkLabel
    Friend WithEvents Remote_Button As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainMenu_원격제어요청 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel_화상채팅 As System.Windows.Forms.LinkLabel
    Friend WithEvents Video_Button As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu_화상채팅요청 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The field's type is RichTextBoxEx, while the other two text areas here are declared as the
    ''' framework RichTextBox type.
    ''' </summary>
    Friend WithEvents RichTextBox As RichTextBoxEx

    '객체 관련 변수
    Public DialogGuid As String
    Public DestinationID As String
    ''' <summary>
    ''' Keys are unique, so assigning through the indexer replaces a name: after d("kim") = "A" and
    ''' then d("kim") = "B", a single entry "B" remains. Calling Add with an existing key throws
    ''' ArgumentException instead. The default comparer is used, so "Kim" and "kim" are two
    ''' different participants.
    ''' </summary>
    Public DialogUserList As New Dictionary(Of String, String) '다른 네트워크 대화방의 경우 'ip@id' 형태로 변환되므로 key는 id,value는 이름으로 사용
    ''' <summary>
    ''' This is a plain Integer, so nothing here limits it to the four listed codes.
    ''' </summary>
    Public DialogType As Integer '신규 채팅 Type : 0, 기존확장 : 1, 기존다이얼로그회신 : 2, 기존대화 열어주기 : 3
    ''' <summary>
    ''' The start time is kept as text while LastNow is a Date, so comparing the two means parsing
    ''' StartNow first.
    ''' </summary>
    Public StartNow As String '대화 시작 시간
    Public LastNow As Date
    ''' <summary>
    ''' LastUserID is Nothing until it is first assigned.
    ''' </summary>
    Dim LastUserID As String
    Dim CurrentType As Integer '타입변환
    '타이틀
    Dim DialogTitleData As String = ""
    '파일 송수신 관련 정보
    Dim FileSendInfoList(100) As FileSendInfoType '최대 100개 정보만 유지
    ''' <summary>
    ''' In VB the bound in (100) is the highest index, so each of these arrays has 101 slots, 0
    ''' through 100. An index of 101 throws IndexOutOfRangeException.
    ''' </summary>
    Dim FileGetInfoList(100) As FileGetInfoType '최대 100개 정보만 유지
    Dim FileOpenInfoList(100) As FileOpenInfoType '최대 100개 정보만 유지
    '원격제어 관련
    Public IsRemoteControlRequest As Boolean = False '원격제어 요청 진행중
    ''' <summary>
    ''' The request and accept flags are separate Booleans and are not tied to each other, so each
    ''' must be cleared on its own when a session ends.
    ''' </summary>
    Public IsRemoteControlAccept As Boolean = False '원격제어 수락 진행중
    ''' <summary>
    ''' This starts at 0, which is also a valid array index, so 0 alone can't mark "no session".
    ''' </summary>
    Dim RemoteControlIndex As Integer
    '영상대화 관련
    Public IsVideoAudioRequest As Boolean = False '영상대화 요청 진행중
    Public IsVideoAudioAccept As Boolean = False '영상대화 수락 진행중
    ''' <summary>
    ''' This starts at 0 like RemoteControlIndex, and the same caution applies.
    ''' </summary>
    Dim VideoAudioIndex As Integer
    '파일전송 소켓 리스트
    Dim FileSendSocketList As New ArrayList
    ''' <summary>
    ''' ArrayList stores Object, so any item can be added without a type check. Items read back need
    ''' a cast to their socket type, and a wrong type fails only at that cast.
    ''' </summary>
    Dim FileGetSocketList As New ArrayList
    ''' <summary>
    ''' This starts at 0, which is the first listed case, until it is assigned.
    ''' </summary>
    Dim FileHandle As Integer '파일전송 상대의 형태에 따른 조건분기처리 (0=대화상대, 1=수신자목록, 2=동일 네트워크)
    'Form
    Dim WindowFormState As Boolean = False
    '대화창 묶기관련
    Dim PrevMessageType As Integer
    Dim PrevMessageUserID As String

    ''' <summary>
    ''' VB runs field initializers such as the Dictionary, the ArrayLists and the False flags before
    ''' this body. They therefore already exist when InitializeComponent creates and wires the
    ''' controls. Code that touches a control belongs after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing the container throws.
        Try
            ' When disposing is False, the call comes from finalization and other managed objects
            ' may already be gone, so the container is disposed only on an explicit Dispose. The
            ' Nothing check covers the case where no container was ever assigned.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes every component registered in it.
                components.Dispose()
            End If
        Finally
            ' Form.Dispose releases the window handle and disposes the child controls, which
            ' covers the controls held in the WithEvents fields above.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
