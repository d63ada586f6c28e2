''' <summary>
''' Builds a height raster of a triangle mesh and derives cutter paths from it. The constructor
''' sizes bmp with a margin of rand pixels and rasterises every triangle into it, keeping the
''' highest z per pixel. It then shapes the working area, and calc must run afterwards. calc clamps
''' heights to Minlevel and, by strategy, writes cutter-compensated heights into bm2 row by row or
''' column by column, turning each run of reachable pixels into a contour in stl.rohkonturen, or
''' fills bm2 for every row. The level extractors and positionieren then read bm2; Single.MinValue
''' marks empty pixels in both arrays.
''' </summary>
Public Class stl_bitmap
    ''' <summary>
    ''' Surface height per pixel, indexed (x)(y); Single.MinValue marks a pixel that no triangle or
    ''' work-area step has filled.
    ''' </summary>
    Public bmp()() As Single
    ''' <summary>
    ''' Same shape as bmp. During rasterisation it takes the shade of the triangle that wins each
    ''' pixel, later the cutter-compensated heights plus Aufmass that contour and level extraction
    ''' read.
    ''' </summary>
    Public bm2()() As Single
    ''' <summary>
    ''' Raster width and height in pixels: model size divided by Präzision, plus rand on both sides.
    ''' </summary>
    Public lx As Integer
    Public ly As Integer
    Public Fräser As stl_fräser
    Public y_pos As Single
    ''' <summary>
    ''' Model units per pixel; coordinates are divided by it on the way into the raster and
    ''' multiplied on the way out.
    ''' </summary>
    Public Präzision As Single
    Public zeile As Integer
    ''' <summary>
    ''' Added to every compensated height, so paths stay this far above the surface.
    ''' </summary>
    Public Aufmass As Single
    ''' <summary>
    ''' Empty border in pixels on each side of the model; contour points are shifted by -rand before
    ''' scaling back to model units.
    ''' </summary>
    Public rand As Integer
    ''' <summary>
    ''' Spacing between cut rows in model units; divided by Präzision it becomes the pixel step
    ''' between rows.
    ''' </summary>
    Public Schrittweite As Single
    Public Strategie As stl_Strategien.stl_strategie
    ''' <summary>
    ''' Floor height: apply_minlevel raises filled pixels to it, and the work-area fills use it for
    ''' empty pixels.
    ''' </summary>
    Public Minlevel As Single
    ''' <summary>
    ''' Three-digit suffix of save_bmp file names, incremented after each save.
    ''' </summary>
    Public bmp_counter As Integer
    ''' <summary>
    ''' Band between the previous and current finishing level, rebuilt by extract_schlichtlevel.
    ''' </summary>
    Public differenzbmp As bytebitmap
    Public levelbmp As bytebitmap


    ''' <summary>
    ''' Cuts along x with rows sy pixels apart, placed symmetrically around the raster's middle row.
    ''' Example: Schrittweite 1 and Präzision 0.1 give sy = 10; with ly = 500, sx = 25, so rows 0,
    ''' 10, ... 500 are tried and those too close to an edge for the cutter are skipped.
    ''' </summary>
    Public Sub berechne_x()
        Dim sx As Int32
        Dim sy As Int32 = Schrittweite / Präzision
        Dim zeile As Int32
        Dim kon As class_konturen
        sx = ly / 2 / sy
        ' Copying bmp into bm2 first means pixels that are not recomputed stay at Single.MinValue
        ' and split contours.
        For i = 0 To lx - 1
            For j = 0 To ly - 1
                bm2(i)(j) = bmp(i)(j)
            Next
        Next

        For y = -sx To sx
            kon = New class_konturen
            zeile = ly / 2 + y * sy
            ' Rows closer than mitte + 2 to either edge would push the cutter footprint past the
            ' array bounds.
            If zeile < Fräser.mitte + 2 OrElse zeile > ly - Fräser.mitte - 3 Then Continue For
            If (Fräser.Flach = True) Then 'Flachfräser
                calc_line_flach_x(zeile)
            Else
                calc_line_rund_x(zeile)
            End If
            For f = Fräser.mitte + 1 To lx - Fräser.mitte - 1
                If bm2(f)(zeile) > Single.MinValue Then
                    kon.add(Punkt_create(f, zeile, bm2(f)(zeile), 0), False)
                Else
                    ' Closing a run: shift by -rand and scale by Präzision into model coordinates,
                    ' tag it with the row, keep it only with more than 3 points, then start a
                    ' fresh contour.
                    kon.shift_scalexy(Punkt_create(-rand, -rand, 0, 0), Präzision)
                    kon.tagsingle = zeile
                    If kon.count > 3 Then stl.rohkonturen.Add(kon)
                    kon = New class_konturen
                End If
            Next

            ' The run still open at the row's end is closed the same way.
            kon.shift_scalexy(Punkt_create(-rand, -rand, 0, 0), Präzision)
            kon.tagsingle = zeile
            If kon.count > 3 Then stl.rohkonturen.Add(kon)
        Next

        Return
    End Sub
    ''' <summary>
    ''' Same as berechne_x with x and y swapped: zeile is a column index and each contour runs along
    ''' y.
    ''' </summary>
    Public Sub berechne_y()
        Dim sx As Int32
        Dim sy As Int32 = Schrittweite / Präzision
        Dim zeile As Int32
        Dim kon As class_konturen
        sx = lx / 2 / sy
        For i = 0 To lx - 1
            For j = 0 To ly - 1
                bm2(i)(j) = bmp(i)(j)
            Next
        Next

        For x = -sx To sx
            kon = New class_konturen
            zeile = lx / 2 + x * sy
            If zeile < Fräser.mitte + 2 OrElse zeile > lx - Fräser.mitte - 3 Then Continue For
            If (Fräser.Flach = True) Then 'Flachfräser
                calc_line_flach_y(zeile)
            Else
                calc_line_rund_y(zeile)
            End If
            For f = Fräser.mitte + 1 To ly - Fräser.mitte - 1
                If bm2(zeile)(f) > Single.MinValue Then
                    kon.add(Punkt_create(zeile, f, bm2(zeile)(f), 0), False)
                Else
                    kon.shift_scalexy(Punkt_create(-rand, -rand, 0, 0), Präzision)
                    kon.tagsingle = zeile
                    If kon.count > 3 Then stl.rohkonturen.Add(kon)
                    kon = New class_konturen
                End If
            Next

            kon.shift_scalexy(Punkt_create(-rand, -rand, 0, 0), Präzision)
            kon.tagsingle = zeile
            If kon.count > 3 Then stl.rohkonturen.Add(kon)
        Next

        Return
    End Sub
    ''' <summary>
    ''' For each filled pixel of row y, computes the lowest height the cutter can take there: the
    ''' maximum over the footprint of surface height minus the cutter profile at that offset, plus
    ''' Aufmass. halbbreiten(x) is the footprint's half-width in y at x offset x, and the four
    ''' mirrored reads cover all quadrants from one quarter of Fräser.bmp. An empty neighbour minus
    ''' a profile value stays at about Single.MinValue, so it never raises m.
    ''' </summary>
    Public Sub calc_line_verify_x(ByVal y As Integer)
        If stl.abbrechen = True Then Exit Sub
        ' Progress is reported as the row's fraction of ly, and only when stepdebugger.debugtime
        ' is set.
        If stepdebugger.debugtime = True Then
            Call update3d.ud3d("stat_3d_calc", "", y / ly)
        End If

        For i = Fräser.mitte + 1 To lx - Fräser.mitte - 2
            If bmp(i)(y) > Single.MinValue Then
                Dim m As Single = Single.MinValue
                For x = 0 To Fräser.mitte
                    For y2 = 0 To Fräser.halbbreiten(x)
                        Dim f As Single = Fräser.bmp(Fräser.mitte + x)(Fräser.mitte + y2)

                        iflarger(bmp(i + x)(y + y2) - f, m)
                        iflarger(bmp(i - x)(y + y2) - f, m)
                        iflarger(bmp(i + x)(y - y2) - f, m)
                        iflarger(bmp(i - x)(y - y2) - f, m)
                    Next
                Next
                bm2(i)(y) = m + Aufmass
            End If
        Next

    End Sub
    ''' <summary>
    ''' Ball and flat cutters both take the general footprint path for y; only calc_line_flach_x has
    ''' a separate path.
    ''' </summary>
    Public Sub calc_line_rund_y(ByVal x As Integer)
        Call calc_line_verify_y(x)
    End Sub
    Public Sub calc_line_flach_y(ByVal x As Integer)
        Call calc_line_verify_y(x)
    End Sub

    ''' <summary>
    ''' Same as calc_line_verify_x with the roles of x and y swapped: x is a fixed column and i
    ''' walks along y.
    ''' </summary>
    Public Sub calc_line_verify_y(ByVal x As Integer)
        If stl.abbrechen = True Then Exit Sub
        If stepdebugger.debugtime = True Then
            Call update3d.ud3d("stat_3d_calc", "", x / lx)
        End If

        For i = Fräser.mitte + 1 To ly - Fräser.mitte - 2
            If bmp(x)(i) > Single.MinValue Then
                Dim m As Single = Single.MinValue
                For y = 0 To Fräser.mitte
                    For x2 = 0 To Fräser.halbbreiten(y)
                        Dim f As Single = Fräser.bmp(Fräser.mitte + y)(Fräser.mitte + x2)

                        iflarger(bmp(x + y)(i + x2) - f, m)
                        iflarger(bmp(x - y)(i + x2) - f, m)
                        iflarger(bmp(x + y)(i - x2) - f, m)
                        iflarger(bmp(x - y)(i - x2) - f, m)
                    Next
                Next
                bm2(x)(i) = m + Aufmass
            End If
        Next

    End Sub
    Public Sub calc_line_rund_x(ByVal y As Integer)
        Call calc_line_verify_x(y)
    End Sub
    ''' <summary>
    ''' For a flat cutter the profile is not subtracted, so the result is the highest surface pixel
    ''' under the footprint plus Aufmass. max_y(i, k) holds the highest pixel in column i within k
    ''' rows of y, built incrementally so each footprint needs only mitte + 1 lookups per side.
    ''' Example: with halbbreiten 2, 2, 1 for offsets 0 to 2, pixel i takes columns i and i ± 1 over
    ''' y ± 2 and i ± 2 over y ± 1.
    ''' </summary>
    Public Sub calc_line_flach_x(ByVal y As Integer)
        If stl.abbrechen = True Then Exit Sub
        If stepdebugger.debugtime = True Then Call update3d.ud3d("stat_3d_calc", "", y / ly)

        Dim max_y(lx, Fräser.mitte) As Single
        ' Every column is prepared, because pixel i reads columns i - mitte to i + mitte.
        For i = 0 To lx - 1
            Dim max As Single = Single.MinValue
            For ofs_y = 0 To Fräser.mitte
                iflarger(bmp(i)(y + ofs_y), max)
                iflarger(bmp(i)(y - ofs_y), max)
                max_y(i, ofs_y) = max
            Next
        Next

        For i = Fräser.mitte + 1 To lx - Fräser.mitte - 2
            If bmp(i)(y) > Single.MinValue Then
                Dim m As Single = Single.MinValue
                For ofs_x = 0 To Fräser.mitte
                    iflarger(max_y(i + ofs_x, Fräser.halbbreiten(ofs_x)), m)
                    iflarger(max_y(i - ofs_x, Fräser.halbbreiten(ofs_x)), m)
                Next

                bm2(i)(y) = m + Aufmass
            End If
        Next
    End Sub
    ''' <summary>
    ''' Flattens dips narrower than the cutter in every contour. A point is marked when, inside some
    ''' window of mitte points, it lies below both window ends; each run of marked points is then
    ''' replaced by a straight line between the unmarked neighbours. Example with mitte 4 and z 4,
    ''' 3, 2, 3, 6: the middle three are marked and become 4.5, 5, 5.5 (z = 4, dz = 2, dist = 4).
    ''' </summary>
    Public Sub smoothy()
        For Each kon In stl.rohkonturen
            Dim schrupp_radius As Int32 = Fräser.mitte
            Dim löschen(kon.count) As Boolean
            For i = 0 To kon.count - schrupp_radius - 1
                Dim min As Single = smaller(kon.punkte(i).z, kon.punkte(i + schrupp_radius).z)
                ' j starts at 1, so point 0 is never marked and kon.punkte(pos - 1) always exists.
                For j = 1 To schrupp_radius - 1
                    If kon.punkte(i + j).z < min Then
                        löschen(i + j) = True
                    End If
                Next
            Next

            Dim pos As Int32 = 0
            Dim pos2 As Int32 = 0
            Do
                If löschen(pos) = False Then
                    pos += 1
                    If pos = kon.count Then Exit Do
                Else
                    pos2 = pos
                    Do While löschen(pos2 + 1) = True
                        pos2 += 1
                    Loop
                    Dim z As Single = kon.punkte(pos - 1).z
                    Dim dz As Single = kon.punkte(pos2 + 1).z - z
                    ' dist counts the steps from pos - 1 to pos2 + 1, so the fractions run from
                    ' 1/dist to (dist - 1)/dist and both neighbours keep their heights.
                    Dim dist As Single = pos2 - pos + 2

                    For i = pos To pos2
                        kon.punkte(i).z = z + (i - pos + 1) / dist * dz
                    Next
                    pos = pos2 + 1
                End If
            Loop

        Next
    End Sub
    ''' <summary>
    ''' Fills bm2 for every row where the cutter footprint fits, without building contours. Unlike
    ''' berechne_x it does not copy bmp into bm2 first, so pixels that are not recomputed keep their
    ''' earlier bm2 values.
    ''' </summary>
    Public Sub berechne_z()

        For y = Fräser.mitte + 1 To ly - Fräser.mitte - 2
            If Fräser.Flach = True Then 'Flachfräser
                calc_line_flach_x(y)
            Else
                calc_line_rund_x(y)
            End If
        Next

    End Sub
    Public Sub New(ByVal Fräser As stl_fräser, ByVal arbeitsgang As arbeitsgang, ByVal minlevel As Single)
        'Fräser
        Me.Fräser = Fräser
        Me.Präzision = arbeitsgang.Präzision
        Me.Schrittweite = arbeitsgang.Schrittweite
        Me.Strategie = arbeitsgang.Strategie
        Me.Minlevel = minlevel
        Me.Aufmass = arbeitsgang.aufmass

        ' Margin in pixels. It leaves room for the cutter footprint and the border ring around the
        ' model (stl.border in mm, two cutter radii more than the ring).
        rand = Fräser.mitte * 8
        If stl.arbeitsbereich = stlmodul.e_arbeitsbereich.mit_rand Then rand = larger(rand, Fräser.mitte * 2 + ceiling(stl.border / Präzision))

        ' Example: size.x 100, Präzision 0.1 and mitte 5 give rand 40 and lx = 1000 + 80 = 1080.
        lx = ceiling(stl.size.x / Präzision) + rand * 2
        ly = ceiling(stl.size.y / Präzision) + rand * 2
        redim_2d_singlearray(bmp, lx, ly, Single.MinValue)
        redim_2d_singlearray(bm2, lx, ly, Single.MinValue)

        If stl.abbrechen = True Then Exit Sub


        ' Previews report no progress. Inside the loop, progress and the abort check run every
        ' 1000 triangles and only when debugtime is set.
        If arbeitsgang.bezeichnung <> "preview" Then update3d.ud3d("stat_3d_triangle", arbeitsgang.bezeichnung, 0)
        For i = 0 To stl.original.Count - 1
            If i Mod 1000 = 0 Then
                If stepdebugger.debugtime = True Then
                    If arbeitsgang.bezeichnung <> "preview" Then
                        update3d.ud3d("stat_3d_triangle", arbeitsgang.bezeichnung, i / stl.original.Count)
                        If stl.abbrechen = True Then Exit Sub
                    End If
                End If
            End If
            triangle(stl.original(i))
        Next
        If arbeitsgang.bezeichnung <> "preview" Then update3d.ud3d("stat_3d_triangle", arbeitsgang.bezeichnung, 1)
        ' Shaping needs the finished surface. rechteck fills the surrounding rectangle at
        ' Minlevel, ohne_rand adds a ring of 0.8 cutter radii except for previews, innen strips
        ' the top face, and mask limits the rectangle to the mask areas.
        Select Case stl.arbeitsbereich
            Case stlmodul.e_arbeitsbereich.rechteck
                add_rechteck()
            Case stlmodul.e_arbeitsbereich.mit_rand
                ' The ring's radius is the margin, stl.border / Präzision pixels.
                add_rand(stl.border / Präzision / Fräser.mitte)
            Case stlmodul.e_arbeitsbereich.ohne_rand
                If arbeitsgang.bezeichnung <> "preview" Then add_rand(0.8)
            Case stlmodul.e_arbeitsbereich.innen
                remove_top()
            Case e_stl_bereich.mask
                add_maske()
        End Select

    End Sub
    Public Sub calc()

        If stl.abbrechen = True Then Exit Sub
        ' Clamping first means compensation never sees filled surface below Minlevel. The x and y
        ' strategies smooth their contours twice; z leaves its result only in bm2.
        Call apply_minlevel()
        Select Case Strategie
            Case stl_Strategien.stl_strategie.x
                Call berechne_x()
                Call smoothy()
                Call smoothy()
            Case stl_Strategien.stl_strategie.y
                Call berechne_y()
                Call smoothy()
                Call smoothy()
            Case stl_Strategien.stl_strategie.z
                Call berechne_z()
        End Select
        update3d.ud3d("stat_3d_calc", "", 1)

    End Sub
    ''' <summary>
    ''' Moves from the last G-code point to p2, either feeding just over the bm2 surface along the
    ''' straight path or, when that path can't be checked, calling stl.g_sicher and a rapid move. p1
    ''' is lowered by stl.gesamthöhe into bm2's height frame, and z starts at the higher end point.
    ''' </summary>
    Public Sub positionieren(ByVal p2 As stuct_punkt.punktstruktur)
        gcode.flag_positionieren = True
        ' p2_repos keeps the caller's coordinates, because p2 is converted to pixels below.
        Dim p2_repos As stuct_punkt.punktstruktur = p2
        Dim driector As Boolean = False
        '<Port 1>---------------------------------
        Dim z As Single
        Dim p1 As stuct_punkt.punktstruktur = gcode.lastline.p
        p1.z -= stl.gesamthöhe

        z = larger(p1.z, p2.z)
        p1 = punkt_2_bitmap(p1, Präzision, rand)
        p2 = punkt_2_bitmap(p2, Präzision, rand)

        ' The path check reads a 5 x 5 window, so an end point within 2 pixels of an edge takes
        ' the g_sicher route directly.
        If p1.x < 2 OrElse p1.y < 2 OrElse p2.x < 2 OrElse p2.y < 2 OrElse _
          p1.x > lx - 3 OrElse p1.y > ly - 3 OrElse p2.x > lx - 3 OrElse p2.y > ly - 3 Then
            driector = True
            GoTo ende
        End If
        '</Port 1>---------------------------------

        Dim screenPos As punktstruktur

        ' One sample per pixel of 2D distance: a distance of 50 gives 51 samples, i = 0 to 50.
        Dim sx As Single = abstand_2d(p1, p2)
        For i As Int32 = 0 To sx
            screenPos = punkt_interpolate_position(p1, p2, i)
            ' An empty sample is accepted only if some pixel of its 5 x 5 neighbourhood is filled,
            ' and those neighbours raise z as well; a sample with none switches to the g_sicher
            ' route.
            If bm2(screenPos.x)(screenPos.y) = Single.MinValue Then

                Dim oldvalue_exists As Boolean = False
                For j As Int32 = -2 To 2
                    For k As Int32 = -2 To 2
                        If bm2(screenPos.x + j)(screenPos.y + k) > Single.MinValue Then oldvalue_exists = True
                        iflarger(bm2(screenPos.x + j)(screenPos.y + k), z)
                    Next
                Next
                If oldvalue_exists = False Then
                    driector = True
                    Exit For
                End If

            End If
            iflarger(bm2(screenPos.x)(screenPos.y), z)
        Next
ende:
        If driector = True Then
            stl.g_sicher()
            stl.g00(p2_repos)
        Else
            ' Clearance of 0.5 above the highest height met, then a level move to the target.
            stl.g01z(z + 0.5)
            stl.g01eben(p2_repos)
        End If
        gcode.flag_positionieren = False
    End Sub
    ''' <summary>
    ''' Shade runs from 0.5 for a vertical face (n.z = 0) to 1 for a horizontal one (n.z = ±1). The
    ''' two calls pair edges p1-p2 and p2-p3 with edge p1-p3.
    ''' </summary>
    Public Sub triangle(ByVal v As vertex)

        Dim v2 As vertex = vertex_2_bitmap(v, Präzision, rand)
        Dim shade As Single = 0.5 + abs(v2.n.z) / 2
        teilstrecke(v2.p1, v2.p2, v2.p1, v2.p3, shade)
        teilstrecke(v2.p2, v2.p3, v2.p1, v2.p3, shade)
    End Sub
    ''' <summary>
    ''' Fills the strip between two edges column by column. For each xpos from s1p1.x to s1p2.x it
    ''' takes the points get_yz gives on both edges and walks y between them, interpolating z
    ''' linearly. Steps of 0.999 mean no integer column or row is skipped, and each pixel keeps only
    ''' the highest z, with shade written to bm2 whenever the height rises.
    ''' </summary>
    Public Sub teilstrecke(ByVal s1p1 As punktstruktur, ByVal s1p2 As punktstruktur, _
                           ByVal s2p1 As punktstruktur, ByVal s2p2 As punktstruktur, _
                           ByVal shade As Single)
        Dim faktor As Double
        Dim xpos As Double = s1p1.x
        Dim p1 As punktstruktur
        Dim p2 As punktstruktur
        Dim dy As Double
        Dim dz As Double
        Dim i As Double
        Dim z As Double

        '<pointer>----------------------------------
        Do
            p1 = get_yz(xpos, s1p1, s1p2)
            p2 = get_yz(xpos, s2p1, s2p2)

            If p2.y > p1.y Then
                faktor = 0.999
            Else
                faktor = -0.999
            End If

            dy = p2.y - p1.y
            dz = p2.z - p1.z
            i = p1.y
            Do

                If dy = 0 Then
                    z = p1.z
                Else
                    z = p1.z + ((i - p1.y) / dy * dz)
                End If

                If bmp(xpos)(i) < z Then
                    bmp(xpos)(i) = z
                    bm2(xpos)(i) = shade
                End If

                If i = p2.y Then Exit Do
                i += faktor
                ' The last step is clamped to p2.y, so the walk ends exactly there. Example: from
                ' y 2 to 4.5 it visits 2, 2.999, 3.998 and 4.5.
                If faktor > 0 AndAlso i > p2.y Then i = p2.y
                If faktor < 0 AndAlso i < p2.y Then i = p2.y

            Loop
            If xpos = s1p2.x Then Exit Do
            ' Clamping to s1p2.x makes the outer loop end exactly on the edge's last column.
            xpos = limit2(xpos + 0.999, 0, s1p2.x)
        Loop
    End Sub
    ''' <summary>
    ''' True for an empty pixel with a filled 4-neighbour, i.e. a pixel just outside an outline.
    ''' Callers keep x and y at least one pixel from the edges.
    ''' </summary>
    Public Function single_randpixel(ByVal x As Int32, ByVal y As Int32) As Boolean
        If bmp(x)(y) <> Single.MinValue Then Return False
        If bmp(x + 1)(y) <> Single.MinValue Then Return True
        If bmp(x - 1)(y) <> Single.MinValue Then Return True
        If bmp(x)(y + 1) <> Single.MinValue Then Return True
        If bmp(x)(y - 1) <> Single.MinValue Then Return True

        Return False
    End Function
    ''' <summary>
    ''' Writes wert only into empty pixels around p. For each row offset x from r down to 0, y =
    ''' r·sin(acos(x/r)) is the circle's half-width, and columns from the previous half-width to y
    ''' are set, mirrored into four quadrants. Example r = 5: half-widths 0, 3, 4, 5, 5, 5 for x = 5
    ''' down to 0.
    ''' </summary>
    Public Sub drawkreis(ByVal p As punktstruktur, ByVal r As Int32, ByVal wert As Single)
        ' Radius 0 (a margin of 0) draws nothing, as a negative one does; acos(0/0) would overflow.
        If r = 0 Then Exit Sub
        Dim last As Int32 = 0
        For x As Int32 = r To 0 Step -1
            Dim winkel As Single = acos(x / r)

            Dim y As Int32 = r * sin(winkel)
            For i As Int32 = last To y
                If bmp(p.x + i)(p.y - x) = Single.MinValue Then bmp(p.x + i)(p.y - x) = wert
                If bmp(p.x + i)(p.y + x) = Single.MinValue Then bmp(p.x + i)(p.y + x) = wert
                If bmp(p.x - i)(p.y - x) = Single.MinValue Then bmp(p.x - i)(p.y - x) = wert
                If bmp(p.x - i)(p.y + x) = Single.MinValue Then bmp(p.x - i)(p.y + x) = wert
            Next


            last = y
        Next

    End Sub
    Public Sub add_rechteck()
        ' The inset of two cutter radii keeps filled floor away from the raster edges; pixels
        ' already filled stay as they are.
        For x = Fräser.mitte * 2 To lx - Fräser.mitte * 2 - 1
            For y = Fräser.mitte * 2 To ly - Fräser.mitte * 2 - 1
                If bmp(x)(y) = Single.MinValue Then bmp(x)(y) = Minlevel
            Next
        Next

    End Sub
    ''' <summary>
    ''' Mask area (drawn in STL_MASK): the rectangle, kept only inside the mask's selected areas
    ''' (inside contours) and outside its deselected ones (outside contours); every other pixel is
    ''' emptied. The mask's zero point (maskennullpunkt) lies on the model's (nullpunkt).
    ''' </summary>
    Public Sub add_maske()
        add_rechteck()
        Dim verschiebung As punktstruktur = punkt_minus(maskennullpunkt, nullpunkt)
        For x = 0 To lx - 1
            For y = 0 To ly - 1
                ' Pixel to model coordinates, shifted by the mask offset. Example: Präzision 0.1,
                ' rand 40 and x = 140 give 10 plus verschiebung.x.
                Dim p As punktstruktur = punkt_create((x - rand) * Präzision + verschiebung.x, (y - rand) * Präzision + verschiebung.y)
                ' Each pixel is tested against every loch and teil contour, so the cost grows with
                ' pixel count times contour points.
                If Not fräsobjekte.items.Exists(Function(i) i.typ = kt.loch AndAlso innerhalb(i.original, p)) OrElse
                   fräsobjekte.items.Exists(Function(i) i.typ = kt.teil AndAlso innerhalb(i.original, p)) Then
                    bmp(x)(y) = Single.MinValue
                    bm2(x)(y) = Single.MinValue
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Even-odd rule: a ray from p towards +x crosses the closed contour k an odd number of times.
    ''' </summary>
    Private Function innerhalb(ByVal k As class_konturen, ByVal p As punktstruktur) As Boolean
        For i = 0 To k.count - 1
            Dim a As punktstruktur = k.get_punkt(i - 1), b As punktstruktur = k.get_punkt(i)
            ' The strict > at both ends counts a vertex on the ray's line once, and a straddling
            ' edge has b.y ≠ a.y, so the division after AndAlso never divides by zero. The result
            ' starts False and flips at each crossing.
            If (a.y > p.y) <> (b.y > p.y) AndAlso p.x < a.x + (p.y - a.y) * (b.x - a.x) / (b.y - a.y) Then innerhalb = Not innerhalb
        Next
    End Function
    ''' <summary>
    ''' True for a pixel within 0.025 of the model's full height that has any of its 8 neighbours
    ''' lower.
    ''' </summary>
    Public Function is_top_randpixel(ByVal x As Int32, ByVal y As Int32) As Boolean
        If bmp(x)(y) <= stl.size.z - 0.025 Then Return False
        If bmp(x + 1)(y) <= stl.size.z - 0.025 Then Return True
        If bmp(x + 1)(y + 1) <= stl.size.z - 0.025 Then Return True
        If bmp(x)(y + 1) <= stl.size.z - 0.025 Then Return True
        If bmp(x - 1)(y + 1) <= stl.size.z - 0.025 Then Return True
        If bmp(x - 1)(y) <= stl.size.z - 0.025 Then Return True
        If bmp(x - 1)(y - 1) <= stl.size.z - 0.025 Then Return True
        If bmp(x)(y - 1) <= stl.size.z - 0.025 Then Return True
        If bmp(x + 1)(y - 1) <= stl.size.z - 0.025 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Rim pixels are gathered before clearing, since clearing changes their neighbours. Everything
    ''' above size.z - 0.05 in the inset is emptied in both arrays, then the rim is restored at
    ''' size.z, leaving a one-pixel wall around the removed top face.
    ''' </summary>
    Public Sub remove_top()
        Dim l As New List(Of xyint)

        For x = Fräser.mitte * 2 + 1 To lx - Fräser.mitte * 2 - 2
            For y = Fräser.mitte * 2 + 1 To ly - Fräser.mitte * 2 - 2
                If is_top_randpixel(x, y) Then l.Add(xyint_create(x, y))
            Next
        Next

        For x = Fräser.mitte * 2 To lx - Fräser.mitte * 2 - 1
            For y = Fräser.mitte * 2 To ly - Fräser.mitte * 2 - 1
                If bmp(x)(y) > stl.size.z - 0.05 Then
                    bmp(x)(y) = Single.MinValue
                    bm2(x)(y) = Single.MinValue
                End If
            Next
        Next

        For Each p In l
            bmp(p.x)(p.y) = stl.size.z
        Next


    End Sub
    ''' <summary>
    ''' All edge pixels are gathered first, so circles drawn in this pass create no new edge pixels
    ''' for it. Each gets a circle of radius Fräser.mitte * bereich pixels at Minlevel.
    ''' </summary>
    Public Sub add_rand(ByVal bereich As Single)
        Dim l As New List(Of punktstruktur)

        For x = 1 To lx - 2
            For y = 1 To ly - 2
                If single_randpixel(x, y) Then l.Add(punkt_create(x, y, 0, 0))
            Next
        Next

        For Each p In l
            drawkreis(p, Fräser.mitte * bereich, Minlevel)
        Next

    End Sub
    Public Sub apply_minlevel()

        For i As Int32 = 0 To lx - 1
            For j = 0 To ly - 1
                ' Empty pixels stay empty; only filled ones below Minlevel are raised.
                If bmp(i)(j) > Single.MinValue AndAlso bmp(i)(j) < Minlevel Then bmp(i)(j) = Minlevel
            Next
        Next

    End Sub
    ''' <summary>
    ''' Each pixel takes the larger of itself and its right neighbour, widening filled areas one
    ''' pixel to the left.
    ''' </summary>
    Public Sub fill_gaps()
        For y = 0 To ly
            For x = 0 To lx - 1
                bmp(x)(y) = larger(bmp(x)(y), bmp(x + 1)(y))
            Next
        Next
    End Sub
    ''' <summary>
    ''' Swaps column x with column lx - x in every row, mirroring the raster left to right.
    ''' </summary>
    Public Sub mirror()
        For y = 0 To ly
            For x As Int32 = 0 To lx / 2
                swap(bmp(x)(y), bmp(lx - x)(y))
            Next
        Next
    End Sub
    ''' <summary>
    ''' Runs 101 passes, each filling empty pixels that touch a filled one with the mean of their
    ''' filled 3 x 3 neighbours. Values are gathered before writing, so one pass grows the surface
    ''' by one pixel ring. Example: neighbours 2, 4 and 6 give 4.
    ''' </summary>
    Public Sub trennebene()

        For i As Int32 = 0 To 100
            Dim l As New List(Of punktstruktur)
            For y As Int32 = 1 To ly - 1
                For x As Int32 = 1 To lx - 1
                    If bmp(x)(y) = Single.MinValue Then
                        Dim anz As Int32 = 0
                        Dim sum As Single = 0
                        For e1 As Int32 = -1 To 1
                            For e2 As Int32 = -1 To 1
                                If bmp(x + e1)(y + e2) > Single.MinValue Then
                                    anz += 1
                                    sum += bmp(x + e1)(y + e2)
                                End If
                            Next
                        Next
                        If anz > 0 Then l.Add(punkt_create(x, y, sum / anz, 0))
                    End If
                Next
            Next
            For Each p In l
                bmp(p.x)(p.y) = p.z
            Next
        Next
    End Sub
    Public Sub berechne_flach()

    End Sub
    Public Sub berechne_kugel()

    End Sub
    Public Sub berechne_kombi()

    End Sub
    ''' <summary>
    ''' Writes the given array, bmp or bm2, as a 24-bit image of lx by ly pixels. Bytes are copied
    ''' out, set and copied back while locked, and Finally unlocks even if filling fails. The index
    ''' j * Stride + i * 3 addresses pixel (i, j), because each row is padded to Stride bytes.
    ''' </summary>
    Public Sub save_bmp(ByVal bmp()() As Single, ByVal dateiname As String)
        Using bmp1 As New Bitmap(lx, ly)
        Dim bmp2 As Bitmap = bmp1
        Dim bmdat As System.Drawing.Imaging.BitmapData

        Dim rec As Rectangle
        rec = New Rectangle(0, 0, bmp1.Width, bmp1.Height)
        bmdat = bmp2.LockBits(rec, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format24bppRgb)
        Try

        Dim ByteCount As Integer
        Dim Stride As Integer
        Stride = bmdat.Stride
        ByteCount = Stride * bmdat.Height
        Dim HTbytes(ByteCount - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(bmdat.Scan0, HTbytes, 0, ByteCount)
        For i As Int32 = 0 To lx - 1
            For j As Int32 = 0 To ly - 1
                Dim wert As Single = bmp(i)(j)
                If wert = Single.MinValue Then
                    HTbytes(j * Stride + i * 3) = 0
                    HTbytes(j * Stride + i * 3 + 1) = 0
                    HTbytes(j * Stride + i * 3 + 2) = 0
                ElseIf wert = 0 Then
                    HTbytes(j * Stride + i * 3) = 255
                    HTbytes(j * Stride + i * 3 + 1) = 0
                    HTbytes(j * Stride + i * 3 + 2) = 0
                ElseIf wert = 1000 Then
                    HTbytes(j * Stride + i * 3) = 0
                    HTbytes(j * Stride + i * 3 + 1) = 255
                    HTbytes(j * Stride + i * 3 + 2) = 0
                ElseIf wert >= Single.MinValue AndAlso wert <= 0 Then
                    HTbytes(j * Stride + i * 3) = 0
                    HTbytes(j * Stride + i * 3 + 1) = 0
                    HTbytes(j * Stride + i * 3 + 2) = 255
                ElseIf wert > 0 AndAlso wert <= stl.size.z Then
                    ' Heights from 0 to size.z map to grey 20 to 220. Example: size.z 20 and
                    ' height 10 give 120.
                    Dim w As Single = limit2(20 + 200 / stl.size.z * bmp(i)(j), 0, 255)
                    HTbytes(j * Stride + i * 3) = w
                    HTbytes(j * Stride + i * 3 + 1) = w
                    HTbytes(j * Stride + i * 3 + 2) = w
                Else
                    HTbytes(j * Stride + i * 3) = 255
                    HTbytes(j * Stride + i * 3 + 1) = 255
                    HTbytes(j * Stride + i * 3 + 2) = 0
                End If


            Next
        Next
        Runtime.InteropServices.Marshal.Copy(HTbytes, 0, bmdat.Scan0, ByteCount)

        Finally
            bmp1.UnlockBits(bmdat)
        End Try
        bmp2.Save("j:\" & dateiname & "_" & Format(bmp_counter, "000") & ".png")
        bmp_counter += 1
        End Using
    End Sub
    ''' <summary>
    ''' Marks the pixels whose cutter height is at or below z, meaning material to remove at this level,
    ''' then clears them ring by ring from the outside in.
    ''' </summary>
    Public Sub extract_schrupplevel(ByVal z As Single, ByVal seitenzustellung As Single)
        stl.rohkonturen.Clear()
        levelbmp = New bytebitmap(lx, ly, rand)


        ' Reads bm2's compensated heights; pixels within mitte of an edge stay unmarked.
        For i As Int32 = Fräser.mitte To lx - Fräser.mitte - 1
            For j As Int32 = Fräser.mitte To ly - Fräser.mitte - 1
                If bm2(i)(j) <= z AndAlso bm2(i)(j) > Single.MinValue Then levelbmp.bmp(i)(j) = 128
            Next
        Next

        ' remove_first is False, so the outermost ring is traced too.
        Call räume_schruppbitmap(levelbmp, seitenzustellung, z, False)

    End Sub
    ''' <summary>
    ''' levelbmp marks what stands above z, and its outline is traced at height z as the finishing
    ''' contour. differenzbmp marks the band between lastz and z, which is then cleared ring by
    ''' ring, with its first ring dropped before any trace.
    ''' </summary>
    Public Sub extract_schlichtlevel(ByVal lastz As Single, ByVal z As Single, ByVal seitenzustellung As Single)
        Dim l As List(Of punktstruktur) = Nothing

        levelbmp = New bytebitmap(lx, ly, rand)
        differenzbmp = New bytebitmap(lx, ly, rand)

        For i As Int32 = 1 To lx - 2
            For j As Int32 = 1 To ly - 2
                If bm2(i)(j) > z Then levelbmp.bmp(i)(j) = 128
                If bm2(i)(j) <= lastz AndAlso bm2(i)(j) > z Then
                    differenzbmp.bmp(i)(j) = 128
                End If
            Next
        Next

        l = levelbmp.get_schlichtrandpixelliste(bm2)
        levelbmp.markiere_rand(l)
        levelbmp.trace(bm2, l, z, Präzision, True, 0)
        Call räume_schlichtbitmap(differenzbmp, seitenzustellung, Single.MinValue, True)
    End Sub
    ''' <summary>
    ''' Clears a marked area from the outside in. Each pass takes the current edge pixels, marks and
    ''' traces them into contours at height z, then removes a band seitenzustellung / Präzision
    ''' pixels wide, until no edge pixel remains. Example: 2 with Präzision 0.1 removes 20-pixel
    ''' rings. remove_first drops one band before the first trace.
    ''' </summary>
    Public Sub räume_schruppbitmap(ByVal bmp As bytebitmap, ByVal seitenzustellung As Single, ByVal z As Single, ByVal remove_first As Boolean)
        Dim l As List(Of punktstruktur)

        If remove_first Then
            l = bmp.get_schrupprandpixelliste
            bmp.entferne_rand(l, seitenzustellung / Präzision)
        End If
        Do
            ' DoEvents keeps the window responsive during a long clearing loop.
            Application.DoEvents()
            l = bmp.get_schrupprandpixelliste
            If l.Count = 0 Then Exit Do
            bmp.markiere_rand(l)
            bmp.trace(bm2, l, z, Präzision, False, 0)
            bmp.entferne_rand(l, seitenzustellung / Präzision)
        Loop
    End Sub
    ''' <summary>
    ''' Same loop as räume_schruppbitmap, but with the finishing edge list taken against bm2, and
    ''' with the finishing flag and twice Fräser.Radius passed to trace.
    ''' </summary>
    Public Sub räume_schlichtbitmap(ByVal bmp As bytebitmap, ByVal seitenzustellung As Single, ByVal z As Single, ByVal remove_first As Boolean)
        Dim l As List(Of punktstruktur)

        If remove_first Then
            l = bmp.get_schlichtrandpixelliste(bm2)
            bmp.entferne_rand(l, seitenzustellung / Präzision)
        End If
        Do
            Application.DoEvents()
            l = bmp.get_schlichtrandpixelliste(bm2)
            If l.Count = 0 Then Exit Do
            bmp.markiere_rand(l)
            bmp.trace(bm2, l, z, Präzision, True, Fräser.Radius * 2)
            bmp.entferne_rand(l, seitenzustellung / Präzision)
        Loop
    End Sub
End Class
