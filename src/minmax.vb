''' <summary>
''' Tracks an axis-aligned bounding box that grows as points, lines and contours are passed to
''' check. From it the class derives size, centre, containment tests and a rectangular contour. min
''' starts at the largest Double and max at the smallest, so the first point checked sets both.
''' opensave reads or writes min and max through the shared io helper.
''' </summary>
Public Class minmax

    Public min As punktstruktur = punkt_create(Double.MaxValue)
    Public max As punktstruktur = punkt_create(Double.MinValue)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads min and max from the reader; no writer is passed.
    ''' </summary>
    Public Sub New(ByVal r As readfile)
        opensave(r, Nothing)
    End Sub

    Public Sub New(ByVal konturliste As List(Of c_kontur))
        For Each k As c_kontur In konturliste
            check(k)
        Next
    End Sub

    Public Sub New(ByVal kontur As c_kontur)
        check(kontur)
    End Sub

    Public Sub New(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur)
        check(p1)
        check(p2)
    End Sub

    Public Sub opensave(ByVal r As readfile, ByVal w As writefile)
        io(r, w, min)
        io(r, w, max)
    End Sub

    Public Sub check(ByVal linie As linienstruktur)
        check(linie.p1)
        check(linie.p2)
    End Sub

    Public Function Delta() As punktstruktur
        Delta = punkt_minus(max, min)
    End Function

    Public Function mitte() As punktstruktur
        Return punkt_divide(punkt_plus(max, min), 2)
    End Function

    Public Sub check(ByVal punkt As punktstruktur)
        ' A point's radius widens the box in x and y by its absolute value, while z is taken as
        ' is; for example, x = 10 with r = -2 covers 8 to 12.
        punkt.r = Math.Abs(punkt.r)
        iflarger(punkt.x + punkt.r, max.x)
        iflarger(punkt.y + punkt.r, max.y)
        iflarger(punkt.z, max.z)
        iflower(punkt.x - punkt.r, min.x)
        iflower(punkt.y - punkt.r, min.y)
        iflower(punkt.z, min.z)
    End Sub

    Public Sub check(ByVal kontur As c_kontur)
        For i As Integer = 0 To kontur.count - 1
            check(kontur.p(i))
        Next
    End Sub
    Public Function inside(ByVal bereich As minmax) As Boolean
        ' True when the given box lies fully within this one; touching borders still count as
        ' inside.
        If bereich.min.x < min.x OrElse bereich.min.y < min.y OrElse bereich.max.x > max.x OrElse bereich.max.y > max.y Then
            inside = False
        Else
            inside = True
        End If
    End Function


    Public Function inside(ByVal l As linienstruktur) As Boolean
        ' Both endpoints must lie within the box in x and y, borders included; z is ignored.
        If l.p1.x < min.x OrElse l.p1.y < min.y OrElse l.p1.x > max.x OrElse l.p1.y > max.y OrElse _
           l.p2.x < min.x OrElse l.p2.y < min.y OrElse l.p2.x > max.x OrElse l.p2.y > max.y Then

            inside = False
        Else
            inside = True
        End If
    End Function

    Public Overrides Function ToString() As String
        Return ("X: " & min.x & " to " & max.x) & vbNewLine & _
               ("Y: " & min.y & " to " & max.y) & vbNewLine & _
               ("DX: " & Delta.x & " DY: " & Delta.y)
    End Function

    ''' <summary>
    ''' Closed rectangle of five points, with the first point repeated at the end, enlarged by rand
    ''' on every side.
    ''' </summary>
    Public Function to_kontur(ByVal rand As Double) As c_kontur
        Return New c_kontur(punkt_create(min.x - rand, min.y - rand, 0, 0), _
                            punkt_create(min.x - rand, max.y + rand, 0, 0), _
                            punkt_create(max.x + rand, max.y + rand, 0, 0), _
                            punkt_create(max.x + rand, min.y - rand, 0, 0), _
                            punkt_create(min.x - rand, min.y - rand, 0, 0))
    End Function

End Class
