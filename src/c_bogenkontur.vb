''' <summary>
''' Bogenkontur unter dem neueren Namen, wie readfile/writefile.io(List(Of c_bogenkontur)) sie
''' lesen und schreiben: class_bogenkontur mit einem Konstruktor, der aus der Datei liest.
''' </summary>
Public Class c_bogenkontur
    Inherits class_bogenkontur

    Public Sub New()
    End Sub

    Public Sub New(ByVal r As readfile)
        read(r)
    End Sub
End Class
