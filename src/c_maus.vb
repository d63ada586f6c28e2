''' <summary>
''' Two points whose offset dx and dy read from the shared maus object.
''' </summary>
Public Class c_maus
    Public p1, p2 As s_punkt

    Public Function dx() As Double
        Return maus.p2.x - maus.p1.x
    End Function

    Public Function dy() As Double
        Return maus.p2.y - maus.p1.y
    End Function
End Class
