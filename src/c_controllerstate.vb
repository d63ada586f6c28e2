''' <summary>
''' Holds controller status; progbuffer_free and inputbits start at 255 and every flag starts False.
''' </summary>
Public Class c_controllerstate
    Public progbuffer_free As Byte = 255
    Public inputbits As Byte = 255
    Public manual_move As Boolean = False
    Public cnc_move As Boolean = False
    Public fehler As Boolean = False
    Public critical_error As Boolean = False
    Public probe As Boolean = False
End Class
