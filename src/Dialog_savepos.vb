''' <summary>
''' Declares the dialog_savepos class, which adds no members or behaviour of its own.
''' </summary>
Public Class dialog_savepos

End Class
