Imports System.Drawing.Bitmap
''' <summary>
''' Turns a loaded picture into a halftone, either of dots or of lines, triangles or sine waves
''' whose local radius follows pixel brightness, shows it and emits G-code for it. load keeps a
''' vertically flipped 24-bit copy in original. scale resamples that copy to one pixel per raster
''' cell, rebuilds abbild and calls update. update reads the dialog parameters, clears both result
''' lists and fills punktliste in the dot modes or konturliste in the line modes. paint and prog
''' both read those lists, so they show the state of the last update; reset releases all images and
''' lists.
''' </summary>
Public Class class_halftoner

    ''' <summary>
    ''' Decides which list update fills and which output routine prog uses.
    ''' </summary>
    Public mode As halftonemode = halftonemode.punkte

#Region "Eigenschaften"
    ''' <summary>
    ''' Rebuilt from scaled on every load and scale and read as bmp(x)(y), one value per raster
    ''' cell; the radius mapping divides its values by 255.
    ''' </summary>
    Dim abbild As bytebitmap
    Public original As Bitmap 'Originalbild

    Dim scaled As Bitmap 'Skalierte Version des Originalbildes
    Dim raster As Single 'Rastergröße (räuml. Auflösung)

    Dim punktliste As New List(Of punktstruktur)

    Dim konturliste As New List(Of class_konturen)

    Private max_r As Single, min_r As Single 'Maximaler bzw. minimaler Halftoneodtendurchmesser
    Private jitter As Single 'Maximale Zufallstreuung der Punkte um ihren Normalwert herum
    Private radiusjitter As Single 'Maximale Durchmesserabweichung der Halftonepunkte
    Private schritt As Single 'Abstand der Halftonezeilen (iterationen in y-richtung)
    ''' <summary>
    ''' Radii come from |invert - value|: a value of 0 gives 255, the largest radius, and a value of
    ''' 255 gives 0, the smallest.
    ''' </summary>
    Dim invert As Integer = 255
    Dim frequenz As Single 'Frequenz der Halftoneelemente (Linien, Sinus)
    Dim amplitude As Single 'Amplitude der Halftoneelemente (Linien, Sinus)
    Dim winkel As Single 'Winkel der Halftoneelemente
#End Region


    ''' <summary>
    ''' Diameters divided by 200 and multiplied by raster become radii relative to one cell, e.g.
    ''' 100 with raster 2 gives max_r = 1, a dot as wide as the cell; jitter values divided by 100
    ''' are fractions of a cell.
    ''' </summary>
    Sub get_params()
        max_r = dialog_halftoner.ud_ht_maxdurchmesser.value / 200 * raster
        min_r = dialog_halftoner.ud_ht_mindurchmesser.value / 200 * raster
        jitter = dialog_halftoner.ud_ht_positionsstreuung.value / 100 * raster
        radiusjitter = dialog_halftoner.ud_ht_radiusstreuung.value / 100 * raster
        ' schritt is taken unscaled as the For step: pixel rows in the dot modes, line indexes in
        ' the line modes.
        schritt = dialog_halftoner.ud_ht_zeilenüberspringen.value
        frequenz = dialog_halftoner.ud_ht_frequenz.value / 100 * raster
        amplitude = dialog_halftoner.ud_ht_amplitude.value / 200 * raster
        winkel = dialog_halftoner.ud_ht_winkel.value

    End Sub


    'Bild aus Datei laden
    Sub New(dateiname As String)
        load(dateiname)
    End Sub

    ''' <summary>
    ''' Sets the program mode and blocks the main window before loading, then opens the halftoner
    ''' dialog if it is hidden.
    ''' </summary>
    Sub load(dateiname As String)
        modus = progmode.PIC

        mainwindow.blockieren()

        Dim bmp As New Bitmap(dateiname)
        ' After the flip, bitmap row 0 is the bottom edge of the picture.
        bmp.RotateFlip(RotateFlipType.RotateNoneFlipY)

        ' Redrawing into a new 24bpp bitmap gives every loaded file the same pixel format for
        ' later resampling and for bytebitmap.
        original = New Bitmap(bmp.Width, bmp.Height, Imaging.PixelFormat.Format24bppRgb)
        Dim g As Graphics = System.Drawing.Graphics.FromImage(original)
        g.DrawImage(bmp, 0, 0, bmp.Width, bmp.Height)

        g.Dispose()

        ' Until scale runs, scaled is a full-size copy, one cell per source pixel.
        scaled = New Bitmap(bmp.Width, bmp.Height, Imaging.PixelFormat.Format24bppRgb)
        Dim g2 As Graphics = System.Drawing.Graphics.FromImage(scaled)
        g2.DrawImage(original, 0, 0, bmp.Width, bmp.Height)
        g2.Dispose()
        bmp.Dispose()


        abbild = New bytebitmap(scaled, True)

        If Not dialog_halftoner.Visible Then
            dialog_halftoner.Show(mainwindow)
        End If
    End Sub

    ''' <summary>
    ''' The bitmap is bildx/raster by bildy/raster pixels, rounded to whole pixels, so each pixel is
    ''' one halftone cell: 100 by 50 with raster 0.5 gives 200 by 100.
    ''' </summary>
    Sub scale(bildx As Single, bildy As Single, raster As Single)
        Me.raster = raster

        scaled = New Bitmap(bildx / raster, bildy / raster, Imaging.PixelFormat.Format24bppRgb)
        Dim g2 As Graphics = System.Drawing.Graphics.FromImage(scaled)
        g2.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g2.DrawImage(original, New Rectangle(0, 0, scaled.Width, scaled.Height), New Rectangle(0, 0, original.Width, original.Height), GraphicsUnit.Pixel)
        ' A white one-pixel border maps to the minimum radius, so the halftone fades out at the
        ' picture edge.
        g2.DrawRectangle(Pens.White, 0, 0, scaled.Width - 1, scaled.Height - 1)
        g2.Dispose()

        abbild = New bytebitmap(scaled, True)


        ' Every change of size or raster recomputes the halftone at once.
        update()

    End Sub


    ''' <summary>
    ''' Odd rows run from right to left, so punktliste is in serpentine order and prog_punkte can
    ''' follow it without returning to the row start. In interlaced mode odd rows are shifted half a
    ''' cell and one dot shorter, and each dot averages the two pixels it straddles: values 0 and
    ''' 255 give (255 + 0) / 2 = 127.5.
    ''' </summary>
    Sub berechne_punkte()

        Dim yanfang As Single = 0
        Dim yend As Single = scaled.Height - 1
        Dim xanf, xend, xdir, x As Integer

        'Schleife über Zeilen
        Dim xoffset, xjitter, yjitter, rjitter, r, y As Single
        'Zeilenanfang bei jeder zweiten Zeile verschieben
        For y = yanfang To yend Step schritt
            xoffset = 0
            xanf = 0
            xend = scaled.Width - 1
            xdir = 1
            ' Rows start at 0 and advance by schritt, so with an even schritt every row is even
            ' and all rows run left to right.
            If y Mod 2 = 1 Then
                If mode = halftonemode.interlaced Then
                    xend -= 1
                    xoffset = 0.5
                End If
                mathematik.swap(xanf, xend)
                xdir = -1
            End If

            'Schleife über Spalten
            For x = xanf To xend Step xdir
                ' Rnd lies in [0, 1), so each offset lies in [-jitter/2, jitter/2) around the grid
                ' position.
                xjitter = Rnd() * jitter - jitter / 2
                yjitter = Rnd() * jitter - jitter / 2
                rjitter = Rnd() * radiusjitter - radiusjitter / 2

                If y Mod 2 = 1 AndAlso mode = halftonemode.interlaced Then
                    r = (mathematik.abs(invert - abbild.bmp(x)(y)) + mathematik.abs(invert - abbild.bmp(x + 1)(y))) / 2
                Else
                    r = mathematik.abs(invert - abbild.bmp(x)(y))
                End If



                ' Example: min_r 0.1, max_r 1 and a value of 127.5 give 0.1 + 0.5 * 0.9 = 0.55,
                ' plus the radius jitter.
                r = min_r + r / 255 * (max_r - min_r) + rjitter
                ' Cell indexes times raster put each dot on the cell grid in output units.
                Dim k As punktstruktur = stuct_punkt.punkt_create((x + xoffset) * raster + xjitter, y * raster + yjitter, 0, r)
                ' A radius at or below zero, possible with min_r 0 on white pixels or with
                ' negative jitter, produces no dot.
                If k.r > 0 Then punktliste.Add(k)

            Next
        Next
    End Sub


    ''' <summary>
    ''' Samples the segment every raster: a length of 5.3 cells gives samples at 0 to 5 cells, so p2
    ''' is reached only when the length is a whole number of cells. item is ByRef because
    ''' add_if_valid may close it and put a new contour in its place.
    ''' </summary>
    Sub iter_line(ByRef item As class_konturen, p1 As punktstruktur, p2 As punktstruktur, invert As Single, max_r As Single, min_r As Single, ByVal rm As rotationsmatrix)
        Dim ctr As Single = stuct_punkt.abstand_2d(p1, p2) / raster
        Dim i As Single
        i = 0
        While i <= ctr
            Dim p As punktstruktur = punkt_interpolate_position(p1, p2, i * raster)
            add_if_valid(item, p, invert, max_r, min_r, rm)
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' Lines run parallel through the centre at offsets of i * raster, for i from -linienzahl to
    ''' +linienzahl, and each stretches a full diagonal to the left. After rotation by winkel about
    ''' the centre they still cover the picture; points outside it are dropped. Example: 100 by 50
    ''' cells with raster 1 gives a diagonal of about 111.8 and linienzahl 56.
    ''' </summary>
    Sub berechne_linien()
        'Mittelpunkt des Bildes ermitteln
        Dim mitte As punktstruktur = stuct_punkt.punkt_create(scaled.Width / 2 * raster, scaled.Height / 2 * raster, 0, 0)
        'Diagonale des Bildes ermitteln
        Dim diagonale As Single = sqrt((scaled.Width * raster) ^ 2 + (scaled.Height * raster) ^ 2)

        Dim rm As New rotationsmatrix(winkel, mitte)

        Dim linienzahl As Integer = ceiling(diagonale / raster / 2)

        Dim i As Single, j As Single, f As Single
        For i = -linienzahl To linienzahl Step schritt
            Dim p As punktstruktur = stuct_punkt.punkt_create(mitte.x, (mitte.y + i * raster), 0, 0)
            'Konturen pro Zeile
            Dim kontur As New class_konturen
            If mode = halftonemode.lines Then
                'Linien
                Dim p1 As punktstruktur = stuct_punkt.punkt_create(p.x - diagonale, p.y, 0, 0)
                Dim p2 As punktstruktur = stuct_punkt.punkt_create(p.x + diagonale * (frequenz), p.y, 0, 0)
                iter_line(kontur, p1, p2, invert, max_r, min_r, rm)
            Else
                'Alle anderen Muster
                Dim wellenzahl As Integer = ceiling(diagonale / (frequenz) / 2)
                For j = -wellenzahl To wellenzahl
                    Select Case mode
                        ' In each period the path rises from amplitude below the line to an apex
                        ' amplitude above it at half the period and falls back.
                        Case halftonemode.triangles
                            'Dreiecke
                            Dim p1 As punktstruktur = stuct_punkt.punkt_create(p.x + j * (frequenz), p.y + amplitude, 0, 0)
                            Dim p2 As punktstruktur = stuct_punkt.punkt_create(p.x + (j + 0.5) * (frequenz), p.y - amplitude, 0, 0)
                            Dim p3 As punktstruktur = stuct_punkt.punkt_create(p.x + (j + 1) * (frequenz), p.y + amplitude, 0, 0)
                            iter_line(kontur, p1, p2, invert, max_r, min_r, rm)
                            iter_line(kontur, p2, p3, invert, max_r, min_r, rm)
                        Case halftonemode.sinus
                            'Sinus
                            Dim divider As Integer = sqrt((amplitude ^ 2 + (frequenz ^ 2))) / raster * 2
                            For f = 0 To 1.001 Step 1 / divider
                                ' As f goes from 0 to 1, f * 360 passes one full turn, drawing one
                                ' period that starts at (j - 1) * frequenz.
                                Dim d As punktstruktur = stuct_punkt.punkt_create(p.x + (j - 1 + f) * frequenz, p.y + mathematik.sin(f * 360) * amplitude, 0, 0)
                                add_if_valid(kontur, d, invert, max_r, min_r, rm)
                            Next
                    End Select
                Next
            End If
            ' Stores whatever remains of the line; earlier pieces may already have been stored by
            ' add_if_valid.
            If kontur.count > 0 Then konturliste.Add(kontur)
        Next
    End Sub


    ''' <summary>
    ''' Rotates the point, then takes its radius from the cell under it. A point outside the
    ''' picture, or one whose radius is not above zero, ends the current contour: it is stored and
    ''' the caller's variable gets a fresh one. One line can therefore become several contours, each
    ''' of which prog_linien cuts with its own approach and retract.
    ''' </summary>
    Sub add_if_valid(ByRef item As class_konturen, p As punktstruktur, invert As Single, max_r As Single, min_r As Single, rm As rotationsmatrix)
        p = rm.rotate(p)
        ' Bounds are in cells, with a margin below size - 1 on the high side.
        If p.x > 0 AndAlso p.x / raster < scaled.Width - 1 AndAlso p.y > 0 AndAlso p.y / raster < scaled.Height - 1 Then
            Dim r As Single = mathematik.abs(invert - abbild.bmp(p.x / raster)(p.y / raster))
            r = min_r + r / 255 * (max_r - min_r)
            If r > 0 Then
                p.r = r
                item.add(p, False)
            Else
                If item.count > 0 Then
                    konturliste.Add(item)
                    item = New class_konturen
                End If
            End If
        Else
            'Punkt nicht innerhalb der Grafik --> kontur endet wenn nötig
            If item.count > 0 Then
                konturliste.Add(item)
                item = New class_konturen
            End If
        End If
    End Sub

    'Halftone anhand der vorhandenen Einstellungen neuberechnen
    Sub update()
        ' Parameters are read first because both computations use them; clearing both lists means
        ' only the current mode's result is drawn and cut.
        get_params()

        konturliste.Clear()
        punktliste.Clear()
        Select Case mode
            Case halftonemode.punkte, halftonemode.interlaced
                berechne_punkte()
            Case halftonemode.lines, halftonemode.triangles, halftonemode.sinus
                berechne_linien()
        End Select
        neuzeichnen()
    End Sub

    Sub paint(e As Graphics)
        ' Draws only in picture mode: dots as black circles of their radius, and contours through
        ' their own paint routine.
        If modus <> progmode.PIC Then Exit Sub
        e.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        For Each p As punktstruktur In punktliste
            drawkreis_zoomed(e, Brushes.Black, p, p.r)
        Next
        For Each k As class_konturen In konturliste
            k.halftonerpaint(e)
        Next
    End Sub

    Sub prog()
        'Spitzenwinkel=180 durch 90 ersetzen, da bei Spitzenwinkel=180 das hier nicht funktioniert
        If tools.g(te.spitzenwinkel, -1) = 180 Then
            ' The replacement angle is asked for with a default of 90 and a range of 10 to 170,
            ' and is written to the tool setting before any depth is derived from a radius.
            tools.s(te.spitzenwinkel, dialoge.wertabfragen("f_spitzenwinkel", 90, einheit.grad, 10, 170), -1)
        End If
        gcode.programmstart_pic()

        Select Case mode
            Case halftonemode.punkte, halftonemode.interlaced
                prog_punkte()
            Case Else
                prog_linien()
        End Select

        gcode.programmende()
    End Sub

    ''' <summary>
    ''' Dots are cut in list order, pair by pair, and each pair ends on its second dot. An empty
    ''' list produces nothing, not even a retract; a single dot gives only an approach and a
    ''' retract.
    ''' </summary>
    Sub prog_punkte()
        If punktliste.Count = 0 Then Exit Sub
        gcode.anfahren(punktliste.Item(0))
        Dim i As Integer
        For i = 0 To punktliste.Count - 2
            prog_punkt(punktliste.Item(i), punktliste.Item(i + 1))
        Next
        gcode.ausfahren()

    End Sub


    ''' <summary>
    ''' Each contour gets an approach to its first point, a cut through every point at the depth
    ''' derived from its radius, and a retract; konturliste only receives contours with at least one
    ''' point.
    ''' </summary>
    Sub prog_linien()
        Dim i, k As Integer
        For i = 0 To konturliste.Count - 1
            gcode.anfahren(konturliste.Item(i).punkte(0))
            For k = 0 To konturliste.Item(i).count - 1
                gcode.g01(konturliste.Item(i).punkte(k), tools.radius2tiefe(tools.aktuelleswerkzeug, konturliste.Item(i).punkte(k).r), True)
            Next
            gcode.ausfahren()
        Next
    End Sub


    'Punkt direkt nach dem anderen proggen, nicht über prog_zeile
    Sub prog_punkt(p1 As punktstruktur, p2 As punktstruktur)
        p1.z = tools.radius2tiefe(tools.aktuelleswerkzeug, p1.r)
        p2.z = tools.radius2tiefe(tools.aktuelleswerkzeug, p2.r)

        Dim dist As Single = stuct_punkt.abstand_2d(p1, p2)
        Dim pm As punktstruktur = stuct_punkt.punkt_mittelpunkt(p1, p2)
        pm.z = mathematik.smaller(p1.z, p2.z)
        If dist > 1.5 * raster Then
            gcode.g00_sicher()
            gcode.g00(p2)
        Else
            gcode.g01(p1, p1.z, True)
            Dim p3 As punktstruktur
            Dim x As Single
            Dim y As Single = 0
            Do
                x = mathematik.sin(y - 90) / 2 + 0.5
                p3 = stuct_punkt.punkt_interpolate_prozentual(p1, p2, x)
                p3.z = pm.z - dist / 2 * mathematik.sin(y)
                gcode.g01(p3, p3.z, True)
                y += 10
            Loop While y <= 180
        End If
        ' Both branches end at p2 at its own depth, which is where the next pair starts.
        gcode.g01(p2, p2.z, True)
    End Sub

    'die Containerklasse freigeben, wenn nicht mehr benötigt
    Sub reset()
        ' Dropping every reference lets the bitmaps and lists be collected.
        abbild = Nothing
        original = Nothing
        scaled = Nothing
        punktliste = Nothing
        konturliste = Nothing
    End Sub

End Class
