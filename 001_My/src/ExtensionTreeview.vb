Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Public Class ExtensionTreeview
    Inherits TreeView

    ''' <summary>
    ''' Every node currently drawn as selected, in the order added; ToggleNode adds nodes without
    ''' duplicates, and ClearSelectedNodes empties the list.
    ''' </summary>
    Private List_SelectedNodes As List(Of TreeNode)
    ''' <summary>
    ''' The most recent node that ToggleNode selected; keyboard moves and Shift ranges start here.
    ''' Deselecting through ToggleNode removes a node from the list without resetting this field.
    ''' </summary>
    Private List_SelectedNode As TreeNode

    ''' <summary>
    ''' Returns the live list, not a copy; changing it from outside skips the recolouring that
    ''' ToggleNode and ClearSelectedNodes do.
    ''' </summary>
    Public ReadOnly Property SelectedNodes() As List(Of TreeNode)
        Get
            Return List_SelectedNodes
        End Get
    End Property

    ''' <summary>
    ''' Hides the base property, whose own selection is kept Nothing. The setter clears everything
    ''' first, so SelectNode always takes its toggle branch and selects value whatever modifier keys
    ''' are held.
    ''' </summary>
    Public Shadows Property SelectedNode() As TreeNode
        Get
            Return List_SelectedNode
        End Get
        Set(ByVal value As TreeNode)
            Me.ClearSelectedNodes()
            If value IsNot Nothing Then Me.SelectNode(value)
        End Set
    End Property

    Public Sub New()
        Me.List_SelectedNodes = New List(Of TreeNode)
        ' The base TreeView never holds a selection; highlighting is done only through node
        ' colours.
        MyBase.SelectedNode = Nothing
    End Sub
    ''' <summary>
    ''' When the control gains focus with nothing selected, the top visible node is selected
    ''' directly through ToggleNode, so no AfterSelect is raised.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Try
            If Me.List_SelectedNode Is Nothing AndAlso Me.TopNode IsNot Nothing Then
                Me.ToggleNode(Me.TopNode, True)
            End If
            MyBase.OnGotFocus(e)
        Catch : End Try
    End Sub
    ''' <summary>
    ''' A click selects only when X lies strictly between the node's left edge and ten pixels past
    ''' its right edge: for Bounds.X 40 and Right 100, that is X 41 to 109. A plain click on an
    ''' already selected node is left to OnMouseUp, so a multi-selection survives until the button
    ''' is released and can be dragged.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            MyBase.SelectedNode = Nothing
            Dim Node As TreeNode = Me.GetNodeAt(e.Location)
            If Node IsNot Nothing Then
                Dim LoginText As Integer = Node.Bounds.X
                Dim NickText As Integer = Node.Bounds.Right + 10

                If e.Location.X > LoginText Then
                    If e.Location.X < NickText Then

                        If Not (Control.ModifierKeys = Keys.None AndAlso _
                            Me.List_SelectedNodes.Contains(Node)) Then
                            Me.SelectNode(Node)
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        Catch : End Try
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' A right-button release with more than one node selected leaves the selection
            ' unchanged.
            If e.Button = MouseButtons.Right AndAlso Me.List_SelectedNodes.Count > 1 Then
                MyBase.OnMouseUp(e)
                Return
            End If
            Dim Node As TreeNode = Me.GetNodeAt(e.Location)

            If Node IsNot Nothing Then
                ' Only a plain click on a node already selected reaches SelectNode here, which
                ' then reduces the selection to that node. Modified clicks and clicks on
                ' unselected nodes were already handled in OnMouseDown.
                If Control.ModifierKeys <> Keys.None Then
                ElseIf Not Me.List_SelectedNodes.Contains(Node) Then
                Else
                    Dim LoginText As Integer = Node.Bounds.X
                    Dim NickText As Integer = Node.Bounds.Right + 10

                    If e.Location.X > LoginText Then
                        If e.Location.X < NickText Then
                            Me.SelectNode(Node)
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseUp(e)
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Dragging an unselected node first makes it the only selection; dragging a selected node
    ''' keeps the whole selection.
    ''' </summary>
    Protected Overrides Sub OnItemDrag(ByVal e As ItemDragEventArgs)
        Try
            Dim Node As TreeNode = TryCast(e.Item, TreeNode)
            If Node IsNot Nothing AndAlso Not Me.List_SelectedNodes.Contains(Node) Then
                Me.SelectSingleNode(Node)
                Me.ToggleNode(Node, True)
            End If
            MyBase.OnItemDrag(e)
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Every native selection change is cancelled, so the base control never draws its own
    ''' highlight.
    ''' </summary>
    Protected Overrides Sub OnBeforeSelect(ByVal e As TreeViewCancelEventArgs)
        Try
            MyBase.SelectedNode = Nothing
            e.Cancel = True
            MyBase.OnBeforeSelect(e)
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Handlers still receive AfterSelect, including the events SelectNode raises for its own
    ''' selection; the base selection is cleared again afterwards.
    ''' </summary>
    Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
        Try
            MyBase.OnAfterSelect(e)
            MyBase.SelectedNode = Nothing
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Bare Shift or Control presses return early, so holding a modifier does not move the
    ''' selection. IsShiftKeyDown is True only for Shift alone, not for Shift with Control. Any
    ''' exception during navigation is swallowed.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)

        If e.KeyCode = Keys.ShiftKey Then Return
        If e.KeyCode = Keys.ControlKey Then Return

        Dim CurrentNode As TreeNode
        Dim IsShiftKeyDown As Boolean = Control.ModifierKeys = Keys.Shift
        Try
            ' With nothing selected, the top visible node becomes the start, so the first key
            ' press acts from it.
            If Me.List_SelectedNode Is Nothing AndAlso Me.TopNode IsNot Nothing Then
                Me.ToggleNode(Me.TopNode, True)
            End If
            If Me.List_SelectedNode Is Nothing Then Return
            ' Left collapses an expanded node that has children; otherwise it moves to the parent,
            ' and a root with nothing to collapse stays selected.
            If e.KeyCode = Keys.Left Then
                If Me.List_SelectedNode.IsExpanded AndAlso _
                    Me.List_SelectedNode.Nodes.Count > 0 Then
                    Me.List_SelectedNode.Collapse()
                ElseIf Me.List_SelectedNode.Parent IsNot Nothing Then
                    Me.SelectSingleNode(Me.List_SelectedNode.Parent)
                End If
            ElseIf e.KeyCode = Keys.Right Then
                ' Right expands a collapsed node; otherwise it moves to the first child. For an
                ' expanded node without children, FirstNode is Nothing, and SelectSingleNode
                ' ignores it.
                If Not Me.List_SelectedNode.IsExpanded Then
                    Me.List_SelectedNode.Expand()
                Else
                    Me.SelectSingleNode(Me.List_SelectedNode.FirstNode)
                End If
            ElseIf e.KeyCode = Keys.Up Then
                ' Up and Down go through SelectNode, so Shift extends a range and Control toggles
                ' the neighbouring node instead of moving a single selection.
                If Me.List_SelectedNode.PrevVisibleNode IsNot Nothing Then
                    Me.SelectNode(Me.List_SelectedNode.PrevVisibleNode)
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If Me.List_SelectedNode.NextVisibleNode IsNot Nothing Then
                    Me.SelectNode(Me.List_SelectedNode.NextVisibleNode)
                End If
            ElseIf e.KeyCode = Keys.Home Then
                ' Shift+Home extends to the first sibling, or to the first root when the anchor is
                ' a root; plain Home selects only the first root.
                If IsShiftKeyDown Then
                    If Me.List_SelectedNode.Parent Is Nothing Then
                        If Me.Nodes.Count > 0 Then
                            Me.SelectNode(Me.Nodes(0))
                        End If
                    Else
                        Me.SelectNode(Me.List_SelectedNode.Parent.FirstNode)
                    End If
                Else
                    If Me.Nodes.Count > 0 Then
                        Me.SelectSingleNode(Me.Nodes(0))
                    End If
                End If
            ElseIf e.KeyCode = Keys.End Then
                If IsShiftKeyDown Then
                    If Me.List_SelectedNode.Parent Is Nothing Then
                        If Me.Nodes.Count > 0 Then
                            Me.SelectNode(Me.Nodes(Me.Nodes.Count - 1))
                        End If
                    Else
                        Me.SelectNode(Me.List_SelectedNode.Parent.LastNode)
                    End If
                Else
                    ' Plain End starts from the last root and keeps descending
                    ' while that last node is expanded and has children, then selects only that
                    ' node.
                    If Me.Nodes.Count > 0 Then
                        CurrentNode = Me.Nodes(Me.Nodes.Count - 1)
                        While CurrentNode.IsExpanded AndAlso _
                            CurrentNode.LastNode IsNot Nothing
                            CurrentNode = CurrentNode.LastNode
                        End While
                        Me.SelectSingleNode(CurrentNode)
                    End If
                End If
            ElseIf e.KeyCode = Keys.PageUp Then
                ' PageUp and PageDown step up to VisibleCount visible nodes, stop early at the
                ' first or last visible node, and always leave a single selection. Example: with
                ' VisibleCount 10 and only 4 nodes above the anchor, the topmost visible node is
                ' selected.
                Dim Count As Integer = Me.VisibleCount
                CurrentNode = Me.List_SelectedNode
                While Count > 0 AndAlso CurrentNode.PrevVisibleNode IsNot Nothing
                    CurrentNode = CurrentNode.PrevVisibleNode
                    Count -= 1
                End While
                Me.SelectSingleNode(CurrentNode)
            ElseIf e.KeyCode = Keys.PageDown Then
                Dim Count As Integer = Me.VisibleCount
                CurrentNode = Me.List_SelectedNode
                While Count > 0 AndAlso CurrentNode.NextVisibleNode IsNot Nothing
                    CurrentNode = CurrentNode.NextVisibleNode
                    Count -= 1
                End While
                Me.SelectSingleNode(CurrentNode)
            End If
        Catch : End Try
    End Sub

    ''' <summary>
    ''' The mode depends on modifier keys. With Control alone, or with no anchor, Node is toggled;
    ''' with Shift alone, the visible nodes from the anchor to Node are added; otherwise, including
    ''' Shift with Control, Node becomes the only selection. AfterSelect is then raised for the
    ''' anchor, and Node is scrolled into view even when an exception propagates.
    ''' </summary>
    Private Sub SelectNode(ByVal Node As TreeNode)
        Try
            If Me.List_SelectedNode Is Nothing OrElse Control.ModifierKeys = Keys.Control Then
                Dim Contains As Boolean = Me.List_SelectedNodes.Contains(Node)
                Me.ToggleNode(Node, Not Contains)
            ElseIf Control.ModifierKeys = Keys.Shift Then
                Dim Node1 As TreeNode = Me.List_SelectedNode
                Dim Node2 As TreeNode = Node
                ' For siblings, the indexes choose the walk direction. Each step selects the next
                ' visible node, including Node itself, and nothing outside the range is cleared.
                ' If Node is never reached, for instance inside a collapsed branch, the walk stops
                ' at the end of the visible nodes.
                If Node1.Parent Is Node2.Parent Then
                    If Node1.Index < Node2.Index Then
                        While Node1 IsNot Node2
                            Node1 = Node1.NextVisibleNode
                            If Node1 Is Nothing Then Exit While
                            Me.ToggleNode(Node1, True)
                        End While
                    ElseIf Node1.Index = Node2.Index Then

                    Else
                        While Not Node1 Is Node2
                            Node1 = Node1.PrevVisibleNode
                            If Node1 Is Nothing Then Exit While
                            Me.ToggleNode(Node1, True)
                        End While
                    End If
                Else
                    ' For different parents, the deeper node is lifted to the shallower level,
                    ' then both are lifted until they share a parent, so that Node3 and Node4 are
                    ' ancestors whose sibling order gives display order. Example: an anchor at
                    ' level 2 under root 0 and a target at level 1 under root 1 both end at their
                    ' roots; 0 < 1, so the walk goes down.
                    Dim Node3 As TreeNode = Node1
                    Dim Node4 As TreeNode = Node2
                    Dim Level As Integer = Math.Min(Node3.Level, Node4.Level)
                    While Node3.Level > Level
                        Node3 = Node3.Parent
                    End While
                    While Node4.Level > Level
                        Node4 = Node4.Parent
                    End While
                    ' Roots have parent Nothing, so this loop stops at root level at the latest.
                    While Node3.Parent IsNot Node4.Parent
                        Node3 = Node3.Parent
                        Node4 = Node4.Parent
                    End While
                    If Node3.Index < Node4.Index Then
                        While Node1 IsNot Node2
                            Node1 = Node1.NextVisibleNode
                            If Node1 Is Nothing Then Exit While
                            Me.ToggleNode(Node1, True)

                        End While
                    ElseIf Node3.Index = Node4.Index Then
                        ' Equal ancestors mean one node lies inside the other's branch; the
                        ' shallower one is shown above, so the walk goes down when the anchor is
                        ' shallower.
                        If Node1.Level < Node2.Level Then
                            While Node1 IsNot Node2
                                Node1 = Node1.NextVisibleNode
                                If Node1 Is Nothing Then Exit While
                                Me.ToggleNode(Node1, True)
                            End While
                        Else
                            While Not Node1 Is Node2
                                Node1 = Node1.PrevVisibleNode
                                If Node1 Is Nothing Then Exit While
                                Me.ToggleNode(Node1, True)
                            End While
                        End If
                    Else
                        While Not Node1 Is Node2
                            Node1 = Node1.PrevVisibleNode
                            If Node1 Is Nothing Then Exit While
                            Me.ToggleNode(Node1, True)
                        End While
                    End If
                End If

            Else
                Me.SelectSingleNode(Node)
            End If
            Me.OnAfterSelect(New TreeViewEventArgs(Me.List_SelectedNode))
        Finally
            Node.EnsureVisible()
        End Try
    End Sub
    ''' <summary>
    ''' Restores every selected node to its unselected colours and empties the selection. Nodes
    ''' already on a white background are skipped; entries whose LoginID begins with "G" get the
    ''' FromArgb(0, 128, 200) text colour, others black. Tag is read as a Module_Main.UserInfoType,
    ''' and a node without Tag is checked against a new default instance.
    ''' </summary>
    Private Sub ClearSelectedNodes()
        Dim uuid As Module_Main.UserInfoType

        Try
            Me.BeginUpdate()
            For Each treenode As TreeNode In List_SelectedNodes
                uuid = If(treenode.Tag, New Module_Main.UserInfoType)

                If treenode.BackColor = Color.White Then
                ElseIf Mid(uuid.LoginID, 1, 1) = "G" Then
                    treenode.BackColor = Color.White
                    treenode.ForeColor = Color.FromArgb(0, 128, 200)
                Else
                    treenode.BackColor = Color.White
                    treenode.ForeColor = Color.Black
                End If
            Next
        Finally
            ' The list and anchor are cleared, and EndUpdate is paired with BeginUpdate, even if
            ' recolouring throws.
            Me.List_SelectedNodes.Clear()
            Me.List_SelectedNode = Nothing
            Me.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' A Nothing node is ignored, so callers at the ends of the tree can pass FirstNode or similar
    ''' without checking.
    ''' </summary>
    Private Sub SelectSingleNode(ByVal Node As TreeNode)
        If Node Is Nothing Then Exit Sub
        Me.ClearSelectedNodes()
        Me.ToggleNode(Node, True)
    End Sub
    ''' <summary>
    ''' Selecting follows a mixing rule: a "G" entry is added only to an empty selection, otherwise
    ''' it is repainted in its unselected colours and left out; any other entry is refused while a
    ''' "G" entry is selected. Example: with two other entries selected, Control-clicking a "G"
    ''' entry leaves the list at two. Each early exit calls EndUpdate to keep it paired with
    ''' BeginUpdate.
    ''' </summary>
    Private Sub ToggleNode(ByVal Node As TreeNode, ByVal IsSelectNode As Boolean)
        Dim uuid As Module_Main.UserInfoType
        Me.BeginUpdate()
        If IsSelectNode Then
            uuid = If(Node.Tag, New Module_Main.UserInfoType)
            If Mid(uuid.LoginID, 1, 1) = "G" Then
                If List_SelectedNodes.Count > 0 Then
                    Node.BackColor = Color.White
                    Node.ForeColor = Color.FromArgb(0, 128, 200)
                    Me.EndUpdate()
                    Exit Sub
                End If
            Else
                For Each treenode As TreeNode In List_SelectedNodes
                    uuid = If(treenode.Tag, New Module_Main.UserInfoType)
                    If Mid(uuid.LoginID, 1, 1) = "G" Then
                        Me.EndUpdate()
                        Exit Sub
                    End If
                Next
            End If

            ' The Contains check keeps the list free of duplicates; the anchor moves to Node,
            ' which then gets the highlight colours.
            If Not Me.List_SelectedNodes.Contains(Node) Then Me.List_SelectedNodes.Add(Node)
            Me.List_SelectedNode = Node
            Node.BackColor = Color.FromArgb(51, 153, 255)
            Node.ForeColor = Color.White
        Else
            ' Deselecting removes Node and restores its colours but leaves List_SelectedNode
            ' unchanged.
            Me.List_SelectedNodes.Remove(Node)
            uuid = If(Node.Tag, New Module_Main.UserInfoType)
            If Mid(uuid.LoginID, 1, 1) = "G" Then
                Node.BackColor = Color.White
                Node.ForeColor = Color.FromArgb(0, 128, 200)
            Else
                Node.BackColor = Color.White
                Node.ForeColor = Color.Black
            End If
        End If
        Me.EndUpdate()
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'ExtensionTreeview
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ForeColor = System.Drawing.Color.Black
        Me.ResumeLayout(False)

    End Sub
End Class
