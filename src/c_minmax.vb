''' <summary>
''' Collects the bounding box of points, lines and contours. Min starts at the largest Double and
''' max at the smallest, so the first checked point sets both and later checks only widen the box.
''' The inside overloads test x and y only, and to_kontur turns the box into a rectangle contour.
''' </summary>
Public Class c_minmax
    Public min As s_punkt = p_create(Double.MaxValue)
    Public max As s_punkt = p_create(Double.MinValue)

    Public Sub New()
    End Sub

    Public Sub New(konturliste As List(Of c_kontur))
        For Each kontur In konturliste
            check(kontur)
        Next
    End Sub

    Public Sub New(kontur As c_kontur)
        check(kontur)
    End Sub

    Public Sub New(p1 As s_punkt, p2 As s_punkt)
        check(p1)
        check(p2)
    End Sub

    Public Sub opensave(f As binaryfile)
        f.io(min)
        f.io(max)
    End Sub

    Public Sub check(linie As s_linie)
        check(linie.p1)
        check(linie.p2)
    End Sub

    ''' <summary>
    ''' x and y widen by the point's radius r, but z does not, so x 5 with r 1 spans 4 to 6.
    ''' </summary>
    Public Sub check(p As s_punkt)
        iflarger(p.x + p.r, max.x)
        iflarger(p.y + p.r, max.y)
        iflarger(p.z, max.z)
        iflower(p.x - p.r, min.x)
        iflower(p.y - p.r, min.y)
        iflower(p.z, min.z)
    End Sub

    Public Sub check(kontur As c_kontur)
        For i As Integer = 0 To kontur.count - 1
            check(kontur.p(i))
        Next
    End Sub

    Public Function Delta() As s_punkt
        Return p_minus(max, min)
    End Function

    Public Function mitte() As s_punkt
        Return p_divide(p_plus(max, min), 2)
    End Function

    Public Function inside(bereich As c_minmax) As Boolean
        ' A range that touches an edge still counts as inside.
        If bereich.min.x < min.x OrElse bereich.min.y < min.y OrElse bereich.max.x > max.x OrElse bereich.max.y > max.y Then Return False
        Return True
    End Function

    Public Function inside(l As s_linie) As Boolean
        If l.p1.x < min.x OrElse l.p1.y < min.y OrElse l.p1.x > max.x OrElse l.p1.y > max.y OrElse
            l.p2.x < min.x OrElse l.p2.y < min.y OrElse l.p2.x > max.x OrElse l.p2.y > max.y Then Return False
        Return True
    End Function

    Public Function to_kontur(rand As Double) As c_kontur
        ' Five corners, the first repeated to close the rectangle, each pushed out by rand.
        Return New c_kontur(New s_punkt() {p_create(min.x - rand, min.y - rand), p_create(min.x - rand, max.y + rand), p_create(max.x + rand, max.y + rand), p_create(max.x + rand, min.y - rand), p_create(min.x - rand, min.y - rand)})
    End Function
End Class
