''' <summary>
''' The controlled side of a remote-control session, opened by the accepting chat window.
''' Connect (RB6) moves the session to the relay when the viewer could not connect directly.
''' </summary>
Public Class Form_Agent
    Inherits System.Windows.Forms.Form

    Public Sub Connect()
    End Sub
End Class
