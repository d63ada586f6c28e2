''' <summary>
''' Tab page whose title comes from _sprachtag.
''' </summary>
Public Class my_Tabpage
    Inherits TabPage

    Public _controltag As String = ""
    Public _sprachtag As String = ""

    Friend WithEvents translationevent As New Events.Translation_Events

    Private Sub Translation() Handles translationevent.Translation_Event
        Me.Text = sprachtag_text(_sprachtag, Me.Name, Me.Text)
    End Sub
End Class
