''' <summary>
''' Element type of the input tick boxes of dialog_controllereinstellungen.
''' </summary>
Public Class my_tickbox
    Inherits Control

    Public _controltag As String = ""
    Public _sprachtag As String = ""
End Class
