''' <summary>
''' Label whose text comes from _sprachtag; an empty tag keeps the designer's text.
''' </summary>
Public Class my_Label
    Inherits Label

    Public _controltag As String = ""
    Public _sprachtag As String = ""

    Friend WithEvents translationevent As New Events.Translation_Events

    Private Sub Translation() Handles translationevent.Translation_Event
        Me.Text = sprachtag_text(_sprachtag, Me.Name, Me.Text)
    End Sub
End Class
