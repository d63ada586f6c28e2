' Turns the characters of a text object into milling contours and places them as temporary milling
' items. For normal fonts, each glyph is rendered once at tracesize pixels, traced, normalised to
' units of font height and cached in buchstaben. That cache is saved per font and style to an .esd
' file. Engraving fonts instead load ready-made contours and advance widths from a resource.
' textausgeben is the entry point: check_schrift first makes the cache match textobjekt. Then line
' wrapping or circle layout positions each character through kerning and measurestring, and
' schreiben scales, rotates and offsets the glyph before adding it to fräsobjekte.
Imports System.Drawing.Drawing2D

Public Class schriftklasse

#Region "objektvariablen deklaration"

    ''' <summary>
    ''' Glyph cache indexed by character code 0–255 (the Asc value). Contours are in units of font
    ''' height, with y = 1 at the top of the rendered cell. Each entry also carries the traced and
    ''' carved flags and, for engraving fonts, the advance width breite.
    ''' </summary>
    Public buchstaben(255) As schrifttypen.buchstabe

    ''' <summary>
    ''' Baseline of the most recently laid-out line. It starts at 0 and becomes more negative with
    ''' each line, and paint uses it as the lower edge of the text frame.
    ''' </summary>
    Public y_unten As Single
    Public f As Font
    ''' <summary>
    ''' Set whenever a glyph is traced or carved. save_if_changed writes the cache file only while
    ''' this is true.
    ''' </summary>
    Public changed As Boolean

    Public schriftart As String = ""
    Public bold, italic As Boolean

    ''' <summary>
    ''' The 1x1 bitmap exists only to supply measuregraphics, which measures strings in the
    ''' tracesize-pixel font without drawing anything.
    ''' </summary>
    Public dummybitmap As New Bitmap(1, 1, Imaging.PixelFormat.Format24bppRgb)
    Public measuregraphics As Graphics = Graphics.FromImage(dummybitmap)

#End Region

#Region "Textrahmen"

    ''' <summary>
    ''' Both fields are filled by paint in circle mode: the point at basispunkt plus winkel_radius,
    ''' and the drawn handle line starting there.
    ''' </summary>
    Public winkelpunkt As stuct_punkt.punktstruktur
    Public winkellinie As struct_linie.linienstruktur

    ''' <summary>
    ''' Frame edges as set by paint: 0 is left, 1 is right, 2 is bottom (at y_unten) and 3 is top
    ''' (at schrifthöhe).
    ''' </summary>
    Public begrenzung(3) As struct_linie.linienstruktur
    Public begrenzungsmodus As schrifttypen.schriftbegrenzungen = schrifttypen.schriftbegrenzungen.ohne

#End Region

    ''' <summary>
    ''' Starts with an empty cache of 256 glyphs and builds the measuring font at tracesize pixels.
    ''' If the font cannot be created, Arial with the same style is used and invalid is set.
    ''' </summary>
    Public Sub New(ByVal schriftart As String, ByVal bold As Boolean, ByVal italic As Boolean)
        Dim A As FontStyle

        For I As Integer = 0 To 255
            buchstaben(I) = New schrifttypen.buchstabe
        Next

        Me.schriftart = schriftart
        Me.bold = bold
        Me.italic = italic

        ' The style flags are combined by addition, which equals Or here because Regular is zero
        ' and Bold and Italic are separate bits.
        A = FontStyle.Regular
        If bold Then
            A = A + FontStyle.Bold
        End If
        If italic Then
            A = A + FontStyle.Italic
        End If

        invalid = False
        Try
            f = New Font(schriftart, tracesize, A, GraphicsUnit.Pixel)
        Catch ex As Exception
            f = New Font("Arial", tracesize, A, GraphicsUnit.Pixel)
            invalid = True
        End Try
        ' The cache is still empty, so there is nothing to save yet.
        changed = False
    End Sub


    ''' <summary>
    ''' Startschrift des Programms (Arial, wie check_font sie als Ersatz nimmt); check_schrift lädt
    ''' danach die Schrift des Textobjekts.
    ''' </summary>
    Public Sub New()
        Me.New("Arial", False, False)
    End Sub

    ''' <summary>
    ''' Speichert den Zwischenspeicher der Schrift unter filename, wenn er sich geändert hat.
    ''' </summary>
    Public Sub save()
        save_if_changed()
    End Sub

    ''' <summary>
    ''' Pixel size at which glyphs are rendered and measured. Dividing by it turns pixel widths and
    ''' traced coordinates into multiples of the font height; for example, a 900-pixel width becomes
    ''' 0.5625.
    ''' </summary>
    Public Const tracesize = 1600

    Public invalid As Boolean = False

    ''' <summary>
    ''' True while an engraving font from a resource is loaded. In that state widths come from
    ''' breite, nothing is traced, and the system font is not used for measuring.
    ''' </summary>
    Public gravurschrift As Boolean = False

    ''' <summary>
    ''' Returns how far the next character starts after s1, in units of height. It measures s1+s2
    ''' and s2 alone and takes the difference, so pair spacing is included. Example: "AV" measuring
    ''' 2000 px and "V" 1100 px gives (2000-1100)/1600 = 0.5625. Engraving fonts return the stored
    ''' width of s1 and ignore s2. s1 must not be empty.
    ''' </summary>
    Public Function kerning(ByVal s1 As String, ByVal s2 As String) As Single
        Dim s2_breite, s_breite As Single

        If (gravurschrift) Then
            Return buchstaben(Asc(s1.Chars(0))).breite
        End If

        s2_breite = measuregraphics.MeasureString(s2, f).Width
        s_breite = measuregraphics.MeasureString(s1 + s2, f).Width

        Return (s_breite - s2_breite) / tracesize
    End Function

    ''' <summary>
    ''' Width of s at height höhe. For engraving fonts it sums the advance widths of every character
    ''' except the last, then adds the last glyph's real right edge, so trailing spacing is not
    ''' counted. Example: "AB" with A width 0.7 and B right edge 0.6 at höhe 10 gives 13. An empty
    ''' string gives 0.
    ''' </summary>
    Public Function measurestring(ByVal s As String, ByVal höhe As Single) As Single
        Dim length As Single

        If (gravurschrift) Then
            length = 0
            If (s.Length <> 0) Then
                For I As Integer = 0 To s.Length - 2
                    length += buchstaben(Asc(s.Chars(I))).breite * höhe
                Next
                length += gravur_endbreite(Asc(s(s.Length - 1))) * höhe
            End If
            Return length
        Else
            Return measuregraphics.MeasureString(s, f).Width / tracesize * höhe
        End If
    End Function

    ''' <summary>
    ''' Right edge of glyph b: the largest x across all of its contours.
    ''' </summary>
    Public Function gravur_endbreite(ByVal b As Byte) As Single
        Dim mm As New minmax

        For I As Integer = 0 To buchstaben(b).konturen.Count - 1
            mm.check(buchstaben(b).konturen(I).kontur)
        Next I
        Return mm.max.x
    End Function

    ''' <summary>
    ''' Rebuilds the temporary milling items for textobjekt. When zerlegen is true, the new items
    ''' are not tagged with the text object's id. The order matters: check_schrift has to run before
    ''' any measuring so the cache matches the font. n records where the new items start, so the
    ''' ausschnitt step only touches this output. Painting stays suppressed until the end.
    ''' </summary>
    Public Sub textausgeben(ByVal zerlegen As Boolean)
        Dim n As Integer
        Dim s As String
        Dim zeilestring As String
        Dim i2 As Integer
        Dim mm As minmax
        Dim maxWerk As Single
        Dim faktor As Single = 1

        updating = True

        check_schrift()

        ' Engraving fonts use 1.5 times the configured line spacing.
        If (gravurschrift) Then
            faktor = 1.5
        End If

        fräsobjekte.delete_temporary()

        n = fräsobjekte.items.Count
        y_unten = 0

        scr.suppress_paint = True

        ' Line feeds are removed so that a CR alone marks a forced break.
        s = textobjekt.text.Replace(vbLf, "")

        If textobjekt.ausrichtung = schrifttypen.textausrichtung.kreis Then
            kreistext(s, 0, textobjekt.schrifthöhe, textobjekt.gravurtiefe, zerlegen)
        Else
            zeilestring = ""
            For I As Integer = 0 To s.Length - 1
                zeilestring &= s(I)
                If s(I) <> " " Then
                    If s(I) <> vbCr AndAlso I <> s.Length - 1 Then Continue For
                End If
                If measurestring(zeilestring, textobjekt.schrifthöhe) > textobjekt.zeilenbreite Then
                    Debug.Print("larger")
                    zeilestring = zeilestring.Trim
                    i2 = zeilestring.LastIndexOf(" ")
                    If i2 > -1 Then
                        I -= zeilestring.Length - i2
                        zeilestring = zeilestring.Substring(0, i2 + 1).Trim
                    End If
                    ' Wrapped lines pass no_block 0, so block alignment stretches them. Lines
                    ' ended by a CR or by the end of the text pass 1 and are not stretched.
                    schreibe_linie(zeilestring, y_unten, textobjekt.schrifthöhe, textobjekt.gravurtiefe, 0, zerlegen)
                    y_unten -= textobjekt.schrifthöhe * textobjekt.zeilenabstand / 100 * faktor
                    zeilestring = ""
                Else
                    ' The CR stays in zeilestring but is removed by the Trim in schreibe_linie. If
                    ' the CR is also the last character, the following check writes an additional
                    ' empty line.
                    If s(I) = vbCr Then
                        schreibe_linie(zeilestring, y_unten, textobjekt.schrifthöhe, textobjekt.gravurtiefe, 1, zerlegen)
                        y_unten -= textobjekt.schrifthöhe * textobjekt.zeilenabstand / 100 * faktor
                        zeilestring = ""
                    End If

                    If I = s.Length - 1 Then
                        schreibe_linie(zeilestring, y_unten, textobjekt.schrifthöhe, textobjekt.gravurtiefe, 1, zerlegen)
                    End If
                End If
            Next I
        End If

        ' Cut-out style: a rectangle around the offsets of all temporary items, enlarged by three
        ' tool diameters (a diameter of 2 gives a margin of 6), is added as a hole. The new part
        ' contours become its islands, and the holes get clearing (räumen) before being
        ' recalculated.
        If textobjekt.stil = schrifttypen.schriftstil.ausschnitt Then
            If textobjekt.ausrichtung <> schrifttypen.textausrichtung.kreis Then
                mm = New minmax

                For I As Integer = 0 To fräsobjekte.items.Count - 1
                    If fräsobjekte.items(I).temporary Then
                        mm.check(fräsobjekte.items(I).offset)
                    End If
                Next

                maxWerk = tools.g(enumerationen.te.durchmesser, -1) * 3

                ' Five points close the rectangle, with the last point repeating the first.
                ' new_fräsobjekt then turns the collected points into the frame item.
                tk.add(stuct_punkt.punkt_create(mm.min.x - maxWerk, mm.min.y - maxWerk, 0, 0), True)
                tk.add(stuct_punkt.punkt_create(mm.min.x - maxWerk, mm.max.y + maxWerk, 0, 0), True)
                tk.add(stuct_punkt.punkt_create(mm.max.x + maxWerk, mm.max.y + maxWerk, 0, 0), True)
                tk.add(stuct_punkt.punkt_create(mm.max.x + maxWerk, mm.min.y - maxWerk, 0, 0), True)
                tk.add(stuct_punkt.punkt_create(mm.min.x - maxWerk, mm.min.y - maxWerk, 0, 0), True)
                fräsobjekte.new_fräsobjekt(enumerationen.kt.loch, 0)

                If Not zerlegen Then
                    fräsobjekte.items(fräsobjekte.items.Count - 1).textobjekt = textobjekt.id
                End If

                fräsobjekte.items(fräsobjekte.items.Count - 1).tiefe = textobjekt.gravurtiefe

                ' The upper bound Count-2 leaves out the frame itself, which is the last item.
                For I As Integer = n To fräsobjekte.items.Count - 2
                    If fräsobjekte.items(I).typ = enumerationen.kt.teil Then
                        fräsobjekte.items(I).is_insel_of = fräsobjekte.items.Count - 1
                        fräsobjekte.items(fräsobjekte.items.Count - 1).inseln.Add(I)
                        fräsobjekte.items(fräsobjekte.items.Count - 1).temporary = 1
                        fräsobjekte.items(fräsobjekte.items.Count - 1).selected = 0
                    End If

                    If fräsobjekte.items(I).typ = enumerationen.kt.loch Then
                        fräsobjekte.items(I).räumen = 1
                        fräsobjekte.items(I).neuberechnen(1, 1, 1)
                    End If
                Next
                fräsobjekte.items(fräsobjekte.items.Count - 1).räumen = 1
                fräsobjekte.items(fräsobjekte.items.Count - 1).neuberechnen(1, 1, 1)
            End If
        End If

        scr.suppress_paint = False
        updating = False
        infobox_close()
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Places the text clockwise around a circle centred at the origin; schreiben adds basispunkt
    ''' later. The radius is the length of winkel_radius and the start angle is its direction. Each
    ''' character is rotated by the current angle minus 90 degrees, so its baseline lies along the
    ''' tangent. Every character is shifted left by half the width of the first one, which centres
    ''' that first character on the start direction.
    ''' </summary>
    Private Sub kreistext(ByVal text As String, ByVal y As Single, ByVal höhe As Single, ByVal frästiefe As Single, ByVal zerlegen As Boolean)
        Dim umfang As Single
        Dim x_versatz As Single
        Dim radius As Single
        Dim win_ges As Single
        Dim w_rm As stuct_punkt.rotationsmatrix
        Dim zeichen As Byte

        If text = "" Then Exit Sub

        radius = abstand_2d(stuct_punkt.punkt_create(0, 0, 0, 0), textobjekt.winkel_radius)
        umfang = 2 * radius * 3.1415927F
        win_ges = linienwinkel(stuct_punkt.punkt_create(0, 0, 0, 0), textobjekt.winkel_radius)
        x_versatz = measurestring(text.Chars(0), höhe) / 2

        For I As Integer = 0 To text.Length - 1
            zeichen = Asc(text.Chars(I))
            w_rm = New stuct_punkt.rotationsmatrix(win_ges - 90, stuct_punkt.punkt_create(0, 0, 0, 0))
            schreiben(zeichen, stuct_punkt.punkt_create(-x_versatz, radius + y, 0, 0), höhe, frästiefe, w_rm, zerlegen)
            If I < text.Length - 1 Then
                ' Converts the advance from length to degrees. Example: radius 50 gives a
                ' circumference of 314.16, and an advance of 0.6 at höhe 10 turns by 6/314.16*360
                ' ≈ 6.88 degrees.
                win_ges -= kerning(text.Chars(I), text.Chars(I + 1)) * höhe / umfang * 360
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one trimmed line with its baseline at y. Centred text starts half the leftover width
    ''' in; right-aligned text starts the full leftover width in. Block alignment spreads the
    ''' leftover over the Length-1 gaps unless no_block is set; for example, a width of 100, text of
    ''' 88 and 7 characters give 2 per gap. Left alignment keeps x at 0.
    ''' </summary>
    Private Sub schreibe_linie(ByVal text As String, ByVal y As Single, ByVal höhe As Single, ByVal frästiefe As Single, ByVal no_block As Boolean, ByVal zerlegen As Boolean)
        Dim x As Single
        Dim ldelta As Single
        Dim zeichen As Byte

        x = 0 : ldelta = 0

        text = text.Trim()

        Select Case textobjekt.ausrichtung
            Case schrifttypen.textausrichtung.zentriert
                x = (textobjekt.zeilenbreite - measurestring(text, höhe)) / 2
            Case schrifttypen.textausrichtung.rechts
                x = textobjekt.zeilenbreite - measurestring(text, höhe)
            Case schrifttypen.textausrichtung.block
                If Not no_block Then
                    ldelta = (textobjekt.zeilenbreite - measurestring(text, höhe)) / (text.Length - 1)
                End If
        End Select

        For I As Integer = 0 To text.Length - 1
            zeichen = Asc(text.Chars(I))
            If textobjekt.kontur.count > 1 Then
                ' Along a contour the character stands at length x of it, turned to that segment
                ' (past the ends the line runs on straight). schreiben adds basispunkt, the
                ' contour's first point, after turning.
                Dim ip As class_konturen.interpolationsstruct = textobjekt.kontur.interpolieren(Math.Min(x, textobjekt.kontur.länge * 0.9999F))
                Dim p1 As stuct_punkt.punktstruktur = textobjekt.kontur.punkte(ip.index), p2 As stuct_punkt.punktstruktur = textobjekt.kontur.punkte(ip.index + 1)
                Dim a As stuct_punkt.punktstruktur = punkt_minus(punkt_interpolate_position(p1, p2, x - ip.position), textobjekt.basispunkt)
                schreiben(zeichen, punkt_plus(a, 0, y, 0), höhe, frästiefe, New stuct_punkt.rotationsmatrix(linienwinkel(p1, p2), a), zerlegen)
            Else
                schreiben(zeichen, stuct_punkt.punkt_create(x, y, 0, 0), höhe, frästiefe, Nothing, zerlegen)
            End If
            ' The advance plus the block gap is added only between characters, so the last
            ' character adds nothing.
            If I < text.Length - 1 Then
                x += kerning(text.Chars(I), text.Chars(I + 1)) * höhe + ldelta
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one character as milling items. For normal fonts the glyph is traced on first use, and
    ''' also carved when the style is vcarve. Each contour that fits the style is scaled by höhe,
    ''' shifted to pos, rotated by rm if given, and offset by basispunkt. Codes above 255 are
    ''' ignored.
    ''' </summary>
    Public Sub schreiben(ByVal ascii As Integer, ByVal pos As stuct_punkt.punktstruktur, ByVal höhe As Single, ByVal frästiefe As Single, ByVal rm As stuct_punkt.rotationsmatrix, ByVal zerlegen As Boolean)
        Dim kp As stuct_punkt.punktstruktur
        Dim n, i, i2 As Integer
        Dim c As class_items

        If ascii > 255 Then Exit Sub

        n = fräsobjekte.items.Count

        If Not gravurschrift Then
            If Not buchstaben(ascii).umgewandelt Then
                font_trace(ascii)
            End If
            If Not buchstaben(ascii).carve_umgewandelt Then
                If textobjekt.stil = schrifttypen.schriftstil.vcarve Then
                    font_carve(ascii)
                End If
            End If
        End If

        For Each k As schrifttypen.schriftkontur In buchstaben(ascii).konturen
            ' And binds tighter than Or, so the condition skips vcarve contours outside vcarve
            ' style and all other contours inside it.
            If k.typ = enumerationen.kt.vcarve And textobjekt.stil <> schrifttypen.schriftstil.vcarve _
                Or k.typ <> enumerationen.kt.vcarve And textobjekt.stil = schrifttypen.schriftstil.vcarve Then
                Continue For
            End If

            c = New class_items
            With c
                For I = 0 To k.kontur.count - 1
                    kp = k.kontur.punkte(I)
                    ' Italic engraving fonts are slanted by shifting x by 0.2 times y before
                    ' scaling, so the top of a glyph (y = 1) leans 0.2 heights to the right.
                    If textobjekt.is_italic And gravurschrift Then
                        kp.x = (kp.x + kp.y * 0.2) * höhe + pos.x
                    Else
                        kp.x = kp.x * höhe + pos.x
                    End If
                    kp.y = kp.y * höhe + pos.y
                    kp.r = kp.r * höhe

                    If Not rm Is Nothing Then
                        kp = rm.rotate(kp)
                    End If

                    kp = punkt_plus(kp, textobjekt.basispunkt)

                    ' Points closer than 0.02 to the previously kept point are dropped.
                    If .original.count = 0 OrElse abstand_2d(kp, .original.last) > 0.02 Then
                        .original.add(kp, False)
                    End If
                Next

                .typ = k.typ

                ' Traced fonts take their types from the style. Engraving style turns every
                ' contour into an engraving line, while the outside and cut-out styles swap holes
                ' and parts, which reverses the cutting side.
                If Not gravurschrift Then
                    Select Case textobjekt.stil
                        Case schrifttypen.schriftstil.gravur
                            .typ = enumerationen.kt.gravur
                        Case schrifttypen.schriftstil.aussen, schrifttypen.schriftstil.ausschnitt
                            Select Case k.typ
                                Case enumerationen.kt.loch : .typ = enumerationen.kt.teil
                                Case enumerationen.kt.teil : .typ = enumerationen.kt.loch
                            End Select
                    End Select
                    If .typ = enumerationen.kt.loch OrElse .typ = enumerationen.kt.teil Then
                        ' For holes and parts, the last collected point is dropped from the
                        ' contour.
                        .original.count -= 1
                    End If
                End If

                .name = .typ.ToString
                .werkzeug = tools.aktuelleswerkzeug
                .tiefe = frästiefe
                .reihenfolge = 100000000
                .gravuroffsetrichtung = 0
                .temporary = 1
                .selected = False

                .is_insel_of = -1

                .neuberechnen(1, 1, 0)

                If Not zerlegen Then
                    .textobjekt = textobjekt.id
                End If
            End With
            fräsobjekte.items.Add(c)
        Next

        ' Part style: holes get clearing, and each part inside another contour of the same
        ' character becomes that contour's island. Only items from n onward are compared, so
        ' islands never cross characters.
        For I = n To fräsobjekte.items.Count - 1
            With fräsobjekte.items(I)
                If textobjekt.stil = schrifttypen.schriftstil.teil Then
                    If .typ = enumerationen.kt.loch Then
                        .räumen = 1
                    End If

                    If .typ = enumerationen.kt.teil Then
                        For I2 = n To fräsobjekte.items.Count - 1
                            If I = I2 Then Continue For

                            If fräsobjekte.items(I2).is_kontur_inside(fräsobjekte.items(I).original) Then
                                fräsobjekte.items(I).is_insel_of = I2
                                fräsobjekte.items(I2).inseln.Add(I)
                            End If
                        Next
                    End If
                End If
            End With
        Next

        If textobjekt.stil = schrifttypen.schriftstil.teil Then
            'Inseln neuberechnen
            For i2 = n To fräsobjekte.items.Count - 1
                fräsobjekte.items(i2).neuberechnen(1, 1, 1)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Cache file layout: the marker 7619, then for each of the 256 codes the traced flag, the
    ''' carved flag, the contour count, and each contour's type followed by its points.
    ''' open(readfile, …) reads exactly this order, so both have to change together.
    ''' </summary>
    Public Sub save(ByVal dateiname As String)
        Dim w As New writefile(dateiname)

        w.io(7619)

        For I As Integer = 0 To 255
            With buchstaben(I)
                w.io(.umgewandelt)
                w.io(.carve_umgewandelt)
                w.io(.konturen.Count)

                For I2 As Integer = 0 To .konturen.Count - 1
                    w.io(.konturen(I2).typ)
                    .konturen(I2).kontur.write(w)
                Next
            End With
        Next
        w.close()
    End Sub

    ''' <summary>
    ''' Loads the cache for the current font and style if its file exists; otherwise the cache is
    ''' left as it is.
    ''' </summary>
    Public Sub open()
        If Dir(filename) = "" Then
            Exit Sub
        End If
        Me.open(New readfile(filename), textobjekt.schriftart, textobjekt.is_bold, textobjekt.is_italic)
    End Sub

    ''' <summary>
    ''' Rebuilds the measuring font, with Arial as the fallback, then replaces all 256 glyphs from
    ''' the stream once the 7619 marker is accepted.
    ''' </summary>
    Public Sub open(ByVal sr As readfile, ByVal schriftart As String, ByVal bold As Boolean, ByVal italic As Boolean)
        Dim A As FontStyle
        Dim e As Exception
        Dim k As schrifttypen.schriftkontur

        Me.schriftart = schriftart
        Me.bold = bold
        Me.italic = italic

        A = FontStyle.Regular
        If textobjekt.is_bold Then
            A += FontStyle.Bold
        End If
        If textobjekt.is_italic Then
            A += FontStyle.Italic
        End If

        Try
            f = New Font(schriftart, tracesize, A, GraphicsUnit.Pixel)
        Catch e
            f = New Font("Arial", tracesize, A, GraphicsUnit.Pixel)
        End Try
        changed = False

        If Not versioncheck(sr, 7619, False) Then
            Exit Sub
        End If

        For I As Integer = 0 To 255
            buchstaben(I) = New schrifttypen.buchstabe

            With buchstaben(I)
                sr.io(.umgewandelt)
                sr.io(.carve_umgewandelt)
                ' The contour count is read once, as the For loop's upper bound, before its
                ' contours are read.
                For I2 As Integer = 0 To sr.readint32 - 1
                    k = New schrifttypen.schriftkontur
                    k.typ = sr.readint32
                    k.kontur.read(sr)
                    .konturen.Add(k)
                Next
            End With
        Next
        sr.close()
    End Sub

    ''' <summary>
    ''' Draws the layout guides, and only in text mode. Circle layout shows a cross at the centre,
    ''' the circle and the angle handle. Other layouts show a dashed frame as wide as zeilenbreite,
    ''' from the lowest baseline up to one font height above the base point.
    ''' </summary>
    Public Sub paint(ByVal g As graphics)
        Dim p As Pen
        Dim t As class_textobjekt

        If arbeitsmodus <> am.text Then Exit Sub

        p = New Pen(Color.Crimson, 2)
        p.DashStyle = DashStyle.Dash
        t = textobjekt

        If t.ausrichtung = schrifttypen.textausrichtung.kreis Then
            Call drawkreuz(g, p, t.basispunkt, 20)
            Call drawloch_zoomed(g, p, t.basispunkt, vektorlänge(t.winkel_radius))

            winkelpunkt = punkt_plus(t.basispunkt, t.winkel_radius)
            winkellinie = linie_erweitern(linie_create(t.basispunkt, winkelpunkt), t.schrifthöhe)
            ' Moving p1 to the circle point makes the handle start on the circle.
            winkellinie.p1 = winkelpunkt
            Call drawline(g, p, winkellinie)

            p.Dispose()
            Exit Sub
        End If

        With t
            Dim p1 As stuct_punkt.punktstruktur = punkt_create(.basispunkt.x, .basispunkt.y + y_unten, 0, 0)
            Dim p2 As stuct_punkt.punktstruktur = punkt_create(.basispunkt.x + .zeilenbreite, .basispunkt.y + .schrifthöhe, 0, 0)

            drawrectangle(g, p, p1, p2)
            begrenzung(0) = linie_create(p1, punkt_create(p1.x, p2.y, 0, 0))
            begrenzung(1) = linie_create(p2, punkt_create(p2.x, p1.y, 0, 0))
            begrenzung(2) = linie_create(p1, punkt_create(p2.x, p1.y, 0, 0))
            begrenzung(3) = linie_create(p2, punkt_create(p1.x, p2.y, 0, 0))
        End With
        p.Dispose()
    End Sub


    ''' <summary>
    ''' The cache file name is built from the font name plus "_bold" and/or "_italic", so each style
    ''' combination has its own .esd file.
    ''' </summary>
    Public Function filename() As String
        filename = dir_schriften & schriftart & bool2str(bold, "_bold", "") & bool2str(italic, "_italic", "") & ".esd"
    End Function

    Public Sub save_if_changed()
        If changed Then
            Call save(filename)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the cache already matches textobjekt. The old cache is saved before the
    ''' fields change, because filename is built from those fields and would otherwise point to the
    ''' new font. Engraving fonts load from a resource named after the font with spaces replaced by
    ''' underscores, and they force engraving style.
    ''' </summary>
    Public Sub check_schrift()
        If schriftart = textobjekt.schriftart AndAlso bold = textobjekt.is_bold AndAlso italic = textobjekt.is_italic Then
            Exit Sub
        End If

        Call save_if_changed()

        schriftart = textobjekt.schriftart
        bold = textobjekt.is_bold
        italic = textobjekt.is_italic

        If schriftart.Contains("Calleza Gravur") Then
            gravurschrift = True
            textobjekt.stil = schrifttypen.schriftstil.gravur
            dialog_text.show_textstilbuttons(True)
            open_gravurschrift(New readfile(get_resource(schriftart.Replace(" ", "_"))))
        Else
            gravurschrift = False
            If Dir(filename) <> "" Then
                schrift.open(New readfile(filename), textobjekt.schriftart, textobjekt.is_bold, textobjekt.is_italic)
            Else
                schrift = New schriftklasse(textobjekt.schriftart, textobjekt.is_bold, textobjekt.is_italic)
            End If

            min_me(textobjekt.schrifthöhe, tools.g(enumerationen.te.durchmesser, -1) * 20)

            dialog_text.update_steuerelemente()
            dialog_text.show_textstilbuttons(False)
        End If
    End Sub

    ''' <summary>
    ''' Builds vcarve contours from every glyph contour with more than three points. The contours
    ''' are scaled by 100 for the carving and back by 0.01 afterwards, so (0.5, 0.8) is carved as
    ''' (50, 80). The results are added alongside the traced contours.
    ''' </summary>
    Public Sub font_carve(ByVal ascii As Integer, Optional message As String = "font_trace")
        Dim v As vcarve
        Dim kn As class_konturen
        Dim sk As schrifttypen.schriftkontur

        infobox(message, strlist(f.Name & bool2str(f.Bold, " / fett", "") & bool2str(f.Italic, " / kursiv", ""), Chr(ascii), ""))

        v = New vcarve

        For Each s As schrifttypen.schriftkontur In buchstaben(ascii).konturen
            If s.kontur.count > 3 Then
                kn = s.kontur.copy
                kn.mirror_scale(stuct_punkt.punkt_create(0), 100, 100)
                v.add_kontur(kn, s.typ)
            End If
        Next

        v.start_vcarve()

        For Each k As class_konturen In v.items
            sk = New schrifttypen.schriftkontur
            k.mirror_scale(stuct_punkt.punkt_create(0), 0.01, 0.01)
            sk.kontur = k
            sk.typ = enumerationen.kt.vcarve
            buchstaben(ascii).konturen.Add(sk)
        Next

        buchstaben(ascii).carve_umgewandelt = True
        changed = True
    End Sub

    ''' <summary>
    ''' Renders the character in black on white, in a bitmap 1.5 times as wide as it measures, then
    ''' traces the pixel boundaries into contours. Each contour is simplified, straightened, made
    ''' clockwise and normalised. Contours that are left with one point or fewer are dropped.
    ''' </summary>
    Public Sub font_trace(ByVal ascii As Integer, Optional message As String = "font_trace")
        Dim rp As List(Of stuct_punkt.punktstruktur)
        Dim k As List(Of class_konturen)
        Dim sf As SizeF
        Dim mm As minmax
        Dim zaehler_schwarz, zaehler_weiss As Integer
        Dim b As bytebitmap
        Dim gb As Bitmap
        Dim g As Graphics
        Dim sk As schrifttypen.schriftkontur


        infobox(message, strlist(f.Name & bool2str(f.Bold, " / fett", "") & bool2str(f.Italic, " / kursiv", ""), Chr(ascii), ""))

        sf = measuregraphics.MeasureString(Chr(ascii), f)

        gb = New Bitmap(CInt(sf.Width * 1.5), CInt(sf.Height), Imaging.PixelFormat.Format24bppRgb)
        g = Graphics.FromImage(gb)
        g.FillRectangle(Brushes.White, 0, 0, gb.Width, gb.Height)
        g.DrawString(Chr(ascii), f, Brushes.Black, 0, 0)
        g.Dispose()

        b = New bytebitmap(gb, False)
        rp = b.get_räumrandpixelliste()
        k = b.trace(rp, 0)

        For Each kn As class_konturen In k
            mm = New minmax(kn)
            zaehler_schwarz = 0 : zaehler_weiss = 0
            For I As Integer = 0 To kn.count - 1
                ' Pixels just below the contour's lowest 10 rows are counted. If they are mostly
                ' white, the contour becomes a hole; otherwise it is a part.
                If kn.punkte(I).y > mm.max.y - 10 Then
                    Select Case b.bmp(kn.punkte(I).x)(kn.punkte(I).y + 1)
                        Case 0 : zaehler_schwarz += 1
                        Case 255 : zaehler_weiss += 1
                    End Select
                End If
            Next

            kn = kn.simplify(1, 1000000)

            If kn.count > 1 Then
                kn.geradebiegen(2)

                If kn.uhrzeigersinn = False Then
                    kn = kn.umdrehen
                End If

                For I As Integer = 0 To kn.count - 1
                    ' Pixel coordinates become height units with y pointing up: pixel (800, 1200)
                    ' becomes (0.5, 1 - 0.75) = (0.5, 0.25).
                    kn.punkte(I).x /= tracesize
                    kn.punkte(I).y /= -tracesize
                    kn.punkte(I).y += 1
                Next

                sk = New schrifttypen.schriftkontur
                sk.kontur = kn
                If zaehler_schwarz < zaehler_weiss Then
                    sk.typ = enumerationen.kt.loch
                Else
                    sk.typ = enumerationen.kt.teil
                End If
                buchstaben(ascii).konturen.Add(sk)
            End If
        Next

        buchstaben(ascii).umgewandelt = True
        changed = True
        gb.Dispose()
    End Sub

    ''' <summary>
    ''' Builds an engraving font from the current milling items, which are laid out in a 16x16 grid
    ''' of 100-unit cells. The first point of an item picks its cell: column floor(x/100), row 15 -
    ''' floor(y/100), code row*16 + column. So (250, 1420) gives column 2, row 1 and code 18. Items
    ''' outside the grid are skipped.
    ''' </summary>
    Public Sub matriximport()
        Dim i As Integer
        Dim e As Single
        Dim m As Single
        Dim mm As minmax
        Dim mm_buchstabe As minmax
        Dim sk As schrifttypen.schriftkontur

        changed = True

        For I = 0 To 255
            buchstaben(I) = New schrifttypen.buchstabe
        Next

        For Each k As class_items In fräsobjekte.items
            Dim s As stuct_punkt.punktstruktur = k.original.first
            Dim x As Integer = floor(s.x / 100)
            Dim y As Integer = 15 - floor(s.y / 100)

            i = y * 16 + x

            If x < 0 OrElse x > 15 OrElse y < 0 OrElse y > 15 Then
                Continue For
            End If

            Debug.Print(x & " " & y & " " & Chr(i))

            k.original.shift(stuct_punkt.punkt_create(-x * 100, -floor(s.y / 100) * 100, 0, 0))

            sk = New schrifttypen.schriftkontur
            sk.kontur = k.original
            sk.typ = k.typ
            buchstaben(i).konturen.Add(sk)
        Next

        'Anschließend: Kontur durchgehen und Grundline suchen, laufend nullieren.

        'Breite bestimmen

        mm = New minmax
        ' The glyph "A" sets the scale: every glyph is shifted by A's lowest y and scaled by 1/A's
        ' height, so A spans 0 to 1.
        For Each k As schrifttypen.schriftkontur In buchstaben(Asc("A")).konturen
            mm.check(k.kontur)
        Next
        e = mm.min.y
        m = mm.Delta.y

        For J As Integer = 0 To 255
            mm_buchstabe = New minmax
            For I = 0 To buchstaben(J).konturen.Count - 1
                buchstaben(J).konturen(I).kontur.shift_scalexy(stuct_punkt.punkt_create(0, -e, 0, 0), 1 / m)
                mm_buchstabe.check(buchstaben(J).konturen(I).kontur)
            Next
            ' The advance width is the glyph's right edge plus 0.2; glyphs without contours get
            ' 0.5.
            If buchstaben(J).konturen.Count = 0 Then
                buchstaben(J).breite = 0.5
            Else
                buchstaben(J).breite = mm_buchstabe.max.x + 0.2
            End If
        Next

        save_gravurschrift(New writefile("j:\Calleza Gravur 5.esd"))
    End Sub

#Region "gravurschrift"
    ''' <summary>
    ''' Reads the engraving layout: for each of the 256 codes, the width, the contour count, and
    ''' then the contours. There is no marker and there are no flags. The parameter f hides the Font
    ''' field f inside this method.
    ''' </summary>
    Public Sub open_gravurschrift(ByVal f As readfile)
        Dim k As schrifttypen.schriftkontur

        For I As Integer = 0 To 255
            buchstaben(I) = New schrifttypen.buchstabe

            f.io(buchstaben(I).breite)

            For I2 As Integer = 0 To f.readint32 - 1
                k = New schrifttypen.schriftkontur
                k.typ = f.readint32
                k.kontur.read(f)
                buchstaben(I).konturen.Add(k)
            Next
        Next
        f.close()
    End Sub

    ''' <summary>
    ''' Writes the layout that open_gravurschrift reads back, in the same order.
    ''' </summary>
    Public Sub save_gravurschrift(ByVal f As writefile)
        For I As Integer = 0 To 255
            f.io(buchstaben(I).breite)
            f.io(buchstaben(I).konturen.Count)

            For I2 As Integer = 0 To buchstaben(I).konturen.Count - 1
                f.io(buchstaben(I).konturen(I2).typ)
                buchstaben(I).konturen(I2).kontur.write(f)
            Next
        Next
        f.close()
    End Sub

#End Region
End Class
