<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose runs even if disposing the component container
        ' throws, so the window handle and child controls are still released.
        Try
            ' disposing is False only on the finalizer path, where other managed objects may
            ' already be finalized and must not be touched. The Nothing check avoids a
            ' NullReferenceException when nothing was ever assigned to components.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes, in one call, every component that was added to
                ' it.
                components.Dispose()
            End If
        Finally
            ' This runs last, so the base Form tears down its handle and controls only after the
            ' components owned by this form have been disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The same dialog instance is reused, so its FileName and filter settings carry over from the
    ''' previous ShowDialog call. ShowDialog blocks until the user closes the dialog.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' PrivateTree, CompanyTree and FavoriteTree are separate instances, each wired through its own
    ''' WithEvents field. A handler written for one tree does not fire for the others unless its
    ''' Handles clause lists them as well.
    ''' </summary>
    Friend WithEvents PrivateTree As ExtensionTreeview
    Friend WithEvents CompanyTree As ExtensionTreeview
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchButton As System.Windows.Forms.PictureBox
    Friend WithEvents Label_MainCopyright As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label_GroupToggle As System.Windows.Forms.Label
    Friend WithEvents Picture_Memo As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Setting As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Picture_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_LoginCancel As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents FavoriteTree As ExtensionTreeview
    Friend WithEvents Picture_Company As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Private As System.Windows.Forms.PictureBox
    Friend WithEvents Picture_Favorite As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ReLoginTimer is independent of ActionTimer, StateTimer and WaitTimer. Starting or stopping
    ''' it leaves the other three running or stopped exactly as they were.
    ''' </summary>
    Friend WithEvents ReLoginTimer As System.Windows.Forms.Timer
    Friend WithEvents Label_Relogin1 As System.Windows.Forms.Label
    Friend WithEvents Label_Relogin2 As System.Windows.Forms.Label

    ''' <summary>
    ''' As New creates the socket object during construction, before InitializeComponent builds any
    ''' control. Because the field is Public and WithEvents, other code can reach it, and assigning
    ''' a fresh Class_Socket here rebinds this form's Handles-based socket handlers to the new
    ''' instance.
    ''' </summary>
    Public WithEvents Socket As New Class_Socket

#Region "변수선언"
    ''' <summary>
    ''' Each delegate is built once per form with AddressOf, so the same SocketDataArrival and
    ''' SocketError instances can be passed every time instead of creating new ones. They are bound
    ''' to SocketDataArrivalProcess and SocketErrorProcess on this particular form instance.
    ''' </summary>
    Private SocketDataProcessDelegate As New SocketDataArrival(AddressOf SocketDataArrivalProcess)
    Private SocketErrorProcessDelegate As New SocketError(AddressOf SocketErrorProcess)
    ''' <summary>
    ''' This field starts as Nothing and only holds a reference. The node it points to remains owned
    ''' by whichever tree contains it.
    ''' </summary>
    Private DragTreeNode As TreeNode
    ''' <summary>
    ''' Both counters start at zero when the form is created, because nothing in this part of the
    ''' class initializes them.
    ''' </summary>
    Private LoginCounter As Integer
    Private UserCounter As Integer
    ''' <summary>
    ''' The explicit False matches the Boolean default, so the flag reads False until some other
    ''' code sets it.
    ''' </summary>
    Private WindowFormState As Boolean = False
#End Region

    ''' <summary>
    ''' VB runs the field initializers above, including creating Socket and both delegates, right
    ''' after the implicit base constructor call and before this body. InitializeComponent must run
    ''' before any control field is used, since every one of them is Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
