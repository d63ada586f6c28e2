''' <summary>
''' Base of the picture controls drawn by code (my_adc): a my_pic whose sprachtag the subclasses
''' set.
''' </summary>
Public Class c_PicBase
    Inherits my_pic

    Public Sub New()
        MyBase.New()
    End Sub
End Class
