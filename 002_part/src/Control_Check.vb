Namespace My.Controls

    Public Class Control_Check
        Inherits System.Windows.Forms.Control

        Private CheckedValue As Boolean

        Public Property Checked As Boolean
            Get
                Return CheckedValue
            End Get
            Set(ByVal value As Boolean)
                CheckedValue = value
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
            MyBase.OnClick(e)
            Checked = Not Checked
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawCheckBox(e.Graphics, Me.ClientRectangle, If(Checked, ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
        End Sub
    End Class

End Namespace
