''' <summary>
''' Declares an empty dialog class with no fields, handlers or methods.
''' </summary>
Public Class dialog_translatorvorschau2

End Class
