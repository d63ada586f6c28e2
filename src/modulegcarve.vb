' Computes V-carve centre lines for a set of outlines. add_kontur collects copies of hole and part
' contours, and start_vcarve shifts and scales them into pixel units, rasterizes them into a test
' image and loads their segments into a Liniensammlung. Chains of points are then grown from arc
' centres, sharp corners and points along each edge, each step taking the direction of largest
' clearance to the outline, with set_range called before each abstand_schnell search. Traced
' chains are drawn into linienabbild and prüfabbild so later starts can skip them, and at the end
' the chains are scaled back, pruned, joined and sorted by optimieren.
Imports System.Drawing.Drawing2D


''' <summary>
''' Grey values shared with the raster images: teilmarkerbrush fills holes with farbe_teil, and
''' farbe_carve colours the discs drawn around traced chain points.
''' </summary>
Public Module carvemodul
    Public farbe_carve As Integer = 64
    Public farbe_teil As Integer = 128
    Public teilmarkerbrush As Brush = New SolidBrush(Color.FromArgb(farbe_teil, farbe_teil, farbe_teil))
End Module
''' <summary>
''' Between the shift at the start of start_vcarve and its reversal at its end, all geometry here is
''' in shifted pixel coordinates, and chain points found by the searches carry their clearance in r.
''' </summary>
Public Class vcarve
    Structure randlinienstruct
        Dim kontur As class_konturen
        Dim typ As kt
    End Structure
    Structure isbogenstruct
        Dim bogen As Boolean
        Dim mitte As punktstruktur
    End Structure
    Public items As New List(Of class_konturen)
    ''' <summary>
    ''' Rebuilt by start_vcarve from the scaled contours, and every clearance query in this class
    ''' goes through it.
    ''' </summary>
    Public ls As Liniensammlung
    Public ränder As New List(Of randlinienstruct)
    ''' <summary>
    ''' Offset that moves the bounding box minimum to prüfbitmaprand. It is applied before scaling,
    ''' so with the defaults the margin becomes 10 pixels.
    ''' </summary>
    Public verschiebung As punktstruktur
    Public prüfbitmapskalierung As Single = 10 ' skalierung: Pixel je Millimeter in prüfbitmap
    Public prüfbitmaprand As Single = 1
    ''' <summary>
    ''' Grown by add_kontur from every added contour, and it fixes both the shift and the bitmap
    ''' size, so all contours must be added before start_vcarve.
    ''' </summary>
    Public prüfbereich As New minmax
    Public prüfbitmap As Bitmap
    Public prüfgraphics As Graphics
    ''' <summary>
    ''' prüfabbild holds the rasterized outlines plus the discs of traced chains, while linienabbild
    ''' starts blank and receives only chain lines, which doppelkontur_gründlich is asked about
    ''' later.
    ''' </summary>
    Public prüfabbild As bytebitmap
    Public linienabbild As bytebitmap

    Public Sub New()
    End Sub


    ''' <summary>
    ''' The stored copy is the one that start_vcarve later shifts and scales.
    ''' </summary>
    Sub add_kontur(kontur As class_konturen, typ As kt)
        Dim ab As randlinienstruct
        ab = Nothing
        ab.kontur = kontur.copy
        ab.typ = typ
        ränder.Add(ab)
        prüfbereich.check(kontur)
    End Sub

    
    Sub start_vcarve()

        ' Einrüsten
        ls = New Liniensammlung
        ' Example: a box from (20, 5) to (70, 35) gives an offset of (-19, -4), moving its minimum
        ' to (1, 1).
        verschiebung = punkt_create(-prüfbereich.min.x + prüfbitmaprand, -prüfbereich.min.y + prüfbitmaprand, 0, 0)


        For i = 0 To ränder.Count - 1
            ' für Suche auf prüfbitmap
            ränder(i).kontur.shift(verschiebung)
            ' The contour is shifted first and then scaled about the origin, so the box spans
            ' prüfbitmaprand*scale to (delta + prüfbitmaprand)*scale pixels.
            ränder(i).kontur.mirror_scale(punkt_create(0), prüfbitmapskalierung, prüfbitmapskalierung)
            ' alle Kontur-Linien einbeziehen
            ls.add(ränder(i).kontur)
        Next
        ' A 50 by 30 box with margin 1 and scale 10 gives a 520 by 320 pixel bitmap.
        prüfbitmap = New Bitmap((prüfbereich.Delta.x + 2 * prüfbitmaprand) * prüfbitmapskalierung, (prüfbereich.Delta.y + 2 * prüfbitmaprand) * prüfbitmapskalierung, Imaging.PixelFormat.Format24bppRgb)
        prüfgraphics = Graphics.FromImage(prüfbitmap)
        For i = 0 To ränder.Count - 1
            If ränder(i).typ = kt.loch Then
                ränder(i).kontur.to_bitmap(prüfgraphics, teilmarkerbrush)
            End If
        Next
        ' Parts are filled black after the holes are filled grey, so wherever both overlap the
        ' part colour is drawn last.
        For i = 0 To ränder.Count - 1
            If ränder(i).typ = kt.teil Then
                ränder(i).kontur.to_bitmap(prüfgraphics, Brushes.Black)
            End If
        Next
        ' The byte copy is taken before the bitmap and graphics are disposed, and later tests use
        ' only prüfabbild and linienabbild.
        prüfabbild = New bytebitmap(prüfbitmap, False)
        linienabbild = New bytebitmap(prüfbitmap.Width, prüfbitmap.Height, 0)
        prüfgraphics.Dispose()
        prüfbitmap.Dispose()

        ' Suche bögen
        For Each a In ränder
            ' Start anhand von eckige Kanten
            Dim i04 As Integer = 0
            ' Only contours with more than 10 points are scanned for arcs, starting with a window
            ' three indices wide at i04.
            If a.kontur.count > 10 Then
                While i04 < a.kontur.count()
                    Dim counter As Integer = 0
                    Dim gr As Integer = 3
                    ' The window end grows while its points still fit one circle, then the start
                    ' moves up by one and the end grows again, and gr is stepped back by one from
                    ' the first end that failed.
                    If is_bogen(a.kontur, i04 + counter, i04 + gr).bogen Then
                        While is_bogen(a.kontur, i04 + counter, i04 + gr).bogen
                            gr += 1
                        End While
                        counter += 1
                        While is_bogen(a.kontur, i04 + counter, i04 + gr).bogen
                            gr += 1
                        End While
                        gr -= 1
                        Dim startpunkt As punktstruktur = is_bogen(a.kontur, i04 + counter, i04 + gr).mitte
                        ' An arc is skipped when its centre lies within a tenth of the nearest
                        ' chain point's radius of that point, or when prüfabbild.verbindbar
                        ' rejects the link to the arc's first point.
                        Dim nearest As punktstruktur = find_nearest_punkt(startpunkt)

                        If abstand_2d(nearest, startpunkt) > nearest.r * 0.1 AndAlso prüfabbild.verbindbar(startpunkt, a.kontur.punkte(i04)) Then
                            startpunkt.r = ls.abstand(startpunkt)
                            ' If the clearance at the centre is below 98% of its distance to the
                            ' arc's first point, another edge lies closer than the arc and no
                            ' chain starts here.
                            If startpunkt.r < abstand_2d(startpunkt, a.kontur.punkte(i04)) * 0.98 Then GoTo thennichtvcarven
                            Dim kette As New class_konturen
                            kette.add(startpunkt, False)

                            ls.set_range(startpunkt, startpunkt.r)
                            ' The first step sweeps the full circle at 5% of the clearance. A best
                            ' sample at 0 or at 360 degrees, which are the same direction, returns
                            ' r = -1.
                            kette.add(find_best(startpunkt, 0, 360, startpunkt.r * 0.05), False)

                            Dim counter2 As Integer = 0
                            Dim np As punktstruktur
                            ' Coarse steps continue only while the clearance strictly grows, and
                            ' both loops share a cap of just over 2000 added points.
                            While True
                                np = find_best(kette, 12)
                                If np.r > kette.last.r Then
                                    kette.add(np, False)
                                    counter2 += 1
                                    If counter2 > 2000 Then Exit While
                                Else
                                    Exit While
                                End If
                            End While
                            ' Fine steps of 0.02 within ±8 degrees then push the chain end closer
                            ' to the clearance maximum.
                            While True
                                np = find_best_fein(kette)
                                If np.r > kette.last.r Then
                                    kette.add(np, False)
                                    counter2 += 1
                                    If counter2 > 2000 Then Exit While
                                Else
                                    Exit While
                                End If
                            End While


                            items.Add(kette)
                            drawkette(kette)
                        End If
thennichtvcarven:
                        ' After an arc the scan resumes past its window whether or not a chain was
                        ' made, and otherwise it moves on by one point.
                        i04 += gr
                        counter = 0
                        gr = 3
                    Else
                        i04 += 1
                    End If
                End While
            End If
        Next

     
        ' Start anhand von Verdächtigen Kanten


        For Each a In ränder
            For i As Integer = 0 To a.kontur.count - 1
                ' a1 is the angle at vertex i between its neighbours. For parts its sign is
                ' flipped and the two edge directions are swapped, so the single test a1 > 45
                ' serves both contour types.
                Dim a1 As Single = punkt_linienwinkel(a.kontur.get_punkt(i + 1), a.kontur.get_punkt(i), a.kontur.get_punkt(i - 1))
                Dim a2 As Single = linienwinkel(a.kontur.get_punkt(i), a.kontur.get_punkt(i + 1))
                Dim a0 As Single = linienwinkel(a.kontur.get_punkt(i), a.kontur.get_punkt(i - 1))
                If a.typ = kt.teil Then a1 *= -1
                If a.typ = kt.teil Then swap(a2, a0)
                If a1 > 45 AndAlso Not prüfabbild.abgedeckt(a.kontur.get_punkt(i)) Then
                    Dim kette As New class_konturen
                    kette.add(a.kontur.get_punkt(i), False)
                    ' Corner chains use a cache radius of 2 and take their first step of 2 between
                    ' the two edge directions.
                    ls.set_range(a.kontur.get_punkt(i), 2)
                    kette.add(find_best(a.kontur.get_punkt(i), a2, a0, 2), False)
                    Dim counter2 As Integer = 0
                    Dim np As punktstruktur
                    While True
                        np = find_best(kette, 12)
                        ' When prüfabbild.inside rejects a point, the jump goes to the next
                        ' vertex, so this chain is neither stored nor drawn.
                        If Not prüfabbild.inside(np) Then GoTo thenbreakvcarving
                        ' Unlike the arc starts, an equal radius also extends the chain here.
                        If np.r >= kette.last.r Then
                            kette.add(np, False)
                            counter2 += 1
                            If counter2 > 2000 Then Exit While
                        Else
                            Exit While
                        End If
                    End While
                    While True
                        np = find_best_fein(kette)
                        If np.r >= kette.last.r Then
                            kette.add(np, False)
                            counter2 += 1
                            If counter2 > 2000 Then Exit While
                        Else
                            Exit While
                        End If
                    End While

                    items.Add(kette)
                    drawkette(kette)
                    neuzeichnen()
                End If
thenbreakvcarving:
            Next
        Next

        ' Start anhand Mitten zwischen den Punkten
        For Each a In ränder
            For i As Integer = 0 To a.kontur.count - 1
                Dim p As punktstruktur = punkt_mittelpunkt(a.kontur.get_punkt(i), a.kontur.get_punkt(i + 1))
                If Not prüfabbild.abgedeckt(p) Then
                    find_start(p, a.kontur.get_punkt(i), a.typ)
                End If
                ' Besides the midpoint, each edge is tested every 25 units starting 2 from its
                ' first point; an edge 60 long tests j = 2, 27 and 52.
                For j As Single = 2 To abstand_2d(a.kontur.get_punkt(i), a.kontur.get_punkt(i + 1)) Step 25
                    Dim pn As punktstruktur = punkt_interpolate_position(a.kontur.get_punkt(i), a.kontur.get_punkt(i + 1), j)
                    If Not prüfabbild.abgedeckt(pn) Then
                        find_start(pn, a.kontur.get_punkt(i), a.typ)
                    End If
                Next
            Next
        Next

        ' Runs after all start searches, so open chain ends can still branch into areas not yet
        ' traced.
        check_endpunkte()
        ' Verschieben und Skalieren rückgängig machen
         Dim neu_verschiebung As punktstruktur = punkt_multiply(verschiebung, -1)
        For i = 0 To items.Count - 1
            items(i).mirror_scale(punkt_create(0), 1 / prüfbitmapskalierung, 1 / prüfbitmapskalierung)
            items(i).shift(neu_verschiebung)
        Next

        neuzeichnen()
        optimieren()
    End Sub
    ''' <summary>
    ''' The loop bound is read once, so chains added by follow_chain here are not checked
    ''' themselves. Each chain's last point is probed for branches at 20% of its radius, and each
    ''' branch not already on a drawn line is followed.
    ''' </summary>
    Sub check_endpunkte()
        For n = 0 To items.Count - 1
            Dim testpunkt As punktstruktur = items(n).last
            Dim abzweigungen As List(Of punktstruktur) = abzweigungsliste(testpunkt, Nothing, 0.2)
            For Each a In abzweigungen
                If Not linienabbild.doppelkontur_gründlich(a) Then
                    follow_chain(testpunkt, a)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Compares each chain's nearestpoint to p, skipping index avoid, and with no chains out keeps
    ''' its default value.
    ''' </summary>
    Public Function find_nearest_punkt(p As punktstruktur, Optional avoid As Integer = -1) As punktstruktur
        Dim out As punktstruktur
        Dim d As Single = Single.MaxValue
        For i2 = 0 To items.Count - 1
            If i2 <> avoid Then
                Dim lp As punktstruktur = items(i2).nearestpoint(p).punkt
                If iflower(abstand_2d(p, lp), d) Then out = lp
            End If
        Next
        Return out
    End Function
    ''' <summary>
    ''' p2 is the edge's first point, so the direction from p2 to p turned by -90 for parts and +90
    ''' otherwise gives the normal along which find_mitte walks. A chain is traced only if that
    ''' centre has positive clearance and its widest branch is not yet on a drawn line.
    ''' </summary>
    Public Sub find_start(p As punktstruktur, p2 As punktstruktur, typ As kt)


        Dim mittelw As Single = linienwinkel(p2, p)
        If typ = kt.teil Then
            mittelw -= 90
        Else
            mittelw += 90
        End If

        Dim mitte As punktstruktur = find_mitte(p, mittelw)
        If mitte.r > 0 Then
            Dim punkt As punktstruktur = suche_abzweigungen(mitte, Nothing)
            If punkt.r > 0 AndAlso Not linienabbild.doppelkontur_gründlich(punkt) Then
                follow_chain(mitte, punkt)
            End If
        End If
        neuzeichnen()

    End Sub
    ''' <summary>
    ''' r_error becomes true once a step lands outside the start point's radius, and only after that
    ''' can a return to within 10% of that radius close the chain as a loop by appending its first
    ''' point.
    ''' </summary>
    Sub follow_chain(p1 As punktstruktur, p2 As punktstruktur)
        Dim kette As New class_konturen
        kette.add(p1, False)
        kette.add(p2, False)
        Dim r_error As Boolean = False
        Dim gegen_uhrzeiger As Boolean = True
        Dim counter As Integer = 0
        Do
            Dim nextpunkt As punktstruktur = find_best(kette, 12)
            If r_error Then
                If abstand_2d(nextpunkt, kette.first) < kette.first.r * 0.1 Then
                    kette.add(nextpunkt, False)
                    kette.add(kette.first, True)
                    items.Add(kette)
                    drawkette(kette)
                    Exit Sub
                End If
            Else
                If abstand_2d(nextpunkt, kette.first) > kette.first.r Then
                    r_error = True
                End If
            End If
            ' Doppeltes is_kanal verhindern
            If linienabbild.doppelkontur_gründlich(nextpunkt) Then
                ' Meeting a drawn line ends this direction at the nearest point of an existing
                ' chain. If was_true(gegen_uhrzeiger) is true the chain is reversed to grow from
                ' its other end, otherwise it is stored.
                kette.add(find_nearest_punkt(nextpunkt), True)

                If was_true(gegen_uhrzeiger) Then
                    kette = kette.umdrehen()
                Else
                    items.Add(kette)
                    drawkette(kette)
                    Exit Sub
                End If
            ElseIf abstand_2d(kette.last, nextpunkt) + nextpunkt.r < kette.last.r * 1.005 OrElse nextpunkt.r < 0.02 * prüfbitmapskalierung Then
                If was_true(gegen_uhrzeiger) Then
                    kette = kette.umdrehen()
                Else
                    items.Add(kette)
                    drawkette(kette)
                    Exit Sub
                End If
            Else
                kette.add(nextpunkt, False)
            End If
            counter += 1
        Loop While counter <= 10000
    End Sub

    ''' <summary>
    ''' Fits a circle through the start, middle and end points and accepts it when every inner point
    ''' lies within 0.15 of its radius, in the scaled units used at the call. The middle index
    ''' (start + ende) / 2 is rounded to an integer, so 0 and 3 use point 2, and mitte is returned
    ''' even on rejection.
    ''' </summary>
    Function is_bogen(kontur As class_konturen, start As Integer, ende As Integer) As isbogenstruct
        is_bogen.bogen = False
        is_bogen.mitte = punkt_kreismittelpunkt(kontur.get_punkt(start), kontur.get_punkt((start + ende) / 2), kontur.get_punkt(ende))
        Dim r As Single = abstand_2d(is_bogen.mitte, kontur.get_punkt(start))
        For i = start + 1 To ende - 1
            If abs(abstand_2d(is_bogen.mitte, kontur.get_punkt(i)) - r) > 0.15 Then Exit Function
        Next
        is_bogen.bogen = True
    End Function
    ''' <summary>
    ''' Draws the chain's segments into linienabbild and a disc of radius r + 2 in farbe_carve
    ''' around each point with positive clearance into prüfabbild.
    ''' </summary>
    Sub drawkette(kette As class_konturen)
        For i = 0 To kette.count - 2
            linienabbild.drawline(kette.punkte(i), kette.punkte(i + 1))
        Next
        For Each p In kette.punkte
            If p.r > 0 Then
                prüfabbild.fillkreis(p, p.r + 2, farbe_carve)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Orders by tagsingle descending, so once sortieren copies each length into tagsingle, longer
    ''' chains come first.
    ''' </summary>
    Private Function längensorter(ByVal x As class_konturen, ByVal y As class_konturen) As Integer

        If x.tagsingle < y.tagsingle Then Return 1
        If x.tagsingle > y.tagsingle Then Return -1
        If x.tagsingle = y.tagsingle Then Return 0
    End Function

    Sub sortieren()

        For Each a In items
            a.tagsingle = a.länge
        Next
        items.Sort(AddressOf längensorter)
    End Sub

    ''' <summary>
    ''' Single pass that appends a later chain to an earlier one when their ends meet within 10% of
    ''' the earlier chain's end radius, reversing either chain so the joint runs last to first. The
    ''' absorbed chain is cleared for delete_empty, and because the ends of items(i) change after a
    ''' join, later j are compared against the new ends.
    ''' </summary>
    Sub verbinden()
        For i = 0 To items.Count - 1
            If items(i).count > 0 Then
                For j = i + 1 To items.Count - 1
                    If items(j).count > 0 Then
                        If abstand_2d(items(i).last, items(j).first) < items(i).last.r * 0.1 Then
                            items(i).add(items(j), False)
                            items(j).clear()
                        ElseIf abstand_2d(items(i).last, items(j).last) < items(i).last.r * 0.1 Then
                            items(i).add(items(j).umdrehen, False)
                            items(j).clear()
                        ElseIf abstand_2d(items(i).first, items(j).first) < items(i).first.r * 0.1 Then
                            items(i) = items(i).umdrehen
                            items(i).add(items(j), False)
                            items(j).clear()
                        ElseIf abstand_2d(items(i).first, items(j).last) < items(i).first.r * 0.1 Then
                            items(i) = items(i).umdrehen
                            items(i).add(items(j).umdrehen, False)
                            items(j).clear()
                        End If
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only an earlier chain can remove a later one, by setting its count to 0 when
    ''' carvekontur_inside reports it as inside within the tolerances.
    ''' </summary>
    Sub kill_unnötige(relativtoleranz As Single, absoluttoleranz As Single)
        For i = 0 To items.Count - 1
            If items(i).count > 0 Then
                For j = i + 1 To items.Count - 1
                    If items(j).count > 0 AndAlso items(i).carvekontur_inside(items(j), relativtoleranz, absoluttoleranz) Then
                        items(j).count = 0
                    End If
                Next
            End If
        Next
    End Sub

    Sub delete_empty()
        Dim lst As New List(Of class_konturen)
        For Each a In items
            If a.count > 0 Then lst.Add(a)
        Next
        items = lst
    End Sub
    ''' <summary>
    ''' Pruning runs before joining, and delete_empty follows each step that empties chains. The
    ''' absolute tolerance passed is 5 * prüfbitmapskalierung, which is 50 with the default scale.
    ''' </summary>
    Sub optimieren()
        kill_unnötige(1.2, 5 * prüfbitmapskalierung) '5 = 5mm
        delete_empty()
        verbinden()
        delete_empty()
        sortieren()
    End Sub
#Region "Such-Funtionen"

    ''' <summary>
    ''' Sets the cache around the last point with its radius, then searches within ±bereich degrees
    ''' of the heading from the second-last point to the last one, stepping 15% of the last radius.
    ''' </summary>
    Function find_best(kette As class_konturen, bereich As Single) As punktstruktur
        ls.set_range(kette.last, kette.last.r)
        Dim w As Single = linienwinkel(kette.secondlast, kette.last)
        Return find_best(kette.last, w - bereich, w + bereich, kette.last.r * 0.15)
    End Function
    Function find_best_fein(kette As class_konturen) As punktstruktur
        ls.set_range(kette.last, kette.last.r)
        Dim w As Single = linienwinkel(kette.secondlast, kette.last)
        ' The fine search keeps a fixed step of 0.02 and a window of ±8 degrees around the current
        ' heading.
        Return find_best(kette.last, w - 8, w + 8, 0.02)


    End Function
    ''' <summary>
    ''' Samples every 4 degrees at the given radius and keeps the direction of largest
    ''' abstand_schnell clearance. A best sample at either end of the sweep returns r = -1, meaning
    ''' no interior maximum. Three further passes with steps of 1, 0.2 and 0.05 degrees then refine
    ''' the angle. Example: ±12 around 90 samples 78 to 102, seven points, and only indices 1 to 5
    ''' can win.
    ''' </summary>
    Function find_best(p As punktstruktur, startwinkel As Single, endwinkel As Single, radius As Single) As punktstruktur
        ' Wraps the sweep, so 350 to 10 becomes 350 to 370.
        If endwinkel < startwinkel Then endwinkel += 360
        Dim max As punktstruktur
        Dim winkelmax As Single
        Dim c As Integer = 0
        Dim maxi As Integer = 0
        For i As Single = startwinkel To endwinkel Step 4
            Dim neuer_p As punktstruktur = punkt_winkel_abstand(p, i, radius)
            If iflarger(ls.abstand_schnell(neuer_p), max.r) Then
                maxi = c
                winkelmax = i
                max.x = neuer_p.x
                max.y = neuer_p.y
            End If
            c += 1
        Next
        If maxi = 0 OrElse maxi = c - 1 Then max.r = -1 : Return max
        For i As Single = winkelmax - 4 To winkelmax + 4
            Dim neuer_p As punktstruktur = punkt_winkel_abstand(p, i, radius)
            If iflarger(ls.abstand_schnell(neuer_p), max.r) Then
                winkelmax = i
                max.x = neuer_p.x
                max.y = neuer_p.y
            End If
        Next
        For i As Single = winkelmax - 1 To winkelmax + 1 Step 0.2
            Dim neuer_p As punktstruktur = punkt_winkel_abstand(p, i, radius)
            If iflarger(ls.abstand_schnell(neuer_p), max.r) Then
                winkelmax = i
                max.x = neuer_p.x
                max.y = neuer_p.y
            End If
        Next
        For i As Single = winkelmax - 0.2 To winkelmax + 0.2 Step 0.05
            Dim neuer_p As punktstruktur = punkt_winkel_abstand(p, i, radius)
            If iflarger(ls.abstand_schnell(neuer_p), max.r) Then
                winkelmax = i
                max.x = neuer_p.x
                max.y = neuer_p.y
            End If
        Next

        Return max
    End Function

    


#End Region


    ''' <summary>
    ''' Walks from p along winkel with steps that start at 0.01 and grow by a factor of 1.5 while
    ''' iflarger accepts the new clearance against p.r. Once it does not, the walk backs up by twice
    ''' the last step, then creeps forward in steps of 0.02 to the clearance peak, resetting the
    ''' cache around each new position. If p.r exceeds 100 it gives up with r = -1.
    ''' </summary>
    Public Function find_mitte(p As punktstruktur, winkel As Single) As punktstruktur
        Dim verschiebung As Single = 0.01
        ls.set_range(p, 1)
        Dim neuer_p As punktstruktur
        Do
            neuer_p = punkt_winkel_abstand(p, winkel, verschiebung)
            If iflarger(ls.abstand_schnell(neuer_p), p.r) Then
                p.x = neuer_p.x
                p.y = neuer_p.y
                verschiebung *= 1.5
                ls.set_range(p, verschiebung * 2)
            Else
                p = punkt_winkel_abstand(p, winkel, -2 * verschiebung)
                Exit Do
            End If
            If p.r > 100 Then p.r = -1 : Return p
        Loop
        Do
            neuer_p = punkt_winkel_abstand(p, winkel, 0.02)
            If iflarger(ls.abstand_schnell(neuer_p), p.r) Then
                p.x = neuer_p.x
                p.y = neuer_p.y
                ls.set_range(p, verschiebung * 2)
            Else
                Exit Do
            End If
        Loop
        Return p
    End Function
    ''' <summary>
    ''' Picks the branch with the largest clearance among those found at 10% of p's radius. If none
    ''' is accepted, the default point with r = 0 is returned, which find_start rejects.
    ''' </summary>
    Function suche_abzweigungen(p As punktstruktur, kette As class_konturen) As punktstruktur
        ls.set_range(p, p.r)
        Dim l As List(Of punktstruktur) = abzweigungsliste(p, kette, 0.1)
        Dim radius As Single = 0
        Dim out As punktstruktur
        For Each pk In l
            If iflarger(pk.r, radius) Then
                out = pk
            End If
        Next
        Return out
    End Function

    ''' <summary>
    ''' Each chain is painted in crimson first, then its lines are drawn in black.
    ''' </summary>
    Public Sub paint(ByVal e As System.Drawing.Graphics)
        For Each a In items
            a.paint(e, Pens.Crimson, Brushes.Crimson)
        Next
        For i = 0 To items.Count - 1
            items(i).paintlines(e, Pens.Black)
        Next
    End Sub


    ''' <summary>
    ''' Samples 182 points at 2 degree steps, from 0 to 362 degrees, on a circle of radius p.r *
    ''' suchabstand, each with its clearance from the full line list. A sample higher than both
    ''' neighbours marks a branch direction. When a chain with at least two points is given,
    ''' directions turning by 150 degrees or more from its heading are dropped, which excludes the
    ''' way back.
    ''' </summary>
    Public Function abzweigungsliste(p As punktstruktur, kette As class_konturen, suchabstand As Double) As List(Of punktstruktur)
        
        Dim lst As New List(Of punktstruktur)
        Dim wschritt As Integer = 2
        Dim wchecks As Integer = 360 / wschritt

        Dim points(wchecks + 1) As punktstruktur
        For i = 0 To wchecks + 1
            points(i) = punkt_winkel_abstand(p, i * wschritt, p.r * suchabstand)
            points(i).r = ls.abstand(points(i))
        Next
        For i = 1 To wchecks
            If points(i).r > points(i - 1).r AndAlso points(i).r > points(i + 1).r Then
                If kette IsNot Nothing AndAlso kette.count > 1 Then
                    If abs(punkt_linienwinkel(kette.secondlast, kette.last, points(i))) < 150 Then
                        lst.Add(points(i))
                    End If
                Else
                    lst.Add(points(i))
                End If
            End If
        Next
        Return lst
    End Function

End Class
