''' <summary>
''' Darstellung einer Kontur im Vektorbild (wie renderinfo.s_renderinfo), gelesen aus einer
''' binaryfile in derselben Reihenfolge: Linienfarbe, Füllfarbe, Linienbreite, Text.
''' </summary>
Public Class c_renderinfo
    Public linienfarbe As Integer
    Public füllfarbe As Integer
    Public linienbreite As Double
    Public text As String = ""

    Public Sub New(ByVal f As binaryfile)
        f.IO_I(linienfarbe)
        f.IO_I(füllfarbe)
        f.IO_D(linienbreite)
        f.IO_S(text)
    End Sub
End Class
