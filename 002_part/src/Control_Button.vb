Namespace My.Controls

    Public Class Control_Button
        Inherits System.Windows.Forms.Control

        Public Event ControlClick(ByVal sender As Object)

        Public Property UpImage As Image
        Public Property DownImage As Image
        Public Property OverImage As Image
        Public Property LeaveImage As Image
        Public Property ControlText As String
        Public Property Lock As Boolean

        Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
            MyBase.OnMouseEnter(e)
            If Not Lock Then Me.BackgroundImage = OverImage
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            MyBase.OnMouseLeave(e)
            If Not Lock Then Me.BackgroundImage = LeaveImage
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not Lock Then Me.BackgroundImage = DownImage
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Not Lock Then Me.BackgroundImage = UpImage
        End Sub

        Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
            MyBase.OnClick(e)
            If Not Lock Then RaiseEvent ControlClick(Me)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, ControlText, Me.Font, Me.ClientRectangle, Me.ForeColor)
        End Sub
    End Class

End Namespace
