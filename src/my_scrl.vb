''' <summary>
''' Element type of the ADC sliders of dialog_controllereinstellungen.
''' </summary>
Public Class my_scrl
    Inherits Control

    Public _controltag As String = ""
    Public _sprachtag As String = ""
End Class
