''' <summary>
''' Stores a polyline contour as a growable array punkte with a separate count, so only the first
''' count entries are points and the slots beyond them are spare or stale. add and insert call
''' check_bounds first, so their write at punkte(count) stays in range. add can drop near-duplicate
''' points and merge steps of equal linienwinkel, while the readers, the constructors and copy take
''' points unchecked. Length-based queries (länge, punktposition, interpolieren) drive
''' segment_von_bis and interpolationskontur, and simplify and simplify_xy thin out points by
''' tolerance. Functions such as copy, umdrehen and shift_scale return new contours, whereas Subs
''' such as mirror_scale, shift and geradebiegen change the points in place.
''' </summary>
Public Class class_konturen

    Public level As Integer
    Public tagsingle As Single

    Public kollision As Boolean = False
    Public direkteintauchen As Boolean = False
    Public abgearbeitet As Boolean = False

    ''' <summary>
    ''' Starts with a single slot. Entries at index count or above are leftovers, because clear only
    ''' resets count.
    ''' </summary>
    Public punkte(0) As punktstruktur

    Public Property count As Integer

    ''' <summary>
    ''' Konturtyp, den die Kontur beim Speichern mitnimmt (save, New(readfile), New(binaryfile)).
    ''' </summary>
    Public typ As enumerationen.kt

    Sub check_bounds()
        ' Grows by 500 slots once UBound comes within one of count. Starting from punkte(0), the
        ' first add therefore grows the array to 501 elements.
        If UBound(punkte) <= count + 1 Then
            ReDim Preserve punkte(count + 500)
        End If
    End Sub

    Function copy() As class_konturen
        Dim k As New class_konturen

        ' Passing False copies the points verbatim, so duplicates survive. typ, level and the
        ' flags are not copied.
        For i = 0 To count - 1
            k.add(punkte(i), False)
        Next

        Return k
    End Function


    Sub read(ByVal sr As Calleza.readfile)
        count = sr.readint32()
        ' The upper bound is count+1, which leaves spare slots after the last point, as
        ' check_bounds would.
        ReDim punkte(count + 1)
        For i = 0 To count - 1
            sr.io(punkte(i))
        Next
    End Sub

    Sub write(ByVal bw As Calleza.writefile)
        bw.io(count)
        For i = 0 To count - 1
            bw.io(punkte(i))
        Next
    End Sub

    Sub add(ByVal punkt As punktstruktur, Optional ByVal check As Boolean = True)
        check_bounds()

        ' With check on, a point closer than 0.01 to the last stored point is dropped. For
        ' example, (0,0) followed by (0.005,0) keeps only (0,0).
        If check Then
            If count > 0 Then
                If abstand_2d(punkt, punkte(count - 1)) < 0.01 Then
                    Exit Sub
                End If
            End If

            ' If the new step has exactly the same linienwinkel as the previous step, the last
            ' point is replaced instead of a new one being appended. Runs of equal angle therefore
            ' keep only their two ends.
            If count > 1 Then
                If linienwinkel(punkt, punkte(count - 1)) = linienwinkel(punkte(count - 1), punkte(count - 2)) Then
                    punkte(count - 1) = punkt
                    Exit Sub
                End If
            End If

        End If

        punkte(count) = punkt
        count += 1
    End Sub

    Sub add(ByVal linie As linienstruktur)
        ' Both ends are appended unchecked, so consecutive lines that share an end produce a
        ' repeated point.
        add(linie.p1, False)
        add(linie.p2, False)
    End Sub

    Sub add(ByVal kontur As class_konturen, Optional ByVal check As Boolean = True)
        For i = 0 To kontur.count - 1
            add(kontur.punkte(i), check)
        Next
    End Sub

    Sub insert(ByVal index As Integer, ByVal punkt As punktstruktur)
        check_bounds()

        ' Shifts from the end backwards so that no point is overwritten before it moves. index
        ' must lie between 0 and count, and no duplicate check is done.
        For i = count To index + 1 Step -1
            punkte(i) = punkte(i - 1)
        Next

        punkte(index) = punkt
        count += 1
    End Sub

    Function uhrzeigersinn() As Boolean

        Dim n As Single = 0

        Dim lastindex As Integer = count - 1
        ' A closing point equal to the first is left out of the sum. get_punkt already wraps i-1
        ' and i+1 around the ends and would otherwise see a zero-length step.
        If punkt_vergleich(first, last) Then
            lastindex = count - 2
        End If

        For i = 0 To lastindex
            n += punkt_linienwinkel(get_punkt(i - 1), get_punkt(i), get_punkt(i + 1))
        Next

        ' A total of exactly zero also counts as clockwise.
        If n >= 0 Then
            Return True
        End If

        Return False
    End Function

    Function geschlossen(ByVal toleranz As Single) As Boolean
        Dim result As Boolean = False

        ' Requires more than three points and a length above 3·toleranz. The length is measured
        ' only up to 4·toleranz, so long contours stop summing early. For toleranz 0.1 the length
        ' must exceed 0.3. After that, either the end must lie within toleranz of the start, or
        ' the start must lie within toleranz of the last segment.
        If count > 3 Then
            If länge(4 * toleranz) > 3 * toleranz Then
                If (abstand_2d(punkte(0), punkte(count - 1)) < toleranz) Or abstand_punkt_linie(linie_create(last, secondlast), punkte(0)) < toleranz Then
                    result = True
                End If
            End If
        End If

        Return result
    End Function


    Function get_punkt(ByVal index As Integer) As punktstruktur
        ' wrapping ist beabsichtigt. Kontur 3 + 2 -> index 5
        If index < 0 Then
            index = count + index
        End If

        ' Wraps by one count in each direction: with count 5, index -1 gives 4 and index 6 gives
        ' 1. An index still above count after that returns punkt_create(0).
        If index >= count Then
            index -= count
        End If

        If index > count Then
            Return punkt_create(0)
        End If

        Return punkte(index)
    End Function

    Sub clear()
        ' Only count is reset; the array and its old points stay, and later adds overwrite them.
        count = 0
    End Sub

    Function länge() As Single
        Dim result As Single = 0

        For i = 1 To count - 1
            result += (abstand_2d(punkte(i - 1), punkte(i)))
        Next

        Return result
    End Function


    Function länge(ByVal abbrechen_ab As Single) As Single
        Dim result As Single = 0

        For i = 1 To count - 1
            result += (abstand_2d(punkte(i - 1), punkte(i)))
            ' Stops as soon as the running sum reaches abbrechen_ab, so the result is exact only
            ' below that bound. geschlossen uses this as a cheap "longer than" test.
            If result >= abbrechen_ab Then
                Exit For
            End If
        Next

        Return result
    End Function

    Function abstand(ByVal punkt As punktstruktur) As Single
        Dim result As Single = Single.MaxValue

        ' Gives the smallest distance from punkt to any segment. With fewer than two points the
        ' loop is empty and Single.MaxValue is returned.
        For i = 0 To count - 2
            iflower(abstand_punkt_linie(linie_create(punkte(i), punkte(i + 1)), punkt), result)
        Next

        Return result
    End Function

    Sub print()
        For i = 0 To count - 1
            Debug.Print(i & ": " & punkt_print(punkte(i)))
        Next
    End Sub

    Function punktposition(ByVal punkt As punktstruktur, ByVal nur_auf_kontur As Boolean) As Single
        Dim index As Integer
        Dim a, b As Single

        Dim tol As Single = Single.MaxValue

        ' index follows the segment for which iflower returns True while tol is passed along. tol
        ' starts at Single.MaxValue, so the first segment always qualifies.
        For i = 0 To count - 2
            If iflower(abstand_punkt_linie(linie_create(punkte(i), punkte(i + 1)), punkt), tol) Then
                index = i
            End If
        Next

        ' If the chosen segment is farther than 0.001 and nur_auf_kontur is set, Single.MinValue
        ' signals "not on the contour". Without the flag, an off-contour point is still placed by
        ' the ratio below.
        If tol > 0.001 Then
            If nur_auf_kontur Then
                Return Single.MinValue
            End If
        End If

        Dim result As Single = 0

        For i = 0 To index - 1
            result += abstand_2d(punkte(i), punkte(i + 1))
        Next

        Dim strecke As Single = abstand_2d(punkte(index), punkte(index + 1))
        a = abstand_2d(punkte(index), punkt)
        b = abstand_2d(punkte(index + 1), punkt)

        ' Places punkt within its segment by the ratio of its distances to the two ends. Example:
        ' segments of length 3 and 4, with punkt 1 from the second segment's start and 3 from its
        ' end, gives 3 + 4·1/4 = 4.
        result += strecke * a / (a + b)
        Return result
    End Function

    Function punktposition_prozentual(ByVal punkt As punktstruktur, ByVal nur_auf_kontur As Boolean) As Single
        Return punktposition(punkt, nur_auf_kontur) / länge()
    End Function


    Structure interpolationsstruct
        Dim index As Integer
        Dim position As Single
        Dim punkt As punktstruktur
    End Structure

    ''' <summary>
    ''' a is the length before segment index. Whole segments are skipped while they end at or before
    ''' the requested position. Example: segments 3 and 4 with position 5 give index 1, position 3,
    ''' and the point 2 into the second segment. Position 3 resolves to the start of the second
    ''' segment.
    ''' </summary>
    Function interpolieren(ByVal interpolationsposition As Single) As interpolationsstruct
        Dim result As interpolationsstruct

        Dim index As Integer = 0
        Dim a As Single = 0

        While a + abstand_2d(punkte(index), punkte(index + 1)) <= interpolationsposition
            a += abstand_2d(punkte(index), punkte(index + 1))

            ' Once index reaches the last point, that point is returned together with the
            ' accumulated length.
            If index = count - 1 Then
                result.index = index
                result.position = a
                result.punkt = punkte(index)
                Return result
            End If

            index += 1
        End While

        result.index = index
        result.position = a
        result.punkt = punkt_interpolate_position(punkte(index), punkte(index + 1), interpolationsposition - a)
        Return result
    End Function

    Function segment_von_bis(ByVal startposition As Single, ByVal endposition As Single) As class_konturen
        Dim result As New class_konturen

        ' Both positions are fractions of the length between 0 and 1 and are scaled to lengths
        ' here. A zero-length contour gives an empty result.
        If länge() = 0 Then
            Return result
        End If

        startposition *= länge()
        endposition *= länge()

        Dim interpol As interpolationsstruct = interpolieren(startposition)
        result.add(interpol.punkt)

        ' An end at or before the start wraps around. The points after the start up to the last
        ' one are taken, and then the walk restarts at point 0, as for a closed contour. For
        ' example, 0.8 to 0.2 covers the last fifth and then the first fifth.
        If endposition <= startposition Then
            For interpol.index = interpol.index + 1 To count - 1
                result.add(punkte(interpol.index))
            Next
            interpol.index = 0
            interpol.position = 0
        End If

        ' Each vertex whose segment ends before endposition is added, followed by the interpolated
        ' end point. These adds use check, so near-duplicates are dropped and equal-angle steps
        ' are merged.
        While interpol.position + abstand_2d(punkte(interpol.index), punkte(interpol.index + 1)) < endposition
            interpol.position += abstand_2d(punkte(interpol.index), punkte(interpol.index + 1))
            interpol.index += 1
            result.add(punkte(interpol.index))
        End While

        result.add(interpolieren(endposition).punkt)

        Return result
    End Function

    Function first() As punktstruktur
        Return punkte(0)
    End Function

    Function second() As punktstruktur
        Return punkte(1)
    End Function

    Function mitte() As punktstruktur
        ' count / 2 is a floating division converted to an Integer index with banker's rounding:
        ' count 5 gives 2, count 3 gives 2 and count 7 gives 4.
        Return punkte(count / 2)
    End Function

    Function secondlast() As punktstruktur
        Return punkte(count - 2)
    End Function

    Function last() As punktstruktur
        Return punkte(count - 1)
    End Function

    Function umdrehen() As class_konturen
        Dim result As New class_konturen
        For i = count - 1 To 0 Step -1
            result.add(punkte(i), False)
        Next
        Return result
    End Function

    Function nearestpoint(ByVal punkt As punktstruktur) As nearestindexstruct
        Dim result As nearestindexstruct

        Dim anfü As Single = Single.MaxValue
        For i = 0 To count - 1
            ' The returned index is the last vertex for which iflower reported an improvement over
            ' the running distance anfü.
            If iflower(abstand_2d(punkt, punkte(i)), anfü) Then
                result.index = i
            End If
        Next

        result.punkt = punkte(result.index)
        Return result
    End Function

    Function nearest_linienpunkt(ByVal punkt As punktstruktur) As punktstruktur
        Dim index As Integer

        Dim result As punktstruktur
        ' Takes the nearest vertex and compares its two wrapped neighbours, keeping the edge
        ' towards the closer one. The point is then placed on that edge at the fraction a/(a+b) of
        ' its distances from the edge ends; distances 1 and 3 give a quarter of the way from p1.
        ' With fewer than two points, the default punktstruktur is returned.
        If count >= 2 Then
            Dim anfü As Single = Single.MaxValue
            For i = 0 To count - 1
                If iflower(abstand_2d(punkt, punkte(i)), anfü) Then
                    index = i
                End If
            Next

            Dim p1, p2 As punktstruktur
            p1 = get_punkt(index - 1)
            p2 = get_punkt(index + 1)

            Dim a, b As Single
            a = abstand_2d(p1, punkt)
            b = abstand_2d(p2, punkt)

            If a < b Then
                p2 = get_punkt(index)
            Else
                p1 = get_punkt(index)
            End If

            a = abstand_2d(p1, punkt)
            b = abstand_2d(p2, punkt)

            ' a = 0 means punkt coincides with p1. Skipping the division also avoids 0/0 when a
            ' and b are both 0.
            If a > 0 Then
                result = punkt_interpolate_prozentual(p1, p2, a / (a + b))
            Else
                result = p1
            End If
        End If


        Return result
    End Function


    Function includes_point(ByVal p As punktstruktur) As Boolean
        For i = 0 To count - 1
            If punkt_vergleich(punkte(i), p) Then
                Return True
            End If
        Next

        Return False
    End Function

    Sub paint(ByVal g As Drawing.Graphics, ByVal p As Drawing.Pen, ByVal b As Drawing.Brush)
        For i = 0 To count - 1
            drawkreis(g, b, punkte(i), punkte(i).r * scr.zoom)
        Next

        ' One line through the points, each at least drawline's two pixels from the last one taken:
        ' a round path of many shorter segments is drawn too, and a see-through pen is not laid
        ' over itself at every joint.
        Dim linie As New List(Of Drawing.PointF)
        Dim von As Integer = 0
        For i = 0 To count - 1
            ' von is the last point taken. The next point is measured from von, not from a skipped
            ' point, so a run of tiny steps still adds a point once its total distance passes the
            ' threshold.
            If i = 0 OrElse do_paint(punkte(von), punkte(i)) Then
                linie.Add(New Drawing.PointF(x2screen(punkte(i).x), y2screen(punkte(i).y)))
                von = i
            End If
        Next
        If linie.Count > 1 Then g.DrawLines(p, linie.ToArray)
    End Sub


    Sub paintlines(ByVal g As Drawing.Graphics, ByVal p As Drawing.Pen)
        For i = 0 To count - 2
            drawline(g, p, punkte(i), punkte(i + 1))
        Next
        drawstring(g, font_9, Drawing.Brushes.Black, level, first, 5)
    End Sub

    Sub halftonerpaint(ByVal g As Drawing.Graphics)
        For i = 0 To count - 2
            If onscreen(punkte(i)) Then
                ' A new pen is made for each segment, with width r scaled by zoom and round caps
                ' so that adjoining strokes merge. It is disposed right after drawing.
                Dim s As New Drawing.Pen(Drawing.Color.Black, punkte(i).r * scr.zoom)
                s.EndCap = Drawing2D.LineCap.Round
                s.StartCap = Drawing2D.LineCap.Round
                drawline(g, s, punkte(i), punkte(i + 1))
                s.Dispose()
            End If
        Next
    End Sub

    Function carvekontur_inside(ByVal kontur As class_konturen, ByVal relativtoleranz As Single, ByVal absoluttoleranz As Single) As Boolean
        ' Every point of kontur needs a vertex here whose distance, plus the point's own r, stays
        ' within both n.r·relativtoleranz and absoluttoleranz. Example: distance 0.2, p.r 0.5, n.r
        ' 1 and relativtoleranz 0.8 give 0.7 ≤ 0.8, which passes the first test. The first failure
        ' returns False.
        For i = 0 To kontur.count - 1
            Dim p As punktstruktur = kontur.punkte(i)
            Dim n As punktstruktur = nearestpoint(p).punkt
            If abstand_2d(n, p) + p.r > n.r * relativtoleranz Then
                Return False
            End If

            If abstand_2d(n, p) + p.r > absoluttoleranz Then
                Return False
            End If

        Next
        Return True
    End Function

    Function is_gerade() As Boolean
        If count < 2 Then
            Return True
        End If

        Dim n As linienstruktur = linie_create(first, last)

        ' Only the inner points are checked against the line from first to last, with a limit of
        ' 0.01. Fewer than two points count as straight.
        For i = 1 To count - 2
            If abstand_punkt_linie(n, punkte(i)) > 0.01 Then
                Return False
            End If
        Next

        Return True

    End Function

    Function simplify(ByVal maxabweichung As Single, ByVal limit_länge As Integer) As class_konturen
        Dim result As New class_konturen

        result.add(Me.first, True)

        Dim i As Integer = 0
        Dim n As Integer = i + 3

        ' The window i..n starts three segments long and grows while every inner point stays
        ' within maxabweichung of the chord from i to n. When it fails, or reaches limit_länge,
        ' point n−1 is kept and the next window starts there. With limit_länge 10, kept vertices
        ' are at most 9 indices apart.
        While n <= count - 1

            Dim simple As Boolean = True
            Dim linie As linienstruktur = linie_create(punkte(i), punkte(n))
            For m = i + 1 To n - 1
                If abstand_punkt_linie(linie, punkte(m)) > maxabweichung Then
                    simple = False
                    Exit For
                End If
            Next

            If simple AndAlso n - i < limit_länge Then
                n += 1
            Else
                result.add(punkte(n - 1), True)
                i = n - 1
                n = i + 3
            End If

        End While

        ' The final point is appended unless the last kept point already equals it.
        If punkt_vergleich(last, result.last) = False Then
            result.add(last, True)
        End If

        Return result
    End Function

    Sub geradebiegen(ByVal toleranz As Single)
        Dim result As New class_konturen

        For i = 0 To count - 1

            ' x and y are each snapped to the previous point's value when they differ by less than
            ' toleranz. Because punkte(i+1) is changed before the next pass, snapping chains
            ' forward along the contour.
            If abs(punkte(i).x - punkte(i + 1).x) < toleranz Then
                punkte(i + 1).x = punkte(i).x
            End If

            If abs(punkte(i).y - punkte(i + 1).y) < toleranz Then
                punkte(i + 1).y = punkte(i).y
            End If

        Next

        ' After snapping, the first point is overwritten with the last one.
        punkte(0) = last()
    End Sub


    Sub mirror_scale(ByVal mittelpunkt As punktstruktur, ByVal x As Single, ByVal y As Single)
        For i = 0 To count - 1
            punkte(i) = punkt_mirror_scale(punkte(i), mittelpunkt, x, y)
        Next
    End Sub

    Sub shift_scalexy(ByVal shift As punktstruktur, ByVal scale As Single)
        For i = 0 To count - 1
            punkte(i) = punkt_multiply_xy(punkt_plus(punkte(i), shift), scale)
        Next
    End Sub

    ''' <summary>
    ''' The inverse of shift_scalexy: it divides by scale first and then subtracts shift. With shift
    ''' (1,0) and scale 2, x 3 maps to 8 and back to 3.
    ''' </summary>
    Sub shiftback_scalexy(ByVal shift As punktstruktur, ByVal scale As Single)
        For i = 0 To count - 1
            punkte(i) = punkt_minus(punkt_multiply_xy(punkte(i), 1 / scale), shift)
        Next
    End Sub

    Function shift_scale(ByVal shift As punktstruktur, ByVal scale As Single) As class_konturen
        Dim result As New class_konturen

        For i = 0 To count - 1
            result.add(punkt_multiply_xy(punkt_plus(punkte(i), shift), scale), False)
        Next

        Return result
    End Function


    Function shift_rotate(ByVal verschiebung As punktstruktur, ByVal rm As rotationsmatrix) As class_konturen

        Dim result As New class_konturen
        For i = 0 To count - 1
            ' When rm is given, only the rotation is applied and verschiebung is not used. When rm
            ' is Nothing, only the shift is applied.
            If rm IsNot Nothing Then
                result.add(rm.rotate(punkte(i)), False)
            Else
                result.add(punkt_plus(punkte(i), verschiebung), False)
            End If
        Next

        Return result
    End Function

    Sub shift(ByVal verschiebung As punktstruktur)
        For i = 0 To count - 1
            punkte(i) = punkt_plus(punkte(i), verschiebung)
        Next
    End Sub

    Function simplify_xy(ByVal präzision As Single) As class_konturen
        Dim result As New class_konturen

        If count <= 1 Then
            Return result
        End If

        result.add(first, False)

        Dim i As Integer = 0
        Dim n As Integer = i + 2

        ' Only z is tested: a run from i to n stays straight while each inner z lies within
        ' präzision of the line, by index, from z at i to z at n. Example: z values 0, 1, 2, 5
        ' with präzision 0.1 keep the points with z 0, 2 and 5.
        While n <= count - 1

            Dim simple As Boolean = True
            Dim a As Single = punkte(i).z
            Dim s As Single = (punkte(n).z - a) / (n - i)
            For m = i + 1 To n - 1
                If abs(punkte(m).z - (a + s * (m - i))) > präzision Then
                    simple = False
                    Exit For
                End If
            Next

            ' If the run fails, a second try against n+1 lets a single outlier at n pass when the
            ' point after it restores the slope.
            If simple = False AndAlso n < count - 1 Then
                simple = True
                s = (punkte(n + 1).z - a) / (n + 1 - i)
                For m = i + 1 To n
                    If abs(punkte(m).z - (a + s * (m - i))) > präzision Then
                        simple = False
                        Exit For
                    End If
                Next
            End If

            ' Runs are capped at 100 indices. When n reaches the last point, the run is closed by
            ' keeping point n−1, so the point before the end is always kept.
            If simple AndAlso n <> count - 1 AndAlso n - i < 100 Then
                n += 1
            Else
                result.add(punkte(n - 1), False)
                i = n - 1
                n = i + 2
            End If

        End While

        result.add(last, False)

        Return result
    End Function

    Sub extract_z_level(ByVal lastz As Single, ByVal z As Single, ByVal konturliste As List(Of class_konturen), ByVal präsision As Single)
        Dim lastkontur As New class_konturen
        For i = 0 To count - 1
            Dim p As punktstruktur = punkte(i)
            ' A point at or above lastz continues the current piece only if the piece has points
            ' and one of the next 20 points drops below lastz again. Otherwise the piece is
            ' closed, stored if it has more than three points, and restarted. The z of points that
            ' are kept is passed through limit2 with z and Single.MaxValue.
            If p.z >= lastz Then
                If lange_unterbrechung(lastz, i) = False AndAlso lastkontur.count > 0 Then
                    p.z = limit2(p.z, z, Single.MaxValue)
                    lastkontur.add(p, False)
                Else
                    If lastkontur.count > 3 Then
                        konturliste.Add(lastkontur.simplify_xy(präsision))
                    End If
                    lastkontur = New class_konturen
                End If
            Else
                p.z = limit2(p.z, z, Single.MaxValue)
                lastkontur.add(p, False)
            End If
        Next

        ' The last piece needs only more than two points to be stored.
        If lastkontur.count > 2 Then
            konturliste.Add(lastkontur.simplify_xy(präsision))
        End If
    End Sub

    Function lange_unterbrechung(ByVal lastz As Single, ByVal index As Integer) As Boolean
        ' Looks ahead up to 20 points, as bounded by smaller and the last index. True means none
        ' of them drops below lastz.
        For i = index + 1 To smaller(count - 1, index + 20)
            If punkte(i).z < lastz Then
                Return False
            End If
        Next
        Return True
    End Function

    Function stl_anfahroptimieren(ByVal p As punktstruktur) As class_konturen

        ' If punkt_vergleich with 0.01 finds the ends different, the contour is treated as open:
        ' it is copied as is, or reversed when its last point is closer to p.
        If punkt_vergleich(first, last, 0.01) = False Then
            If abstand_2d(first, p) <= abstand_2d(last, p) Then
                Return copy()
            Else
                Return umdrehen()
            End If
        End If

        Dim index As Integer = nearestpoint(p).index

        Dim result As New class_konturen
        ' A closed contour is rotated to start at the vertex nearest p: points index through the
        ' end, then 1 through index. Point 0 is skipped because it repeats the last point. With 5
        ' points and index 2, the order is 2, 3, 4, 1, 2.
        For i = index To count - 1
            result.add(punkte(i), False)
        Next
        For i = 1 To index
            result.add(punkte(i), False)
        Next

        Return result
    End Function

    Sub prog(ByVal z As Single, ByVal last_z As Single)
        ' After a collision: gcode.ausfahren, then anfahren to the first point, then g00z to
        ' last_z plus einstellungen.abbremshöhe, and a g01 to z unless direkteintauchen is set.
        ' Every point is then cut at depth z.
        If kollision Then
            gcode.ausfahren()
            gcode.anfahren(first)
            gcode.g00z(last_z + einstellungen.abbremshöhe)
            If direkteintauchen = False Then
                gcode.g01(z, False)
            End If
        End If

        For i = 0 To count - 1
            gcode.g01(punkte(i), z, True)
        Next
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Kontur aus den übergebenen Punkten, ohne Prüfung (wie copy).
    ''' </summary>
    Public Sub New(ByVal ParamArray punktliste() As punktstruktur)
        For Each p As punktstruktur In punktliste
            add(p, False)
        Next
    End Sub

    ''' <summary>
    ''' Dieselbe Kontur aus s_punkt-Werten (c_minmax).
    ''' </summary>
    Public Sub New(ByVal ParamArray punktliste() As s_punkt)
        ' The loop variable is punktstruktur, so each s_punkt is converted on the way in.
        For Each p As punktstruktur In punktliste
            add(p, False)
        Next
    End Sub

    ''' <summary>
    ''' Liest, was save geschrieben hat: typ, dann die Punkte wie read.
    ''' </summary>
    Public Sub New(ByVal r As Calleza.readfile)
        typ = CType(r.readint32(), enumerationen.kt)
        read(r)
    End Sub

    ''' <summary>
    ''' Dieselbe Reihenfolge wie save: typ, Anzahl, Punkte.
    ''' </summary>
    Public Sub New(ByVal f As binaryfile)
        Dim t As Integer
        f.IO_I(t)
        typ = CType(t, enumerationen.kt)
        Dim n As Integer
        f.IO_I(n)
        ' Leaves the same spare slots as read. count is set only after all points have been read.
        ReDim punkte(n + 1)
        For i = 0 To n - 1
            f.io(punkte(i))
        Next
        count = n
    End Sub

    ''' <summary>
    ''' Punkt i der Kontur (punkte(i)).
    ''' </summary>
    Public Property p(ByVal i As Integer) As punktstruktur
        Get
            Return punkte(i)
        End Get
        Set(ByVal value As punktstruktur)
            punkte(i) = value
        End Set
    End Property

    ''' <summary>
    ''' Schreibt typ und dann die Punkte wie write.
    ''' </summary>
    Sub save(ByVal w As Calleza.writefile)
        w.io(CInt(typ))
        write(w)
    End Sub

    ''' <summary>
    ''' Skaliert x und y aller Punkte um den Faktor f, bezogen auf center; z und r bleiben.
    ''' </summary>
    Sub scale_me_xy(ByVal f As Double, ByVal center As punktstruktur)
        For i = 0 To count - 1
            punkte(i).x = center.x + (punkte(i).x - center.x) * f
            punkte(i).y = center.y + (punkte(i).y - center.y) * f
        Next
    End Sub

    ''' <summary>
    ''' Füllt die Fläche der Kontur in g; die Punkte sind schon Bildkoordinaten.
    ''' </summary>
    Sub to_bitmap(ByVal g As Drawing.Graphics, ByVal b As Drawing.Brush)
        If count < 3 Then Exit Sub
        Dim pts(count - 1) As Drawing.PointF
        For i = 0 To count - 1
            pts(i) = New Drawing.PointF(CSng(punkte(i).x), CSng(punkte(i).y))
        Next
        g.FillPolygon(b, pts)
    End Sub

    ''' <summary>
    ''' Neue Kontur mit Punkten im Abstand schrittweite entlang der Kontur, ab der Position start;
    ''' z und r werden zwischen den Eckpunkten mit interpoliert. Mit schliessen läuft sie über die
    ''' Strecke vom letzten zum ersten Punkt weiter. Der letzte Punkt kommt immer dazu.
    ''' </summary>
    Function interpolationskontur(ByVal schrittweite As Double, ByVal start As Double, ByVal schliessen As Boolean) As class_konturen
        Dim result As New class_konturen
        Dim quelle As class_konturen = Me
        ' For a closed pass the first point is appended to a copy, so Me stays unchanged.
        If schliessen AndAlso count > 1 Then
            quelle = copy()
            quelle.add(first, False)
        End If
        If quelle.count = 0 Then Return result
        If quelle.count = 1 OrElse schrittweite <= 0 Then
            result.add(quelle.first, False)
            Return result
        End If

        Dim pos As Double = start
        Dim a As Double = 0
        For i = 0 To quelle.count - 2
            Dim p1 As punktstruktur = quelle.punkte(i)
            Dim p2 As punktstruktur = quelle.punkte(i + 1)
            Dim l As Double = abstand_2d(p1, p2)
            ' pos runs along the whole path from start in steps of schrittweite. Example: segments
            ' 3 and 4 with schrittweite 2 and start 0 give points at 0 and 2, then 1 and 3 into
            ' the second segment, plus the end at 7.
            While pos <= a + l
                Dim f As Double = 0
                ' A zero-length segment leaves f at 0, so its points land on p1 and no division by
                ' zero occurs.
                If l > 0 Then f = (pos - a) / l
                Dim pn As punktstruktur = p1
                pn.x = p1.x + (p2.x - p1.x) * f
                pn.y = p1.y + (p2.y - p1.y) * f
                pn.z = p1.z + (p2.z - p1.z) * f
                pn.r = p1.r + (p2.r - p1.r) * f
                result.add(pn, False)
                pos += schrittweite
            End While
            a += l
        Next
        If result.count = 0 OrElse Not punkt_vergleich(result.last, quelle.last) Then result.add(quelle.last, False)
        Return result
    End Function

End Class
