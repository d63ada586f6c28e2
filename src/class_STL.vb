''' <summary>
''' Loads an STL triangle mesh from ASCII or binary data, moves it so its bounding box starts at the
''' origin, draws a shaded height preview, and writes roughing and finishing G-code for it. import,
''' rotate and scale all end in normalisieren, so size and mittelpunkt always describe the current
''' mesh. prog opens the output file and sets gesamthöhe. For each enabled arbeitsgang it then
''' builds a stl_fräser and stl_bitmap, calls calc, and hands the bitmap to a strategy routine. Each
''' strategy routine repeatedly picks the nearest unused contour from rohkonturen or progkonturen
''' and emits it through g01. A contour is marked as used by setting its count to 0.
''' </summary>
Public Module stlmodul
    ''' <summary>
    ''' Interpolates linearly along p1→p2 at the given x and returns only y and z; x of the result
    ''' is not set. Example: p1=(0,0,0), p2=(10,5,2), x=4 gives y=2 and z=0.8. A segment with no x
    ''' extent returns p1's y and z.
    ''' </summary>
    Public Function get_yz(ByVal x As Single, ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As punktstruktur
        Dim dx As Single = p2.x - p1.x
        If dx = 0 Then
            get_yz.y = p1.y : get_yz.z = p1.z : Exit Function
        End If
        Dim dy As Single = p2.y - p1.y
        get_yz.y = p1.y + dy * ((x - p1.x) / dx)
        Dim dz As Single = p2.z - p1.z
        get_yz.z = p1.z + dz * ((x - p1.x) / dx)
    End Function

    ''' <summary>
    ''' Of these values, only innen is tested in the code shown, where it makes finishing in Z start
    ''' one step below the top.
    ''' </summary>
    Public Enum e_arbeitsbereich As Byte
        rechteck = 0
        mit_rand = 1
        ohne_rand = 2
        innen = 3
    End Enum


    ''' <summary>
    ''' One facet: three corners plus normal n. After normalisieren the corners are ordered so that
    ''' p1.x ≤ p2.x ≤ p3.x.
    ''' </summary>
    Public Class vertex
        Public p1 As punktstruktur
        Public p2 As punktstruktur
        Public p3 As punktstruktur
        Public n As punktstruktur
    End Class

    ''' <summary>
    ''' Lage der Vorschau im Anzeigefeld: preview_bmp legt sie mit dem Raster der Höhenkarte an
    ''' (Präzision Modelleinheiten je Pixel, rand Pixel Rand). Das Bild steht mittig im Feld
    ''' (ImageLayout.Center), Zeile 0 der Höhenkarte unten.
    ''' </summary>
    Public Class stl_vorschau
        Public präzision As Single
        Public rand As Integer
        ''' <summary>
        ''' Size of the height map in pixels, including the border on both sides.
        ''' </summary>
        Public lx As Integer
        Public ly As Integer

        Public Sub New(ByVal bitmap As stl_bitmap)
            präzision = bitmap.Präzision
            rand = bitmap.rand
            lx = bitmap.lx
            ly = bitmap.ly
        End Sub

        ''' <summary>
        ''' Removes the centring offset and the border, then scales to model units. Example: Width
        ''' 800, lx 600, rand 10, präzision 0.5 turns x=150 into (150-100-10)*0.5 = 20.
        ''' </summary>
        Public Function screen2x(ByVal x As Integer) As Single
            Return (x - (mainwindow.Anzeige.Width - lx) \ 2 - rand) * präzision
        End Function

        Public Function screen2y(ByVal y As Integer) As Single
            ' Same as screen2x but flipped, because row 0 of the height map is at the bottom.
            ' Example: Height 600, ly 400, rand 10, präzision 0.5 turns y=100 into (399-0-10)*0.5
            ' = 194.5.
            Return (ly - 1 - (y - (mainwindow.Anzeige.Height - ly) \ 2) - rand) * präzision
        End Function

        ''' <summary>
        ''' Pixel im Vorschaubild zu einem Modellpunkt, die Umkehrung von screen2x/screen2y ohne die
        ''' Mittenverschiebung.
        ''' </summary>
        Public Function punkt2bild(ByVal p As punktstruktur) As Point
            Return New Point(CInt(p.x / präzision) + rand, ly - 1 - (CInt(p.y / präzision) + rand))
        End Function
    End Class
End Module

Public Class class_stl
    ''' <summary>
    ''' Last rendered preview image. It is also used as the background of the display field.
    ''' </summary>
    Public vorschau As Bitmap
    ''' <summary>
    ''' Triangles of the model, in model coordinates with the bounding box minimum at the origin.
    ''' </summary>
    Public original As New List(Of vertex)
    ''' <summary>
    ''' Largest corner after normalisieren. Because the minimum is the origin, this is also the
    ''' model's extent.
    ''' </summary>
    Public size As punktstruktur
    ''' <summary>
    ''' Centre of the bounding box; rotate turns the mesh around this point.
    ''' </summary>
    Public mittelpunkt As punktstruktur
    Public arbeitsbereich As e_arbeitsbereich = 0
    ''' <summary>
    ''' Model height plus versenken, set in prog. g01 and g01z convert model z into gesamthöhe - z.
    ''' </summary>
    Public gesamthöhe As Single
    ''' <summary>
    ''' Colour gradient of the preview from the lowest point (c1) to the highest (c2).
    ''' </summary>
    Private c1 As Color = Color.SteelBlue
    Private c2 As Color = Color.LightSkyBlue
    ''' <summary>
    ''' Checked by the G-code loops between levels and contours; prog resets it at the start.
    ''' </summary>
    Public abbrechen As Boolean = False

    Public schlichten As New arbeitsgang
    Public schruppen As New arbeitsgang

    ''' <summary>
    ''' Contours that the finishing and Z strategies draw from. prog clears them before and after
    ''' roughing.
    ''' </summary>
    Public rohkonturen As New List(Of class_konturen)
    ''' <summary>
    ''' Per-level slices that prog_schruppen_x cuts out of rohkonturen.
    ''' </summary>
    Public progkonturen As New List(Of class_konturen)

    ''' <summary>
    ''' Rand des Arbeitsbereichs in mm (ud_margin in dialog_3d_parameters, Standard 6): so weit
    ''' reicht das Band um den Umriss (stl_bitmap.add_rand).
    ''' </summary>
    Public border As Single = 6
    Public preview As stl_vorschau
    ''' <summary>
    ''' Haltestege am Block, Modellpunkte aus Klicks im Modus STL_BLOCK.
    ''' </summary>
    Public tabs As New List(Of punktstruktur)

    ''' <summary>
    ''' Rechnet die Vorschau auf 80 % des Anzeigefelds neu und zeigt sie mit den Haltestegen als
    ''' Hintergrund des Felds, wenn anzeigen gesetzt ist.
    ''' </summary>
    Public Sub create_preview(ByVal anzeigen As Boolean)
        ' preview_bmp also replaces the preview field, so punkt2bild below already uses the new
        ' raster.
        vorschau = preview_bmp(mainwindow.Anzeige.Width * 0.8, mainwindow.Anzeige.Height * 0.8)
        Using g As Graphics = Graphics.FromImage(vorschau)
            For Each t As punktstruktur In tabs
                Dim bp As Point = preview.punkt2bild(t)
                g.FillEllipse(Brushes.OrangeRed, bp.X - 4, bp.Y - 4, 8, 8)
            Next
        End Using
        If anzeigen Then mainwindow.Anzeige.BackgroundImage = vorschau
    End Sub

    Public Sub add_tab(ByVal p As punktstruktur)
        tabs.Add(p)
        ' Redraws at once so the new tab dot appears.
        create_preview(True)
    End Sub

    ''' <summary>
    ''' Nimmt die Vorschau aus dem Anzeigefeld, bevor ein Modus mit der Zeichnung (Nullpunkt,
    ''' Maske) beginnt; das Modell bleibt.
    ''' </summary>
    Public Sub exit_STL()
        mainwindow.Anzeige.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Legt das Modell als Zeichnung an, auf der der Nullpunkt gefangen wird: die Kanten des
    ''' Modells als Rechteck, mit complete jede Dreieckskante in der XY-Ebene.
    ''' </summary>
    Public Sub to_dxf(ByVal complete As Boolean)
        ' Existing drawing items are dropped; the matrix is rebuilt only after all lines have been
        ' added.
        dxf.reset()
        If complete Then
            For Each v As vertex In original
                dxf.add_line(punkt_create(v.p1.x, v.p1.y), punkt_create(v.p2.x, v.p2.y))
                dxf.add_line(punkt_create(v.p2.x, v.p2.y), punkt_create(v.p3.x, v.p3.y))
                dxf.add_line(punkt_create(v.p3.x, v.p3.y), punkt_create(v.p1.x, v.p1.y))
            Next
        Else
            ' A rectangle from the origin to size covers the whole model, because normalisieren
            ' puts the minimum at the origin.
            dxf.create_rectangle(0, 0, 0, 0, size.x, size.y)
        End If
        dxf.create_dxfmatrix()
    End Sub


    ''' <summary>
    ''' Takes the last three space-separated tokens as x, y and z and also trims the caller's
    ''' string. At least four tokens are needed, e.g. "vertex 1 2 3" or "facet normal 0 0 1".
    ''' Shorter lines give the zero point.
    ''' </summary>
    Public Function extrahierekoordinaten(ByRef s As String) As punktstruktur
        s = s.Trim.Replace("  ", " ")
        Dim split() As String = s.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim sup As Integer = split.GetUpperBound(0)
        If sup < 3 Then Return punkt_create(0)
        Return punkt_create(str2s(split(sup - 2)), str2s(split(sup - 1)), str2s(split(sup)), 0)
    End Function

    ''' <summary>
    ''' Bounding box over every corner of every triangle.
    ''' </summary>
    Public Function get_bereich() As minmax
        get_bereich = New minmax
        For Each v As vertex In original
            get_bereich.check(v.p1)
            get_bereich.check(v.p2)
            get_bereich.check(v.p3)
        Next
    End Function

    Public Sub rotate(ByVal rx As Single, ByVal ry As Single, ByVal rz As Single)
        ' The rotation is about mittelpunkt, so rotating the origin gives only the translation
        ' part. Subtracting that part leaves the normal as a rotated direction.
        Dim rm As rotationsmatrix = New rotationsmatrix(rx, ry, rz, mittelpunkt)
        For Each v As vertex In original
            With v
                .p1 = rm.rotate(.p1)
                .p2 = rm.rotate(.p2)
                .p3 = rm.rotate(.p3)
                .n = punkt_minus(rm.rotate(.n), rm.rotate(punkt_create(0, 0, 0)))
            End With
        Next
        ' Moves the rotated mesh back so that its minimum is the origin.
        normalisieren()
    End Sub

    ''' <summary>
    ''' Shifts all corners by the bounding box minimum, orders each triangle's corners by x, and
    ''' scales normals to unit length. Example: x values 5,1,3 become 1,5,3 after the first swap and
    ''' 1,3,5 after the second.
    ''' </summary>
    Public Sub normalisieren()
        Dim bereich As minmax = get_bereich()
        For Each v As vertex In original
            With v
                .p1 = punkt_minus(.p1, bereich.min)
                .p2 = punkt_minus(.p2, bereich.min)
                .p3 = punkt_minus(.p3, bereich.min)
                If .p1.x > .p2.x Then swap(.p1, .p2)
                If .p2.x > .p3.x Then swap(.p2, .p3)
                If .p1.x > .p2.x Then swap(.p1, .p2)

                .n = einheitsvektor(.n)
            End With
        Next
        ' After the shift the maximum equals the extent. The box is recomputed so that mittelpunkt
        ' uses the shifted coordinates.
        size = get_bereich().max
        mittelpunkt = get_bereich().mitte
    End Sub

    ''' <summary>
    ''' Scales each corner per axis and leaves normals untouched. A negative factor mirrors the
    ''' mesh, and normalisieren then moves it back into positive coordinates.
    ''' </summary>
    Public Sub scale(ByVal x As Single, ByVal y As Single, ByVal z As Single)
        Dim vgl As punktstruktur = punkt_create(x, y, z)
        For Each v As vertex In original
            With v
                .p1 = punkt_multiply(.p1, vgl)
                .p2 = punkt_multiply(.p2, vgl)
                .p3 = punkt_multiply(.p3, vgl)
            End With
        Next
        normalisieren()
    End Sub

    ''' <summary>
    ''' Because the minimum z is 0, size.z is the model's thickness.
    ''' </summary>
    Public Function modelldicke() As Single
        Return size.z
    End Function

    Public Sub reset()
        mainwindow.Anzeige.BackgroundImage = Nothing
        original.Clear()
    End Sub

    ''' <summary>
    ''' Clears the model, the milling objects and the drawing before reading, so a rejected file
    ''' leaves an empty model.
    ''' </summary>
    Public Sub import(ByVal dateiname As String)
        modus = progmode.STL_PREVIEW
        reset()
        fräsobjekte.items.Clear()
        dxf.reset()
        arbeitsmodusstarten(am.stl, False)
        Dim neuervertex As New vertex
        Dim r As New read_text(dateiname, encoders.ASCII)
        Dim filesize As Integer = r.length
        Dim facets As Integer = 0
        ' The format is chosen by counting lines that contain "facet normal". More than five means
        ' text; otherwise the file is read as binary.
        While Not r.eof
            If (r.readline.ToLower(EN_US).IndexOf("facet normal") > -1) Then facets += 1
        End While
        ' The counting pass read to the end, so the reader is rewound before parsing.
        r.seek_start()
        If facets > 5 Then
            While Not r.eof
                Dim s As String = r.readline.ToLower(EN_US)
                If s.IndexOf("facet normal") > -1 Then
                    neuervertex.n = extrahierekoordinaten(s)
                End If

                If s.IndexOf("vertex") > -1 Then
                    ' A "vertex" line starts a triangle; the next two lines are taken as its
                    ' second and third corner.
                    neuervertex.p1 = extrahierekoordinaten(s)
                    s = r.readline.ToLower(EN_US)
                    neuervertex.p2 = extrahierekoordinaten(s)
                    s = r.readline.ToLower(EN_US)
                    neuervertex.p3 = extrahierekoordinaten(s)
                    original.Add(neuervertex)
                    ' vertex is a class, so a new instance is needed; reusing one would make every
                    ' list entry the same object.
                    neuervertex = New vertex
                End If
            End While
            r.close()
        Else
            r.close()
            ' Binary layout: an 84-byte header followed by 50 bytes per facet (12 singles plus a
            ' 2-byte attribute). Example: 284 bytes gives (284-84)/50 = 4 facets; any remainder
            ' rejects the file.
            If (filesize - 84) Mod 50 = 0 Then
                Dim count As Integer = (filesize - 84) / 50
                Dim filestreamreader As New System.IO.FileStream(dateiname, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim binreader As New System.IO.BinaryReader(filestreamreader)
                For i As Integer = 1 To 84
                    binreader.ReadByte()
                Next
                ' Each facet is stored as normal, then three corners, then the two attribute
                ' bytes, which are skipped.
                For index As Integer = 0 To count - 1
                    neuervertex.n = read_bin(binreader)
                    neuervertex.p1 = read_bin(binreader)
                    neuervertex.p2 = read_bin(binreader)
                    neuervertex.p3 = read_bin(binreader)
                    binreader.ReadByte()
                    binreader.ReadByte()
                    original.Add(neuervertex)
                    neuervertex = New vertex
                Next
                binreader.Close()
                filestreamreader.Close()
            Else
                hinweisbox("hw_stl_falsch")
                Exit Sub
            End If
        End If
        normalisieren()
        mainwindow.modus_start(progmode.STL_PREVIEW)
    End Sub

    ''' <summary>
    ''' Reads three little-endian singles as x, y, z.
    ''' </summary>
    Public Function read_bin(ByVal br As System.IO.BinaryReader) As punktstruktur
        With read_bin
            .x = br.ReadSingle
            .y = br.ReadSingle
            .z = br.ReadSingle
        End With
    End Function


    Public Function preview_bmp(ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim ag As New arbeitsgang
        ' Takes the larger of the two units-per-pixel ratios so the whole model fits. Example: a
        ' 200×100 model in 640×480 gives 0.3125 against 0.208, so 0.3125.
        ag.previewpräzision = larger(size.x / width, size.y / height)
        ' The preview cutter's diameter is a fiftieth of the model width.
        ag.durchmesser = size.x / 50.0
        ag.bezeichnung = "preview"
        Dim fräser As New stl_fräser(ag)
        Dim bitmap As New stl_bitmap(fräser, ag, 0)
        preview = New stl_vorschau(bitmap)
        Dim rgb_bmp As New rgb_bitmap(bitmap.lx, bitmap.ly)
        For x As Integer = 0 To bitmap.lx - 1
            For y As Integer = 0 To bitmap.ly - 1
                Dim z As Single = bitmap.bmp(x)(y)
                Dim shade As Single = bitmap.bm2(x)(y)
                ' Pixels at height 0 are drawn at full brightness regardless of bm2.
                If z = 0 Then shade = 1
                ' Single.MinValue marks a pixel without surface, which stays white.
                If z > Single.MinValue Then
                    rgb_bmp.set_pixel(x, y, farbton(z, shade))
                Else
                    rgb_bmp.set_pixel(x, y, Color.White)
                End If
            Next
        Next
        Return rgb_bmp.to_bmp
    End Function

    ''' <summary>
    ''' f maps height to 0..1 over the model thickness. Heights or shades outside 0..1 give white.
    ''' Example: z = size.z/2 and shade 1 gives R = 70 + 0.5*65 = 102.5, which CInt rounds to 102.
    ''' </summary>
    Function farbton(ByVal z As Single, ByVal shade As Single) As Color
        Dim f As Single = z / size.z
        If (f > 1) OrElse (f < 0) Then Return Color.White
        If (shade > 1) OrElse (shade < 0) Then Return Color.White
        Return Color.FromArgb(CInt((c1.R + f * CByte((c2.R - c1.R))) * shade), CInt((c1.G + f * CByte((c2.G - c1.G))) * shade), CInt((c1.B + f * CByte((c2.B - c1.B))) * shade))
    End Function

    Public Sub prog(ByVal tiefenbegrenzung As Single, ByVal versenken As Single)
        abbrechen = False
        GC.Collect()
        mainwindow.Anzeige.BackgroundImage = Nothing
        ' Without an enabled operation no file dialog opens and nothing is written.
        If (schruppen.exec = False) AndAlso (schlichten.exec = False) Then Exit Sub
        nagscreen(progs_created)
        If savefiledialog(filter.nc_programm, projekt_verzeichnis, projekt_namensvorschlag, "." & pp.dateiendung) Then
            ' versenken raises the stock top above the model, so cutting starts that far above the
            ' model's highest point.
            gesamthöhe = size.z + versenken
            gcode.t = New writetext(dlg_file_save.FileName, encoders.ASCII)
            gcode.reset()

            ' X and Y start from the main window's nullpunkt (set in STL_ZERO). With Z zero on the
            ' machine table, Z counts from the stock's bottom, gesamthöhe below its top.
            If gcode.setup.nullpunkt_maschinentisch Then gcode.nullpunkt_z = gesamthöhe

            Dim fräser As stl_fräser
            Dim bmp As stl_bitmap
            Dim max_rand As Single = larger(schruppen.kantenradius, schlichten.kantenradius)
            Dim minlevel As Single = 0
            ' Only with a corner radius and no depth limit is the user offered cutting below the
            ' model's bottom, by the larger radius.
            If max_rand > 0 Then
                If tiefenbegrenzung = 0 Then
                    If yesnobox("stl_tieferfräsen") Then minlevel = -max_rand
                End If
            End If
            ' A depth limit sets the lowest level in model z. Example: size.z 30 and
            ' tiefenbegrenzung 10 give minlevel 20.
            If tiefenbegrenzung > 0 Then minlevel = stl.size.z - tiefenbegrenzung

            ' The program header and first tool come from roughing when it is enabled, otherwise
            ' from finishing.
            If schruppen.exec Then
                progstart(schruppen)
            Else
                progstart(schlichten)
            End If

            rohkonturen.Clear()
            progkonturen.Clear()
            If schruppen.exec Then
                ag_info = sprache.translate("schruppen")
                fräser = New stl_fräser(schruppen)
                bmp = New stl_bitmap(fräser, schruppen, minlevel)
                bmp.calc()
                Select Case schruppen.Strategie
                    Case stl_Strategien.stl_strategie.x, stl_Strategien.stl_strategie.y
                        stl.prog_schruppen_x(bmp)
                    Case stl_Strategien.stl_strategie.z
                        stl.prog_schruppen_z(bmp)
                End Select
                g_sicher()
                g00(punkt_create(0))
            End If
            rohkonturen.Clear()
            progkonturen.Clear()


            If schlichten.exec Then
                ag_info = sprache.translate("schlichten")
                ' A tool change is written only when roughing came first; otherwise progstart
                ' already set up the finishing tool.
                If schruppen.exec Then
                    gcode.write_multiline(gcode.parse_werkzeugstring_3d(pp.txt_object, schlichten))
                    gcode.nc_toolchange_3d(schlichten)
                    g_sicher()
                End If
                fräser = New stl_fräser(schlichten)
                bmp = New stl_bitmap(fräser, schlichten, minlevel)
                bmp.calc()
                Select Case schlichten.Strategie
                    Case stl_Strategien.stl_strategie.x, stl_Strategien.stl_strategie.y
                        stl.prog_schlichten_x(bmp)
                    Case stl_Strategien.stl_strategie.z
                        stl.prog_schlichten_z(bmp)
                End Select
                g_sicher()
                g00(punkt_create(0))
            End If
            infobox_close()
            stl.progend()
            gcode.t.close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the start and object blocks, changes the tool, and goes to safe height. The
    ''' simulation is then seeded at the origin at gesamthöhe minus the safety height.
    ''' </summary>
    Public Sub progstart(ByVal arbeitsgang As arbeitsgang)
        gcode.write_multiline(gcode.parse_werkzeugstring_3d(pp.txt_start, arbeitsgang))
        gcode.write_multiline(gcode.parse_werkzeugstring_3d(pp.txt_object, arbeitsgang))
        gcode.nc_toolchange_3d(arbeitsgang)
        g_sicher()
        gcode.sim.Clear()
        gcode.sim_add(0, 0, CSng(gesamthöhe - sicherheitshöhe))
    End Sub

    ''' <summary>
    ''' The end block uses the finishing parameters even when only roughing ran. The simulation
    ''' opens only for a non-empty program that was not cancelled.
    ''' </summary>
    Public Sub progend()
        gcode.write_multiline(gcode.parse_werkzeugstring_3d(pp.txt_end, schlichten))
        If (gcode.fräsprogrammlänge > 0.0F) AndAlso (Not abbrechen) Then
            modus = progmode.SIM
            ' Zooms so the model fills 75 % of the tighter display axis.
            scr.zoom = smaller(mainwindow.Anzeige.Height / stl.size.y * 0.75, mainwindow.Anzeige.Width / stl.size.x * 0.75)
            dialog_vorschau.anzeigen()
        Else
            unblock()
        End If
    End Sub

    Public Sub g_sicher()
        gcode.g00_sicher()
    End Sub

    Public Sub g00(ByVal p As punktstruktur)
        gcode.g00(p)
    End Sub

    Public Sub g01(ByVal p As punktstruktur)
        ' Passes the model point with its depth below the stock top. Example: gesamthöhe 32 and
        ' p.z 30 give 2.
        gcode.g01(p, gesamthöhe - p.z, True)
    End Sub

    Public Sub g01eben(ByVal p As punktstruktur)
        gcode.g01(p, True)
    End Sub

    Public Sub g01z(ByVal z As Single)
        gcode.g01(gesamthöhe - z, True)
    End Sub


    ''' <summary>
    ''' With streng, only non-empty contours with the lowest tagsingle take part. Among the
    ''' candidates, the one whose first-to-last line lies closest to the tool's last position wins.
    ''' Emptied contours (count 0) are skipped, which ends the caller's loop.
    ''' </summary>
    Public Function find_nearest_schlichtkontur_xy(ByVal streng As Boolean) As class_konturen
        find_nearest_schlichtkontur_xy = Nothing
        Dim fz As Single = Single.MaxValue
        If streng Then
            For i As Integer = 0 To rohkonturen.Count - 1
                If rohkonturen(i).count > 0 Then
                    iflower(rohkonturen(i).tagsingle, fz)
                End If
            Next
        End If
        Dim fd As Single = Single.MaxValue
        For i As Integer = 0 To rohkonturen.Count - 1
            With rohkonturen(i)
                If .count > 0 Then
                    If (.tagsingle = fz) OrElse (streng = False) Then
                        If iflower(abstand_punkt_linie(struct_linie.linie_create(.first, .last), gcode.lastline.p), fd) Then
                            find_nearest_schlichtkontur_xy = rohkonturen(i)
                        End If
                    End If
                End If
            End With
        Next
    End Function
    ''' <summary>
    ''' Nearest non-empty slice to the tool's last position, measured with the contour's own
    ''' abstand.
    ''' </summary>
    Public Function find_nearest_progkontur() As class_konturen
        find_nearest_progkontur = Nothing
        Dim fz As Single = Single.MaxValue
        For i As Integer = 0 To progkonturen.Count - 1
            With progkonturen(i)
                If .count > 0 Then
                    If iflower(.abstand(gcode.lastline.p), fz) Then
                        find_nearest_progkontur = progkonturen(i)
                    End If
                End If
            End With
        Next
    End Function


    ''' <summary>
    ''' Steps down by tiefenzustellung and clamps at Minlevel, slicing rohkonturen for each band.
    ''' Example: gesamthöhe 32, step 5, Minlevel 20 gives levels 27, 22, 20, then stops.
    ''' </summary>
    Public Sub prog_schruppen_x(ByVal stl_bitmap As stl_bitmap)
        If stl.abbrechen Then Exit Sub
        Dim pz As Single = gesamthöhe
        Dim i As Integer = 0
        While True
            i += 1
            ud3d("stat_3d_prog_rough", i)
            If abbrechen Then Exit Sub
            Dim nz As Single = limit2(pz - schruppen.tiefenzustellung, stl_bitmap.Minlevel)
            progkonturen.Clear()
            For Each rohkontur As class_konturen In rohkonturen
                rohkontur.extract_z_level(pz, nz, progkonturen, schruppen.Präzision)
            Next
            Dim kontur As class_konturen = find_nearest_progkontur()
            While Not (kontur Is Nothing)
                ' The contour is started near the current position and simplified before
                ' positioning and cutting.
                Dim k2 As class_konturen = kontur.stl_anfahroptimieren(gcode.lastline.p).simplify_xy(stl_bitmap.Präzision)
                stl_bitmap.positionieren(k2.first)
                For j As Integer = 0 To k2.count - 1
                    g01(k2.punkte(j))
                Next
                ' Marks the slice as done so the next search skips it.
                kontur.count = 0
                kontur = find_nearest_progkontur()
            End While
            pz = nz
            If nz = stl_bitmap.Minlevel Then Exit While
        End While
    End Sub

    ''' <summary>
    ''' Works through rohkonturen without depth levels. Progress is reported and cancellation
    ''' checked only when debugtime() returns True.
    ''' </summary>
    Public Sub prog_schlichten_x(ByVal stl_bitmap As stl_bitmap)
        If stl.abbrechen Then Exit Sub
        Dim kontur As class_konturen = find_nearest_schlichtkontur_xy(schlichten.strengereihenfolge)
        Dim i As Integer = 0
        While Not (kontur Is Nothing)
            i += 1
            If debugtime() Then
                ud3d("stat_3d_prog_finish", i)
                If abbrechen Then Exit Sub
            End If
            Dim k2 As class_konturen = kontur.stl_anfahroptimieren(gcode.lastline.p).simplify_xy(stl_bitmap.Präzision)
            stl_bitmap.positionieren(k2.first)
            For j As Integer = 0 To k2.count - 1
                g01(k2.punkte(j))
            Next
            kontur.count = 0
            kontur = find_nearest_schlichtkontur_xy(schlichten.strengereihenfolge)
        End While
    End Sub

    ''' <summary>
    ''' With streng, only contours whose first point has the highest z take part, so finishing runs
    ''' from the top down. The nearest of these to the last tool position is chosen.
    ''' </summary>
    Public Function find_nearest_rohkontur(ByVal streng As Boolean) As class_konturen
        find_nearest_rohkontur = Nothing
        Dim fz As Single = Single.MinValue
        If streng Then
            For i As Integer = 0 To rohkonturen.Count - 1
                If rohkonturen(i).count > 0 Then
                    iflarger(CSng(rohkonturen(i).first.z), fz)
                End If
            Next
        End If
        Dim fd As Single = Single.MaxValue
        For i As Integer = 0 To rohkonturen.Count - 1
            With rohkonturen(i)
                If .count > 0 Then
                    If (.first.z = fz) OrElse (streng = False) Then
                        If iflower(.abstand(gcode.lastline.p), fd) Then
                            find_nearest_rohkontur = rohkonturen(i)
                        End If
                    End If
                End If
            End With
        Next
    End Function

    Public Sub prog_schlichten_z(ByVal bitmap As stl_bitmap)
        If stl.abbrechen Then Exit Sub

        ' Starting 0.001 above the top makes the first band include the top surface.
        Dim o As Single = gesamthöhe + 0.001
        Dim u As Single = gesamthöhe + 0.001
        If arbeitsbereich = e_arbeitsbereich.innen Then
            u = limit2(u - schlichten.Schrittweite, bitmap.Minlevel - 0.001)
            o = u
        End If
        Dim i As Integer = 0
        While True
            i += 1
            If debugtime() Then
                ud3d("stat_3d_prog_extract", i)
                If abbrechen Then Exit Sub
            End If
            bitmap.extract_schlichtlevel(o, u, schlichten.Schrittweite)
            If u < bitmap.Minlevel Then Exit While
            o = u
            ' Clamping at Minlevel - 0.001 makes the last band reach Minlevel and then ends the
            ' loop. Example: 32, step 5, Minlevel 20 gives bands ending at 27.001, 22.001 and
            ' 19.999.
            u = limit2(u - schlichten.Schrittweite, bitmap.Minlevel - 0.001)
        End While
        Dim kontur As class_konturen = find_nearest_rohkontur(schlichten.strengereihenfolge)
        Dim j As Integer = 0
        While Not (kontur Is Nothing)
            j += 1
            If debugtime() Then
                ud3d("stat_3d_prog_finish", j)
                If abbrechen Then Exit Sub
            End If
            ' Contours with ten points or fewer are dropped but still marked as used.
            If kontur.count > 10 Then
                Dim k2 As class_konturen = kontur.stl_anfahroptimieren(gcode.lastline.p).simplify(bitmap.Präzision, 1000000)
                bitmap.positionieren(k2.first)
                For p As Integer = 0 To k2.count - 1
                    g01(k2.punkte(p))
                Next
            End If
            kontur.count = 0
            kontur = find_nearest_rohkontur(schlichten.strengereihenfolge)
        End While
        gcode.ausfahren()
    End Sub

    Public Sub prog_schruppen_z(ByVal bitmap As stl_bitmap)
        If stl.abbrechen Then Exit Sub
        Dim prevlevel As Single = gesamthöhe
        Dim i As Integer = 0
        While True
            i += 1
            ud3d("stat_3d_prog_rough", i)
            If abbrechen Then Exit Sub
            ' The floor's cutter height is Minlevel plus the allowance (bm2), so the last level is there.
            prevlevel = limit2(prevlevel - schruppen.tiefenzustellung, bitmap.Minlevel + bitmap.Aufmass)
            bitmap.extract_schrupplevel(prevlevel, schruppen.Schrittweite)
            ' Roughing ignores the strict order and always takes the nearest contour of the
            ' current level.
            Dim kontur As class_konturen = find_nearest_rohkontur(False)
            While Not (kontur Is Nothing)
                Dim k2 As class_konturen = kontur.stl_anfahroptimieren(gcode.lastline.p).simplify(bitmap.Präzision, 1000000)
                bitmap.positionieren(k2.first)
                For j As Integer = 0 To k2.count - 1
                    g01(k2.punkte(j))
                Next
                kontur.count = 0
                kontur = find_nearest_rohkontur(False)
            End While
            If (prevlevel = bitmap.Minlevel + bitmap.Aufmass) Then Exit While
        End While
        gcode.ausfahren()
    End Sub

End Class
