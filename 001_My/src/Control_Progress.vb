''' <summary>
''' Paints a progress strip: a bar filled from the left in one of two colours chosen by Mode, with
''' the FilePosition text drawn over it in black.
''' </summary>
Public Class Control_Progress

    Private InPercent As Integer
    WriteOnly Property Percent As Integer
        Set(ByVal value As Integer)
            InPercent = value
        End Set
    End Property

    Private InFilePosition As String
    WriteOnly Property FilePosition As String
        Set(ByVal value As String)
            InFilePosition = value
        End Set
    End Property

    Private InColor As Color = Color.FromArgb(248, 211, 110)
    WriteOnly Property Mode() As Boolean
        Set(ByVal value As Boolean)
            If value = False Then
                InColor = Color.FromArgb(248, 211, 110)
            Else
                InColor = Color.FromArgb(143, 222, 66)
            End If
        End Set
    End Property

    Private Sub Control_FileProgress_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim aGrp As System.Drawing.Graphics = e.Graphics
        Dim aBrush As System.Drawing.SolidBrush

        aBrush = New Drawing.SolidBrush(InColor)
        ' Percent is used directly as the bar width in pixels at a fixed height of 18, so Percent
        ' = 50 fills a 50-pixel strip whatever the control's size. The setters do not trigger a
        ' repaint.
        aGrp.FillRectangle(aBrush, 0, 0, InPercent, 18)

        Using aFont As New Font("굴림", 9)
            aGrp.DrawString(InFilePosition, aFont, Brushes.Black, 1, 2)
        End Using

        aBrush.Dispose()
    End Sub
End Class
