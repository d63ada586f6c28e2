''' <summary>
''' Works out one point for other tools in one of three modes: snapping to nearby features, the
''' intersection of two clicked lines, or the centre of a circle through three clicked points.
''' mausmove updates the candidate and the preview. mausklick stores one input per click in punkte
''' or linien and advances schritt until the point is complete. Callers read punkt after checking
''' gültig.
''' </summary>
Public Class class_punktsammler

    ''' <summary>
    ''' pm.none makes mausmove, mausklick and paint return at once.
    ''' </summary>
    Public modus As pm
    Public punkt As stuct_punkt.punktstruktur
    Public punkt_gültig As Boolean
    Public last_punkt As stuct_punkt.punktstruktur
    Public last_punkt_gültig As Boolean
    Public vcarve_dejavu As Boolean
    ''' <summary>
    ''' Index of the next click to store: it runs 0 to 2 in three-point mode and 0 to 1 in
    ''' intersection mode, and goes back to 0 once the point is complete.
    ''' </summary>
    Public schritt As Byte = 0

    Public punkte(2) As stuct_punkt.punktstruktur
    Public linien(1) As struct_linie.linienstruktur

    Public Sub reset()
        modus = pm.none
        punkt_gültig = False
        schritt = 0
    End Sub

    ''' <summary>
    ''' On a change of working mode: drops a half-collected point, the mode stays.
    ''' </summary>
    Public Sub am_reset()
        punkt_gültig = False
        schritt = 0
    End Sub

    ''' <summary>
    ''' True while a point of several clicks (three points, intersection) is only partly collected.
    ''' </summary>
    Public Function zwischenschritt() As Boolean
        Return schritt > 0
    End Function

    ''' <summary>
    ''' The grid runs through the work zero point.
    ''' </summary>
    Function get_rasterverschiebung() As stuct_punkt.punktstruktur
        Return nullpunkt
    End Function

    Public Function gültig() As Boolean
        Return punkt_gültig
    End Function

    Public Sub mausmove(p As stuct_punkt.punktstruktur)

        Select Case modus
            Case pm.none
                Exit Sub
            Case pm.konturpunkt
                ' Candidates are tried in a fixed order, and the first within its pixel tolerance
                ' wins: contour start, midpoints, drawing points, intersections, grid, points on
                ' drawing lines, contour points, then points on contour segments.
                punkt = tk.first
                If klick_gültig(abstand_2d(p, punkt), 20) Then Exit Select

                punkt = dxf.nearest_mittelpunkt(p)
                If klick_gültig(abstand_2d(p, punkt), 20) Then Exit Select

                punkt = dxf.matrix.nearest_point(p)
                If klick_gültig(abstand_2d(p, punkt), 20) Then Exit Select

                punkt = dxf.matrix.nearest_schnittpunkt(p).punkt
                If klick_gültig(abstand_2d(p, punkt), 20) Then Exit Select

                Dim verschiebung As stuct_punkt.punktstruktur = get_rasterverschiebung()
                ' With raster.x = 5, an offset x of 2 and p.x = 13.4, (13.4 − 2) / 5 = 2.28 rounds
                ' to 2, which gives 2 · 5 + 2 = 12.
                punkt = punkt_create((round((p.x - verschiebung.x) / scr.raster.x) * scr.raster.x) + verschiebung.x, (round((p.y - verschiebung.y) / scr.raster.y) * scr.raster.y) + verschiebung.y, 0, 0)
                If klick_gültig(abstand_2d(p, punkt), 20) Then Exit Select

                punkt = dxf.nearest_linienpunkt(p)
                If klick_gültig(abstand_2d(p, punkt), 10) Then Exit Select

                Dim tkp As tk_punktstruktur
                tkp = tk.nearestpoint(p)
                punkt = tkp.punkt
                If klick_gültig(abstand_2d(p, punkt), 20) Then Exit Select

                punkt = tk.nearest_linienpunkt(p)
                If klick_gültig(abstand_2d(p, punkt), 10) Then Exit Select

                ' If even the last candidate is beyond 25, the raw cursor position is used, and it
                ' has distance zero in the validity check below.
                If Not klick_gültig(abstand_2d(p, punkt), 25) Then punkt = p

            Case pm.schnittpunkt
                ' The line under the cursor is previewed extended; once the first line is fixed
                ' (schritt = 1), the intersection with it is recomputed on every move.
                linien(schritt) = struct_linie.linie_erweitern(dxf.lines(dxf.matrix.nearest_line(p, True).index), 100)
                If schritt = 1 Then
                    punkt = struct_linie.gerade_schnittpunkt(linien(0), linien(1)).punkt
                    punkt_gültig = struct_linie.gerade_schnittpunkt(linien(0), linien(1)).schnittpunkt
                End If
                overlayzeichnen()

            Case pm.dreipunkt
                punkte(schritt) = dxf.matrix.nearest_point(p)
                overlayzeichnen()
        End Select
        ' For the contour point mode, validity is recomputed here from the distance to the cursor.
        If modus = pm.konturpunkt Then punkt_gültig = klick_gültig(abstand_2d(p, punkt), 25)

        ' Shift locks the point to the horizontal or vertical through the last contour point,
        ' along the larger offset: offsets of 8 in x and 3 in y keep x and copy the last y. It
        ' also forces the point valid.
        If modus = pm.konturpunkt Then
            If tk.count > 0 Then
                If shiftkey() Then
                    If abs(punkt.x - tk.last.x) > abs(punkt.y - tk.last.y) Then
                        punkt.y = tk.last.y
                    Else
                        punkt.x = tk.last.x
                    End If
                    punkt_gültig = True
                End If
            End If
        End If

        ' The overlay is redrawn only when the point or its validity changed since the last move.
        If (Not punkt_vergleich(last_punkt, punkt)) Or (last_punkt_gültig <> punkt_gültig) Then
            overlayzeichnen()
        End If
        last_punkt = punkt
        last_punkt_gültig = punkt_gültig
    End Sub

    Public Sub mausklick(p As stuct_punkt.punktstruktur)
        Select Case modus
            Case pm.none
                Exit Sub
            Case pm.dreipunkt
                punkte(schritt) = dxf.matrix.nearest_point(p)
                schritt += 1
                punkt_gültig = False
                If schritt = 3 Then
                    schritt = 0
                    ' After the third click, punkt holds the circle centre, and its r holds the
                    ' radius, the distance to the first point.
                    punkt = punkt_kreismittelpunkt(punkte(0), punkte(1), punkte(2))
                    punkt.r = abstand_2d(punkt, punkte(0))
                    punkt_gültig = True
                End If
            Case pm.schnittpunkt
                Dim linie As linienstruktur = dxf.lines(dxf.matrix.nearest_line(p, True).index)
                linien(schritt).p1 = punkt_interpolate_position(linie.p1, linie.p2, -100)
                linien(schritt).p2 = punkt_interpolate_position(linie.p2, linie.p1, -100)
                schritt += 1
                punkt_gültig = False
                If schritt = 2 Then
                    schritt = 0
                    punkt = gerade_schnittpunkt(linien(0), linien(1)).punkt
                    punkt_gültig = gerade_schnittpunkt(linien(0), linien(1)).schnittpunkt
                End If

        End Select
        neuzeichnen()
    End Sub

    Public Sub paint(e As System.Drawing.Graphics)
        If modus = pm.none Then Exit Sub

        If punkt_gültig Then
            drawkreis(e, System.Drawing.Brushes.CornflowerBlue, punkt, 5)
            drawloch(e, System.Drawing.Pens.Black, punkt, 5)
            drawloch_zoomed(e, verbindungspen, punkt, tools.g(te.durchmesser, -1) / 2)
        End If

        If modus = pm.dreipunkt Then
            ' The loop includes index schritt, the not yet clicked input that mausmove keeps under
            ' the cursor.
            For i = 0 To schritt
                drawkreis(e, System.Drawing.Brushes.Orange, punkte(i), 5)
                drawloch(e, System.Drawing.Pens.Black, punkte(i), 5)
            Next
        End If

        If modus = pm.schnittpunkt Then
            For i = 0 To schritt
                drawline_forced(e, System.Drawing.Pens.Orange, linien(i))
            Next
        End If

    End Sub

    Public Sub debugpaint(e As System.Drawing.Graphics)
        Dim ab As Single
        ab = dxf.abstand(punkt)
        ' The circle radius is the distance to the drawing, scaled by zoom to screen size.
        drawloch(e, System.Drawing.Pens.Black, punkt, ab * scr.zoom)
        drawstring(e, font_9_bold, System.Drawing.Brushes.Black, ab, punkt, -5)
    End Sub

End Class
