''' <summary>
''' Text box of the newer forms.
''' </summary>
Public Class my_textbox
    Inherits TextBox

    Public _controltag As String = ""
    Public _sprachtag As String = ""

    Public Function get_text() As String
        Return Me.Text
    End Function
End Class
