<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_MemoBox
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuItem_상대방프로필보기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_항상위 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_환경설정 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_도움말 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_홈페이지가기 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Three image columns and six text columns are declared here, one image column and two text
    ''' columns per set, matching the three DataGridView fields declared alongside them.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Neither listed value is assigned in this file, so as a Public Integer the field starts at 0,
    ''' which matches neither case until a caller sets it.
    ''' </summary>
    Public DisplayType As Integer '1 : 받은 쪽지 열람 , 2 : 보관 쪽지 열람
    ''' <summary>
    ''' As a Public Integer it starts at 0, and nothing in this file reads or writes it after
    ''' construction, so its meaning is set entirely by the code that assigns it.
    ''' </summary>
    Public MemoIndex As Integer

    ''' <summary>
    ''' Dim at class level makes this field Private, so only code inside Form_MemoBox can read or
    ''' change it.
    ''' </summary>
    Dim WindowFormState As Boolean

    Sub New()
        ' Assigned before InitializeComponent so the flag already holds False if any control event
        ' handled by this class fires while the designer code builds and configures the controls.
        WindowFormState = False
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the components container
        ' throws, so the form's own window and resources are still released on that path.
        Try
            ' components is Nothing when the designer placed no component in the container, and
            ' disposing is False when the call comes from the finalizer, in which case other
            ' managed objects must not be touched because they may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag lets the base Form release its window handle and
            ' child controls along the same managed or finalizer path chosen above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
