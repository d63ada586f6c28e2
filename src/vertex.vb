''' <summary>
''' Holds a triangle's three corners and a normal, read and written in p1, p2, p3, n order although
''' the four-point constructor takes n first. calc_normvektor returns the normalized cross product
''' of two corner differences; swapping p2 and p3 flips its direction.
''' </summary>
Public Class vertex
    Public p1, p2, p3, n As punktstruktur
    Sub New(r As readfile)
        opensave(r, Nothing)
    End Sub
    Sub opensave(r As readfile, w As writefile)
        io(r, w, p1)
        io(r, w, p2)
        io(r, w, p3)
        io(r, w, n)
    End Sub
    Sub New(n As punktstruktur, p1 As punktstruktur, p2 As punktstruktur, p3 As punktstruktur)
        Me.n = n
        Me.p1 = p1
        Me.p2 = p2
        Me.p3 = p3
    End Sub

    Function calc_normvektor() As punktstruktur
        Dim a = punkt_minus(p1, p2)
        Dim b = punkt_minus(p1, p3)
        Return einheitsvektor(punkt_create(a.y * b.z - a.z * b.y, a.z * b.x - a.x * b.z, a.x * b.y - a.y * b.x))
    End Function
End Class
