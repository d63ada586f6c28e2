''' <summary>
''' Holds the contour segments that clearance queries measure against. add appends one segment per
''' contour point, and abstand returns the smallest distance from a point to all segments.
''' abstand_schnell does the same on a cached subset, so set_range must run first. set_range fills
''' nested subsets of the segments that lie within growing circles around a point, and reuses them
''' when a later circle fits inside one of these rings.
''' </summary>
Public Class Liniensammlung
    Structure subliststruct
        Dim linien As List(Of linienstruktur)
        Dim punkt As punktstruktur
        Dim range As Single
    End Structure
    Public sublistcount As Integer = 5
    Public sublisten(sublistcount - 1) As subliststruct
    Public linien As New List(Of linienstruktur)

    Sub add(kontur As class_konturen)
        ' alle Kontur-Linien einbeziehen
        For i = 0 To kontur.count - 1
            linien.Add(linie_create(kontur.get_punkt(i), kontur.get_punkt(i + 1)))
        Next
    End Sub
    Sub set_range(p As punktstruktur, r As Single)
        Dim randbereich As Single = 1.3 ' Automatische Vergrößerung des umkreises auf 30%
        Dim ktr As Single = r * randbereich ' umkreisradius
        Dim counter As Integer = -1
        For i = 0 To sublistcount - 1
            ' Example: r = 10 gives ktr = 13 and rings 13, 26, 39, 52, 65. A later call 5 away
            ' with r = 10 fits ring 26, since 5 + 13 < 26, so only subset 0 is refilled from
            ' subset 1, and a fit in ring 0 changes nothing.
            If abstand_2d(p, sublisten(i).punkt) + ktr < sublisten(i).range Then
                counter = i
                Exit For
            End If
        Next

        If counter > -1 Then
            ' nur tieferen Teil kopieren
            If counter > 0 Then
                sublisten(0).punkt = p
                sublisten(0).range = ktr
                Dim lst As New List(Of linienstruktur)
                For Each l In sublisten(counter).linien
                    If abstand_punkt_linie(l, p) < ktr Then
                        lst.Add(l)
                    End If
                Next
                sublisten(0).linien = lst
            End If
        Else
            ' alle kopieren
            For i = 0 To sublistcount - 1
                sublisten(i).punkt = p
                sublisten(i).range = ktr * (i + 1)
                sublisten(i).linien = New List(Of linienstruktur)
            Next
            For Each l In linien
                Dim ab As Single = abstand_punkt_linie(l, p)
                For i = 0 To sublistcount - 1
                    If ab < ktr * (i + 1) Then
                        sublisten(i).linien.Add(l)
                    End If
                Next
            Next
        End If

    End Sub
    Function abstand(p As punktstruktur) As Double
        Dim out As Double = Double.MaxValue
        For i = 0 To linien.Count - 1
            iflower(abstand_punkt_linie(linien(i), p), out)
        Next
        ' With no segments the loop never runs and -1 is returned.
        If out = Double.MaxValue Then out = -1
        Return out
    End Function
    Function abstand_schnell(p As punktstruktur) As Double
        Dim out As Double = Double.MaxValue
        For i = 0 To sublisten(0).linien.Count - 1
            iflower(abstand_punkt_linie(sublisten(0).linien(i), p), out)
        Next
        If out = Double.MaxValue Then out = -1
        Return out
    End Function

    ''' <summary>
    ''' The box is grown from each segment's p1 only.
    ''' </summary>
    Function get_bereich() As minmax
        Dim mM As New minmax()
        For Each l In linien
            mM.check(l.p1)
        Next
        Return mM
    End Function
End Class
