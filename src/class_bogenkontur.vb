''' <summary>
''' Approximates a point contour by a list of line and arc segments and stores that list.
''' berechne_bogenkontur walks the points, finds runs lying on a common circle within a tolerance
''' and hands each run to create_bogen. create_bogen fits a circle through three points and falls
''' back to create_line for short runs, failed fits or very large radii; both end in add, which
''' appends to the growing array. read and write handle count and then each field in the same order,
''' so they must change together. basiskontur must be set before the index-based create_bogen runs;
''' berechne_bogenkontur does this.
''' </summary>
Public Class class_bogenkontur
    Public basiskontur As class_konturen
    ''' <summary>
    ''' The array is kept larger than count; only slots 0 to count-1 hold segments.
    ''' </summary>
    Public bogenkontur(0) As bogenkontur.bogenkontur_struct
    Public count As Integer

    Public Sub read(sr As readfile)
        count = sr.readint32
        ' Upper bound count leaves one spare slot after the last segment read, which add then
        ' writes into.
        ReDim bogenkontur(count)
        For i = 0 To count - 1
            With bogenkontur(i)
                sr.io(.startpunkt)
                sr.io(.endpunkt)
                sr.io(.radius)
                sr.io(.mittelpunkt)
                sr.io(.is_bogen)
                sr.io(.startwinkel)
                sr.io(.endwinkel)
                sr.io(.uhrzeigersinn)
                sr.io(.länge)
            End With
        Next
    End Sub

    Public Sub write(bw As writefile)
        bw.io(count)
        For i = 0 To count - 1
            With bogenkontur(i)
                bw.io(.startpunkt)
                bw.io(.endpunkt)
                bw.io(.radius)
                bw.io(.mittelpunkt)
                bw.io(.is_bogen)
                bw.io(.startwinkel)
                bw.io(.endwinkel)
                bw.io(.uhrzeigersinn)
                bw.io(.länge)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Writes at index count and then grows the array once count reaches its upper bound, to upper
    ''' bound count+100. This keeps a free slot at index count for the next call. For example,
    ''' starting from upper bound 0, the first add sets count to 1 and grows the array to upper
    ''' bound 101.
    ''' </summary>
    Public Sub add(bogenpunkt As bogenkontur.bogenkontur_struct)
        bogenkontur(count) = bogenpunkt
        count += 1
        If count >= UBound(bogenkontur) Then ReDim Preserve bogenkontur(count + 100)
    End Sub

    ''' <summary>
    ''' Line segment: the length is the 3D distance between the ends, and centre, radius and angles
    ''' keep their default values.
    ''' </summary>
    Public Sub create_line(startpunkt As punktstruktur, endpunkt As punktstruktur)
        Dim bogen As bogenkontur.bogenkontur_struct
        bogen.startpunkt = startpunkt
        bogen.endpunkt = endpunkt
        bogen.is_bogen = False
        bogen.länge = abstand_3d(startpunkt, endpunkt)
        add(bogen)
    End Sub

    ''' <summary>
    ''' Builds one or more segments covering points start-1 to ende of basiskontur. Spans of fewer
    ''' than three steps become a single line.
    ''' </summary>
    Public Sub create_bogen(start As Integer, ende As Integer)


        Dim k As class_konturen = basiskontur
        If ende - start < 3 Then
            create_line(basiskontur.get_punkt(start - 1), basiskontur.get_punkt(ende))
        ElseIf start = 1 AndAlso ende = basiskontur.count - 1 Then
            ' A run over the whole contour is split into three arcs at sixths of the point count.
            ' For example, count 60 gives a 10, b 20, c 30, d 40, e 50: arcs 0–20 via 10, 20–40
            ' via 30 and 40–last via 50.
            Dim a As Integer = CInt(basiskontur.count * (1 / 6)), b As Integer = CInt(basiskontur.count * (1 / 3)), c As Integer = CInt(basiskontur.count * 0.5), d As Integer = CInt(basiskontur.count * (2 / 3)), e As Integer = CInt(basiskontur.count * (5 / 6))
            create_bogen(basiskontur.first, basiskontur.get_punkt(a), basiskontur.get_punkt(b), basiskontur.get_punkt(1))
            create_bogen(basiskontur.get_punkt(b), basiskontur.get_punkt(c), basiskontur.get_punkt(d), basiskontur.get_punkt(b + 1))
            create_bogen(basiskontur.get_punkt(d), basiskontur.get_punkt(e), basiskontur.last, basiskontur.get_punkt(d + 1))
        Else
            ' One arc through start-1, the middle index and ende, with point start as the
            ' direction point. For example, start 5 and ende 12 use points 4, 8 and 12.
            create_bogen(k.get_punkt(start - 1), k.get_punkt((start - 1 + ende) / 2), k.get_punkt(ende), k.get_punkt(start))
        End If
    End Sub

    ''' <summary>
    ''' Fits the circle through p1, p2 and p3 and stores an arc from p1 to p3. The angle of
    ''' richtungspunkt relative to the start angle decides the direction.
    ''' </summary>
    Public Sub create_bogen(p1 As punktstruktur, p2 As punktstruktur, p3 As punktstruktur, richtungspunkt As punktstruktur)
        Dim bogen As bogenkontur.bogenkontur_struct
        bogen.startpunkt = p1
        bogen.endpunkt = p3
        bogen.is_bogen = True
        bogen.mittelpunkt = punkt_kreismittelpunkt(p1, p2, p3)
        bogen.radius = abstand_3d(bogen.mittelpunkt, p3)

        ' A NaN radius means no circle could be fitted. Then the span is stored as a line.
        If Single.IsNaN(bogen.radius) Then
            create_line(p1, p3)
            Return
        End If

        ' linienwinkel may return negative angles; these are shifted into 0 to 360 below.
        bogen.startwinkel = linienwinkel(bogen.mittelpunkt, p1)
        bogen.endwinkel = linienwinkel(bogen.mittelpunkt, p3)

        Dim bogenwinkel, mittelwinkel As Single
        mittelwinkel = linienwinkel(bogen.mittelpunkt, richtungspunkt)

        If bogen.startwinkel < 0 Then bogen.startwinkel = 360 + bogen.startwinkel
        If bogen.endwinkel < 0 Then bogen.endwinkel = 360 + bogen.endwinkel
        If mittelwinkel < 0 Then mittelwinkel = 360 + mittelwinkel

        ' A direction angle above the start angle means counter-clockwise, unless the gap exceeds
        ' 180, which flips it. For example, start 350 and direction 5 give -345, first clockwise,
        ' then flipped to counter-clockwise.
        If mittelwinkel - bogen.startwinkel > 0 Then
            bogen.uhrzeigersinn = False
        Else
            bogen.uhrzeigersinn = True
        End If

        If abs(mittelwinkel - bogen.startwinkel) > 180 Then bogen.uhrzeigersinn = Not bogen.uhrzeigersinn

        ' The swept angle is the shorter way round, at most 180, whatever the direction. For
        ' example, start 10 and end 350 give 340, used as 20.
        bogenwinkel = abs(bogen.endwinkel - bogen.startwinkel)
        If bogenwinkel > 180 Then bogenwinkel = 360 - bogenwinkel

        bogen.länge = umfang(bogen.radius) * (bogenwinkel / 360)

        ' Points that are nearly in a line give huge radii; above 10000 the span is stored as a
        ' line.
        If bogen.radius > 10000 Then
            create_line(p1, p3)
        Else
            add(bogen)
        End If
    End Sub

    ''' <summary>
    ''' Scans kontur from point 1. If the triple w1-1, w1, w1+1 fails the start test (steps under
    ''' 0.6, bend between 0.0001 and 10, step ratio within 0.8 to 1.1), one line from w1-1 to w1 is
    ''' stored and w1 advances by one. Otherwise the inner loop grows a run of points on one circle
    ''' and stores it as an arc.
    ''' </summary>
    Public Sub berechne_bogenkontur(kontur As class_konturen)
        basiskontur = kontur

        Dim akt_punkt As Integer = 1

        Dim i, winkel, l1, l2 As Single
        Dim m As punktstruktur

        Dim w1 As Integer = 1

        Dim max_fehler As Single = 0.02        ' Maximaler Abweichung vom idealen kreis

        ' nach vorliegenden daten verändern
        Dim bogenlaufsteplänge As Single = 0.6  ' punkte die weiter voneinander weg liegen können nie zu einem kreis führen
        Dim steplängenverhältnis_min As Single = 0.8
        Dim steplängenverhältnis_max As Single = 1.1

        Do

            winkel = abs(punkt_linienwinkel(kontur.get_punkt(w1 - 1), kontur.get_punkt(w1), kontur.get_punkt(w1 + 1)))

            l1 = abstand_3d(kontur.get_punkt(w1 - 1), kontur.get_punkt(w1))
            l2 = abstand_3d(kontur.get_punkt(w1), kontur.get_punkt(w1 + 1))
            ' Later steps must lie within 0.8 to 1.1 of this mean. For example, steps 0.5 and 0.52
            ' give 0.51, so a later step must be between 0.408 and 0.561.
            Dim duchsneglänge As Single = (l1 + l2) / 2

            'überprüfung ob die winkel und strecken, die durch drei punkte ensteht so aussehen, als könnten sie Ausgangspunkt eines bogens sein
            If l1 < bogenlaufsteplänge AndAlso l2 < bogenlaufsteplänge AndAlso winkel > 0.0001 AndAlso winkel < 10 AndAlso l1 / l2 > steplängenverhältnis_min AndAlso l1 / l2 < steplängenverhältnis_max Then


                ' Circle through the three start points; i is its radius, measured to point w1.
                m = punkt_kreismittelpunkt(kontur.get_punkt(w1 - 1), kontur.get_punkt(w1), kontur.get_punkt(w1 + 1))
                i = abstand_3d(m, kontur.get_punkt(w1))


                ' akt_punkt is the last point accepted into the run; each pass of the inner loop
                ' tests the step to akt_punkt+1.
                akt_punkt = w1 + 1

                'Alle weiteren Punkte durchgehen

                Do
                    Dim l As Single = abstand_3d(kontur.get_punkt(akt_punkt), kontur.get_punkt(akt_punkt + 1))

                    ' The next point joins while its step is short and regular and its distance
                    ' from m differs from i by under 0.02. The akt_punkt < count-1 test keeps
                    ' akt_punkt+1 inside the contour.
                    If l < bogenlaufsteplänge AndAlso abs(abstand_3d(m, kontur.get_punkt(akt_punkt + 1)) - i) < max_fehler AndAlso akt_punkt < kontur.count - 1 AndAlso l / duchsneglänge > steplängenverhältnis_min AndAlso l / duchsneglänge < steplängenverhältnis_max Then
                        akt_punkt = akt_punkt + 1
                    Else
                        ' The point misses the circle but the step is regular, so the circle is
                        ' refitted through w1-1, the run's middle point and akt_punkt+1, and every
                        ' point from w1 to akt_punkt is checked. One point off by more than
                        ' max_fehler ends the run as an arc and scanning resumes after it;
                        ' otherwise the point is taken in.
                        If l < bogenlaufsteplänge AndAlso akt_punkt < kontur.count - 1 AndAlso l / duchsneglänge > steplängenverhältnis_min AndAlso l / duchsneglänge < steplängenverhältnis_max Then

                            m = punkt_kreismittelpunkt(kontur.get_punkt(w1 - 1), kontur.get_punkt((w1 + akt_punkt) / 2), kontur.get_punkt(akt_punkt + 1))
                            i = abstand_3d(m, kontur.get_punkt(w1))
                            Dim q As Integer
                            For q = w1 To akt_punkt
                                'Ist weiterer Punkt im Toleranzbreich/ist flächentreu
                                If abs(abstand_3d(m, kontur.get_punkt(q)) - i) > max_fehler Then
                                    'ist Zwischenpunkt. Bogen mit allen durchlaufenen Punkten mit aktuellem Mittelpunkt erstellt
                                    create_bogen(w1, akt_punkt)

                                    'Ab Zwischenpunkt erneut von vorne mit aktuellem Mittleren Punkt prüfen
                                    w1 = akt_punkt + 1

                                    Exit Do
                                End If
                            Next
                            akt_punkt = akt_punkt + 1
                        Else                                                                            'Wenn länge zu groß
                            'Ist ein Zwischenpunkt Ausgehend vom vorheigen Punkt wurde kein Bogen gebildet
                            create_bogen(w1, akt_punkt)

                            ' The step is too long or irregular, or the contour has ended: the run
                            ' is stored and scanning restarts at the next point.
                            w1 = akt_punkt + 1
                            Exit Do

                        End If
                    End If
                Loop

            Else
                create_line(kontur.get_punkt(w1 - 1), kontur.get_punkt(w1))
                w1 = w1 + 1
            End If
        Loop While w1 <= kontur.count - 1
    End Sub


    ''' <summary>
    ''' Sums the stored segment lengths: arc lengths from the radius and swept angle, and the
    ''' straight distance for lines.
    ''' </summary>
    Public Function konturlänge() As Single
        konturlänge = 0
        For i = 0 To count - 1
            konturlänge = konturlänge + bogenkontur(i).länge
        Next
    End Function

End Class
