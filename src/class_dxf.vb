''' <summary>
''' Turns DXF, HPGL and SVG text into one flat geometry store: the lines array of segments counted
''' by z_lines, plus ellipsen records for circles and arcs whose outlines are also stored as
''' segments. Each importer feeds add_line, either directly or through the arc, polyline and spline
''' builders, and add_line stamps every segment with the current object number, block and layer. DXF
''' fields are read relative to the shared startzeile cursor, which must be set before tag, text_tag
''' or a builder runs. Afterwards normieren shifts the new geometry to the origin, drops duplicates
''' and rebuilds the matrices that the nearest-point, selection and editing routines use.
''' </summary>
Public Class class_dxf

    ''' <summary>
    ''' Stack of per-tag transform lists used by extract: add_transforms pushes one entry for every
    ''' tag, and extract pops it again unless the tag opened a g group, whose entry stays until its
    ''' /g.
    ''' </summary>
    Public groups As New List(Of c_transformations)
    ''' <summary>
    ''' Block names from DXF BLOCK sections and INSERT references; a name's position here is the
    ''' block number stored in lines and ellipses.
    ''' </summary>
    Public blocks As New List(Of String)
    ''' <summary>
    ''' Block number that add_line and the ellipse builders stamp on new geometry; -1 while outside
    ''' a BLOCK section, which is also the only case in which arc duplicates are checked.
    ''' </summary>
    Public current_block As Integer = -1
    ''' <summary>
    ''' INSERT references collected during a DXF import; add_inserts copies the referenced block
    ''' geometry once per entry after all entities are read.
    ''' </summary>
    Public inserts As New List(Of insertstruct)

    Public Const minkreispunktzahl As Integer = 40
    ''' <summary>
    ''' Object number forced on new lines while extract runs; at -1 add_line falls back to
    ''' objekte.Count instead.
    ''' </summary>
    Public objektnummer As Integer = -1
    ''' <summary>
    ''' Line index ranges of finished objects, recorded by objektende; its count doubles as the
    ''' number the next DXF or HPGL object's lines receive.
    ''' </summary>
    Public objekte As New List(Of objektstruct)

    ''' <summary>
    ''' Segment store with room for 5001 entries; only indices below z_lines are valid, and add_line
    ''' grows it by 5000 whenever fewer than two spare slots remain.
    ''' </summary>
    Public lines(5000) As linienstruktur
    ''' <summary>
    ''' Number of valid segments; cutting it back is how lines are discarded, as in
    ''' check_double_polylines and the compaction loops.
    ''' </summary>
    Public z_lines As Integer

    ''' <summary>
    ''' Cleared by reset; when set at the end of an import the user gets the hw_zeichnung hint.
    ''' </summary>
    Public problemdxf As Boolean = False
    ''' <summary>
    ''' Width and height of the whole drawing after normieren; check_dublicates divides midpoints by
    ''' it to find grid cells, and read and write keep it with the file.
    ''' </summary>
    Public abmessungen As punktstruktur
    ''' <summary>
    ''' Working copy of the file being imported, one trimmed, upper-cased line per entry; for DXF,
    ''' group codes and values alternate, and the list is emptied once parsing ends.
    ''' </summary>
    Public dxf_file As New List(Of String)

    ''' <summary>
    ''' Circle, arc and ellipse records kept beside their segment outlines, used for arc drawing,
    ''' centre snapping and duplicate checks.
    ''' </summary>
    Public ellipsen As New List(Of class_ellipse)
    ''' <summary>
    ''' Signatures of polylines already imported, compared by check_double_polylines so a repeated
    ''' polyline is dropped.
    ''' </summary>
    Public polylinesignaturen As New List(Of Double)
    ''' <summary>
    ''' Both matrices are rebuilt by create_dxfmatrix; matrix answers the nearest-line queries, so
    ''' it must be rebuilt whenever line positions change.
    ''' </summary>
    Public schnittlinienmatrix As New class_schnittlinienmatrix
    Public matrix As class_linienmatrix

    ''' <summary>
    ''' Unit chosen in the import dialog and passed to str2s when coordinates are converted; bulges,
    ''' angles and counts are read with unit 0 instead.
    ''' </summary>
    Public importeinheit As Byte

    ''' <summary>
    ''' Builds an SVG rect outline as four edges, bottom, right, top, left, with a quarter arc at
    ''' each corner when the radius is positive, sweeping -90..0, 0..90, 90..180 and 180..270 around
    ''' the corner centres.
    ''' </summary>
    Public Sub create_rectangle(ByVal x As Double, ByVal y As Double, ByVal rx As Double, ByVal ry As Double, ByVal width As Double, ByVal height As Double)
        ' Both radii end up equal: rx falls back to ry only when rx is zero, then ry is
        ' overwritten, so rx=3, ry=7 gives round corners of radius 3 and rx=0, ry=5 gives radius
        ' 5.
        If rx = 0.0# Then rx = ry
        ry = rx
        Call add_line(x + rx, y, x + width - rx, y)
        ' Without a radius the edges meet directly and no arc, not even its ellipse record, is
        ' created.
        If rx > 0.0# Then
            create_kreissegment(x + width - rx, y + ry, CSng(rx), -90, 0.0#, 0)
        End If
        Call add_line(x + width, y + ry, x + width, y + height - ry)
        If rx > 0.0# Then
            create_kreissegment(x + width - rx, y + height - ry, CSng(rx), 0.0#, 90.0#, 0)
        End If
        Call add_line(x + width - rx, y + height, x + rx, y + height)
        If rx > 0.0# Then
            create_kreissegment(x + rx, y + height - ry, CSng(rx), 90, 180.0#, 0)
        End If
        Call add_line(x, y + height - ry, x, y + ry)
        If rx > 0.0# Then
            create_kreissegment(x + rx, y + ry, CSng(rx), 180.0#, 270.0#, 0)
        End If
    End Sub

    ''' <summary>
    ''' Imports an SVG file: extract appends its shapes, then the new part is flipped vertically and
    ''' placed at the origin before part mode starts.
    ''' </summary>
    Public Sub svg_import(ByVal dateiname As String, Optional ByVal neu As Boolean = True)
        modus_start(progmode.DXF)
        If neu Then Me.reset()
        ' Remembers where the new geometry begins so that only it is mirrored and normalised when
        ' neu is False and earlier geometry stays put.
        Dim ab As Integer = z_lines, ellipsen_ab As Integer = ellipsen.Count
        extract(read_textdatei(dateiname))
        ' Every line, including older ones and circle outlines that create_ellipsensegment stored
        ' with paint False, is set to be drawn as segments.
        For i As Integer = 0 To z_lines - 1
            lines(i).paint = True
        Next i
        ' SVG y grows downward, so y is scaled by -1; mirror_scale then runs normieren, which
        ' moves the flipped part back to positive coordinates. The flip is skipped if the file
        ' produced no lines.
        If z_lines > ab Then Call mirror_scale(1.0#, -1.0#, ab, ellipsen_ab)
        Call arbeitsmodusstarten(Arbeitsmodusmodul.am.teil)
    End Sub

    ''' <summary>
    ''' Scans the SVG text for each '&lt;' and turns the tag into geometry; the lines created for a
    ''' tag are then run through the transform lists of the tag itself and of every enclosing group.
    ''' </summary>
    Public Sub extract(ByVal s As String)
        ' im_defs suppresses geometry inside defs and pattern so definitions are not drawn in
        ' place.
        Dim im_defs As Boolean = False
        ' Each tag gets its own objektnummer, so add_line gives all segments of one shape the same
        ' object and the transform loop can find them.
        objektnummer = 0
        For i As Integer = 0 To s.Length - 1
            If s(i) = "<" Then
                Dim tag As String = get_tag(s.Substring(i + 1))
                Dim tagtype As String = get_tagtype(tag).Trim
                ' Pushed before the tag type is examined, so every tag, closing and unknown ones
                ' included, has exactly one entry on groups to be popped below.
                Call add_transforms(tag)


                Dim in_group As Boolean = True
                Dim unbekannt As Boolean = False
                ' Lines with an object number at least this value belong to the current tag; the
                ' transform loop stops at the first older line.
                Dim objektzeiger As Integer = objektnummer

                Select Case tagtype
                    ' The flag is set only when the document contains a closing /defs somewhere;
                    ' otherwise the defs tag hides nothing.
                    Case "defs"
                        If s.Contains("/defs") Then
                            im_defs = True
                        End If
                    Case "/defs"
                        im_defs = False
                    Case "pattern"
                        If s.Contains("/pattern") Then
                            im_defs = True
                        End If
                    Case "/pattern"
                        im_defs = False
                End Select

                If im_defs = False Then
                    Dim path As Calleza.pathinterpreter
                    Dim polyline As Calleza.pathinterpreter
                    Dim polygon As Calleza.pathinterpreter
                    Dim polygonstring As String
                    Select Case tagtype
                        Case "path"
                            path = New pathinterpreter(get_textparam(tag, "d"))
                        Case "circle"
                            Call create_kreissegment(CSng(para(tag, "cx", 0.0#)), CSng(para(tag, "cy", 0.0#)), CSng(para(tag, "r", 0.0#)), 0.0#, 360.0#, 0)
                        Case "rect"
                            Call create_rectangle(para(tag, "x", 0.0#), para(tag, "y", 0.0#), para(tag, "rx", 0.0#), para(tag, "ry", 0.0#), para(tag, "width", 0.0#), para(tag, "height", 0.0#))
                        Case "ellipse"
                            Call create_ellipsensegment2(para(tag, "cx", 0.0#), para(tag, "cy", 0.0#), para(tag, "rx", 0.0#), para(tag, "ry", 0.0#), 0.0#, 0.0#, 360.0#, 0)
                        Case "line"
                            Call add_line(para(tag, "x1", 0.0#), para(tag, "y1", 0.0#), para(tag, "x2", 0.0#), para(tag, "y2", 0.0#))
                        Case "polyline"
                            polyline = New pathinterpreter(get_textparam(tag, "points"))
                        Case "polygon"
                            polygonstring = get_textparam(tag, "points")
                            ' A polygon is a polyline that returns to its start, so its points
                            ' list is handed over with a closing z appended.
                            polygon = New pathinterpreter(polygonstring + " z")
                        ' A group's transform entry must outlive the tag so its children see it:
                        ' in_group False keeps it on the stack, and unbekannt skips the transform
                        ' step because a g creates no lines.
                        Case "g"
                            in_group = False
                            unbekannt = True
                        ' The closing tag removes its own freshly pushed entry here, and the
                        ' in_group pop below then removes the entry of the group it closes.
                        Case "/g"
                            in_group = True
                            groups.Remove(groups.Last)
                        Case Else
                            unbekannt = True
                    End Select

                    If unbekannt = False Then
                        ' Order matters: groups run from innermost to outermost and each list from
                        ' its last item to its first, the order in which SVG applies nested and
                        ' chained transforms to a point.
                        For g As Integer = groups.Count - 1 To 0 Step -1
                            For t As Integer = groups(g).items.Count - 1 To 0 Step -1
                                ' Walks back from the newest line; lines are appended, so all
                                ' lines of this tag sit at the end of the array.
                                For k As Integer = z_lines - 1 To 0 Step -1
                                    If lines(k).objekt < objektzeiger Then Exit For
                                    Call groups(g).items(t).transform_me(lines(k))
                                Next k
                            Next t
                        Next g
                    End If
                End If

                ' Incremented for every tag, closing and unknown ones too, so consecutive shapes
                ' need not get consecutive object numbers.
                objektnummer += 1

                If in_group Then
                    groups.Remove(groups.Last)
                End If
            End If
        Next i
        ' Back to -1 so later add_line calls number objects by objekte.Count again.
        objektnummer = -1
    End Sub

    ''' <summary>
    ''' Parses a tag's transform attribute into one c_transformations entry and pushes it onto
    ''' groups; a tag without one still pushes an entry holding an Empty item.
    ''' </summary>
    Public Sub add_transforms(ByVal s As String)
        Dim transform As String = get_textparam(s, "transform")
        ' Splitting at ')' leaves each function with its name and argument text, e.g.
        ' "translate(10,20) scale(2)" gives "translate(10,20", " scale(2" and an empty tail that
        ' the blank check skips.
        Dim hg_list() As String = transform.Split(")"c)
        Dim hg2 As New c_transformations

        For Each this As String In hg_list
            Dim item_s As String
            Dim item_n As String
            Dim item_f As List(Of Double)


            item_s = this
            item_s = item_s.Trim()
            If item_s = "" Then Continue For

            item_n = str_bis(item_s, "("c, False).ToLower
            ' Arguments may be separated by commas, spaces or only by signs, so split_svg_params
            ' tokenises them before s2d converts each one.
            item_f = split_svg_params(str_von(item_s, "("c, False, False)).ConvertAll(Function(v) s2d(v))

            hg2.items.Add(New svg_matrix(item_n, item_f))
        Next this
        ' Keeps the push count at one per tag, which the pops in extract rely on.
        If hg2.items.Count = 0 Then
            hg2.items.Add(New svg_matrix("Empty"))
        End If
        Call groups.Add(hg2)
    End Sub
    ''' <summary>
    ''' Transform list of one tag, in the order written in its attribute.
    ''' </summary>
    Public Class c_transformations
        Public items As New List(Of svg_matrix)
    End Class

    '''''''''''''''''''''''''''''get des tags'''''''''''''''''''''''''''''''
    Function split_svg_params(ByVal s As String) As List(Of String)
        Dim back As New List(Of String)
        Dim current As String = ""
        Dim decimaldot As Boolean = False
        Dim hyphen As Boolean = False

        ' Flushes the current token if it is not blank and starts the next one with str, clearing
        ' both flags for it.
        Dim add_chr = Sub(str As String)
                          current = current.Trim
                          If current.Length > 0 Then back.Add(current)
                          current = str
                          decimaldot = False
                          hyphen = False
                      End Sub
        ' Upper-case exponents are folded to e so the digit case below accepts them.
        s = s.Replace("E", "e")
        For i As Integer = 0 To s.Length - 1
            Select Case s(i)
                Case "0"c To "9"c, "e"c
                    current &= s(i)
                Case "."c
                    If decimaldot Then
                        Call add_chr(s(i))
                    Else
                        current &= s(i)
                        decimaldot = True
                    End If
                Case "+"c, "-"c
                    ' A sign right after e is an exponent sign, as in 1e-5, and stays in the
                    ' token.
                    If current.Length > 0 AndAlso current.Last = "e"c Then
                        current &= s(i)
                    ElseIf hyphen OrElse current.Length > 0 Then
                        Call add_chr(s(i))
                    Else
                        current &= s(i)
                        hyphen = True
                    End If
                Case " "c, ","c, ControlChars.Cr
                    Call add_chr("")
                ' Letters such as path commands end the running number and are emitted alone; the
                ' second call flushes the letter itself.
                Case Else
                    Call add_chr(s(i))
                    Call add_chr("")
            End Select
        Next i
        Call add_chr("")
        Return back
    End Function

    ''' <summary>
    ''' Tag name: text up to the first space, '&gt;' or backslash, lower-cased, so "circle cx=..."
    ''' gives "circle" and "/g" stays "/g". Text without any of these comes back unchanged and not
    ''' lower-cased.
    ''' </summary>
    Public Function get_tagtype(ByVal s As String) As String
        Dim space, close, backslash, position As Integer
        position = Integer.MaxValue
        space = s.IndexOf(" ")
        close = s.IndexOf(">")
        backslash = s.IndexOf("\")

        If space > -1 AndAlso space < position Then position = space
        If close > -1 AndAlso close < position Then position = close
        If backslash > -1 AndAlso backslash < position Then position = backslash
        If position = Integer.MaxValue Then Return s
        Return s.Substring(0, position).ToLower
    End Function

    ''' <summary>
    ''' Everything after '&lt;' up to, not including, the next '&gt;', so attribute searches stay
    ''' within this tag.
    ''' </summary>
    Public Function get_tag(ByVal s As String) As String
        Dim next_off As Integer

        next_off = s.IndexOf(">")
        If next_off = -1 Then
            Return ""       'Nur Suchen, bis Ende des Tags sonst kann er einen Schrott-Parameter finden.
        End If

        get_tag = s.Substring(0, next_off)
    End Function

    ''' <summary>
    ''' Reads a numeric attribute, returning standard when it is missing. The tag is lower-cased,
    ''' and a match of "name=" counts only when whitespace precedes it, so looking up x in rect
    ''' rx="2" x="5" skips the rx match. The value is the first number in the rest of the tag.
    ''' </summary>
    Public Function para(ByVal tag As String, ByVal parameter As String, ByVal standard As Double) As Double
        Dim temp As Integer
        Dim s As String

        tag = tag.ToLower()
        parameter &= "="
        temp = tag.IndexOf(parameter)
        ' A match at index 0 is accepted without the whitespace check; a miss makes IndexOf return
        ' -1 and ends the loop.
        Do While temp > 0 AndAlso Not Char.IsWhiteSpace(tag(temp - 1))
            temp = tag.IndexOf(parameter, temp + 1)
        Loop
        If temp = -1 Then Return standard
        s = tag.Substring(temp + parameter.Length)
        para = extract_number(s, standard)
    End Function

    ''' <summary>
    ''' Returns the text of name="..." up to the next double quote, or an empty string if absent.
    ''' Unlike para it is case-sensitive, needs the quote right after =, and the name must follow a
    ''' whitespace character.
    ''' </summary>
    Public Function get_textparam(ByVal s As String, ByVal parameter As String) As String
        Dim parameterstart, start, enede As Integer
        parameter &= "=" & """"
        If s.Contains(parameter) = False Then Return ""
        For i As Integer = 0 To s.Length - 1
            If Char.IsWhiteSpace(s(i)) Then
                parameterstart = s.IndexOf(parameter, i)
                If parameterstart = i + 1 Then
                    start = parameterstart + parameter.Length
                    enede = s.IndexOf("""", start + 1)
                    Return s.Substring(start, enede - start)
                End If
            End If
        Next i
        Return ""
    End Function

    ''' <summary>
    ''' Collects the first number in s: characters before it, such as the opening quote, are
    ''' skipped, a minus is kept only as its first character, and the scan stops at the first other
    ''' character once it has begun; from "-3" /&gt; it keeps -3. The collected text goes to str2s
    ''' together with standard.
    ''' </summary>
    Public Function extract_number(ByVal s As String, ByVal standard As Double) As Double
        Dim istfloating As Boolean
        Dim reststring As String
        istfloating = False


        reststring = ""
        For i As Integer = 0 To s.Length - 1
            Select Case s(i)
                Case "0"c To "9"c
                    istfloating = True
                    reststring &= s(i)
                Case "."c
                    If istfloating Then Exit For
                    istfloating = True
                    reststring &= s(i)
                Case "-"c
                    If istfloating OrElse reststring.Length > 0 Then Exit For
                    reststring &= s(i)
                Case Else
                    If istfloating Then Exit For
            End Select
        Next i
        extract_number = reststring.str2s(0, standard)
    End Function


    ''' <summary>
    ''' Block number of the entity at startzeile, from its group code 2 name; an unknown name is
    ''' registered.
    ''' </summary>
    Function get_block() As Integer
        Return add_block(Me.text_tag("2"))
    End Function

    ''' <summary>
    ''' Index of name in blocks, appending it if new, so an INSERT naming a block before its BLOCK
    ''' section gets the same number the section receives later.
    ''' </summary>
    Function add_block(ByVal name As String) As Integer
        Dim z As Integer
        z = blocks.IndexOf(name)
        If z < 0 Then
            z = blocks.Count
            blocks.Add(name)
        End If
        Return z
    End Function

    Public Structure insertstruct
        Dim block As Integer
        Dim shift As punktstruktur
    End Structure

    ''' <summary>
    ''' Records an INSERT: the referenced block and its insertion point from codes 10 and 20 in the
    ''' import unit; this offset is the only placement applied to the copies.
    ''' </summary>
    Sub get_insert()
        Dim insert As insertstruct

        insert.block = get_block()
        insert.shift = punkt_create(tag("10"), tag("20"))
        Call inserts.Add(insert)
    End Sub

    ''' <summary>
    ''' Expands block references: for each insert, every line and ellipse of its block is copied
    ''' with the offset added and block set to -1, then all block-owned geometry is removed. A block
    ''' inserted twice yields two copies; one never inserted disappears.
    ''' </summary>
    Sub add_inserts()
        Dim z As Integer
        For Each insert As insertstruct In inserts
            ' For bounds are read once, so copies appended inside the loop are not revisited.
            For j As Integer = 0 To z_lines - 1
                If lines(j).block = insert.block Then
                    Dim line As linienstruktur
                    line = lines(j)
                    line.block = -1
                    line.p1 = punkt_plus(line.p1, insert.shift)
                    line.p2 = punkt_plus(line.p2, insert.shift)
                    lines(z_lines) = line
                    z_lines += 1
                    ' Same growth rule as add_line, keeping spare slots at the end of the array.
                    If z_lines >= UBound(lines) - 1 Then
                        ReDim Preserve lines(UBound(lines) + 5000)
                    End If
                End If
            Next j

            For j As Integer = 0 To ellipsen.Count - 1
                If ellipsen(j).block = insert.block Then
                    Dim ellipse As class_ellipse
                    ellipse = ellipsen(j).copy
                    ellipse.block = -1
                    ellipse.p = punkt_plus(ellipse.p, insert.shift)
                    Call ellipsen.Add(ellipse)
                End If
            Next j
        Next

        ' Stable compaction: drawing-level lines move down in their original order and z_lines is
        ' cut to their count.
        z = 0
        For i As Integer = 0 To z_lines - 1
            If lines(i).block = -1 Then
                lines(z) = lines(i)
                z += 1
            End If
        Next i
        z_lines = z

        ' Removed from the end so RemoveAt does not shift entries still to be checked.
        For i As Integer = ellipsen.Count - 1 To 0 Step -1
            If ellipsen(i).block > -1 Then
                Call ellipsen.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Bounding box of line endpoints from index ab on; arcs count only through their segment
    ''' outlines.
    ''' </summary>
    Function get_dxf_bereich(Optional ByVal ab As Integer = 0) As minmax
        Dim bereich As New minmax

        For i As Integer = ab To z_lines - 1
            bereich.check(lines(i).p1)
            bereich.check(lines(i).p2)
        Next i
        Return bereich
    End Function

    'Bereich und Mitte der markierten Linien
    Function get_bereich() As minmax
        Dim bereich As New minmax
        For i As Integer = 0 To z_lines - 1
            If lines(i).markiert Then bereich.check(lines(i))
        Next i
        Return bereich
    End Function
    Function selektionsmitte() As punktstruktur
        Return get_bereich().mitte
    End Function

    ''' <summary>
    ''' Centre of the bounding box of all lines, e.g. min (0,0) and max (40,10) give (20,5).
    ''' </summary>
    Function getdxfmittelpunkt() As punktstruktur
        Dim bereich As minmax
        bereich = get_dxf_bereich()
        Return punkt_create((bereich.min.x + bereich.max.x) / 2.0#, (bereich.min.y + bereich.max.y) / 2.0#)
    End Function

    ''' <summary>
    ''' Rebuilds the search structures from scratch; schnittlinienmatrix gets each line with its
    ''' array index, so this must run again after lines are added, removed, moved or reordered.
    ''' </summary>
    Public Sub create_dxfmatrix()
        schnittlinienmatrix = New class_schnittlinienmatrix
        For i As Integer = 0 To z_lines - 1
            schnittlinienmatrix.add(lines(i), i)
        Next i
        matrix = New class_linienmatrix()
    End Sub

    ''' <summary>
    ''' Nearest centre among arcs flagged mittelpunkt, returned with r set to the radius d/2; if no
    ''' arc qualifies the default zero point comes back.
    ''' </summary>
    Function nearest_mittelpunkt(ByVal p As punktstruktur) As punktstruktur
        Dim temp As punktstruktur
        Dim abstand As Single = Single.MaxValue

        For Each e As class_ellipse In dxf.ellipsen
            If e.mittelpunkt AndAlso iflower(CSng(abstand_2d(e.p, p)), abstand) Then
                temp = e.p
                temp.r = e.d / 2
            End If
        Next
        Return temp
    End Function

    ''' <summary>
    ''' Picks a point on the line the matrix reports as nearest, splitting it by the ratio of
    ''' punkt's distance to p1 over the sum of both end distances. If punkt lies on p1, p1 is
    ''' returned directly, so a zero sum never reaches the division.
    ''' </summary>
    Function nearest_linienpunkt(ByVal punkt As punktstruktur) As punktstruktur
        Dim linie As linienstruktur
        Dim dist1, dist2 As Single
        linie = lines(dxf.matrix.nearest_line(punkt, False).index)

        dist1 = CSng(abstand_2d(linie.p1, punkt))
        dist2 = CSng(abstand_2d(linie.p2, punkt))
        If dist1 > 0 Then
            Return punkt_interpolate_prozentual(linie.p1, linie.p2, dist1 / (dist1 + dist2))
        Else
            Return linie.p1
        End If
    End Function

    ''' <summary>
    ''' Clears the used flags that objekt_used sets.
    ''' </summary>
    Public Sub unuse_all()
        For i As Integer = 0 To z_lines - 1
            lines(i).used = False
        Next i
    End Sub

    ''' <summary>
    ''' Mirrors everything at the y axis by negating x; arcs swap start and end angle because
    ''' mirroring reverses their sweep, then normieren moves the result back to the origin and
    ''' rebuilds the matrices.
    ''' </summary>
    Public Sub mirror_v()
        For i As Integer = 0 To z_lines - 1
            lines(i).p1.x = -lines(i).p1.x
            lines(i).p2.x = -lines(i).p2.x
        Next i
        For Each e As class_ellipse In dxf.ellipsen
            e.p.x = -e.p.x
            Swap(e.sa, e.ea)
            mirror_angle_v(e.sa)
            mirror_angle_v(e.ea)
        Next e
        Call normieren()
        Call neuzeichnen()
    End Sub

    ''' <summary>
    ''' Same as mirror_v for the x axis, negating y.
    ''' </summary>
    Public Sub mirror_h()
        For i As Integer = 0 To z_lines - 1
            lines(i).p1.y = -lines(i).p1.y
            lines(i).p2.y = -lines(i).p2.y
        Next i
        For Each e As class_ellipse In dxf.ellipsen
            e.p.y = -e.p.y
            Swap(e.sa, e.ea)
            mirror_angle_h(e.sa)
            mirror_angle_h(e.ea)
        Next e
        Call normieren()
        Call neuzeichnen()
    End Sub

    ''' <summary>
    ''' Scales about the origin, arc diameters included; normieren then re-anchors the drawing at
    ''' the origin.
    ''' </summary>
    Public Sub scale(ByVal s As Single)
        For i As Integer = 0 To z_lines - 1
            lines(i).p1 = punkt_multiply(lines(i).p1, s)
            lines(i).p2 = punkt_multiply(lines(i).p2, s)
        Next i
        For Each e As class_ellipse In dxf.ellipsen
            e.p = punkt_multiply(e.p, s)
            e.d = e.d * s
        Next e
        Call normieren()
        Call neuzeichnen()
    End Sub

    ''' <summary>
    ''' Loads the format written by write; the field order of both must match exactly. Fields not
    ''' stored, such as layer, block and markiert, keep the zero defaults of the freshly dimensioned
    ''' array, so every loaded line sits on layer 0, the Standard layer reset recreates.
    ''' </summary>
    Sub read(ByVal f As readfile)
        reset()
        z_lines = f.readint32()
        ' Sized to z_lines, leaving one slot past the last line for the next add_line, which grows
        ' the array from there.
        ReDim lines(z_lines)
        f.io(abmessungen)

        For i As Integer = 0 To z_lines - 1
            With lines(i)
                f.io(.p1)
                f.io(.p2)
                f.io(.objekt)
                f.io(.paint)

                .used = False
            End With
        Next i

        ' The ellipse count is read once when the loop starts; the records follow it in the
        ' stream.
        For i As Integer = 0 To f.readint32() - 1
            Dim e As New class_ellipse
            With e
                f.io(.p)
                f.io(.d)
                f.io(.sa)
                f.io(.ea)
                f.io(.vollkreis)
                f.io(.mittelpunkt)
                .hash = 0
            End With
            ellipsen.Add(e)
        Next
        ' Loaded geometry is already normalised, so only the search structures are rebuilt.
        Call create_dxfmatrix()
    End Sub

    ''' <summary>
    ''' Writes count, extents, then per line its endpoints, object and paint flag, then per ellipse
    ''' its centre, diameter, angles and flags, in exactly the order read expects.
    ''' </summary>
    Sub write(ByVal f As writefile)
        f.io(z_lines)
        f.io(abmessungen)

        For i As Integer = 0 To z_lines - 1
            With lines(i)
                f.io(.p1)
                f.io(.p2)
                f.io(.objekt)
                f.io(.paint)
            End With
        Next i

        f.io(ellipsen.Count)
        For Each e As class_ellipse In dxf.ellipsen
            With e
                f.io(.p)
                f.io(.d)
                f.io(.sa)
                f.io(.ea)
                f.io(.vollkreis)
                f.io(.mittelpunkt)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Removes marked lines by stable compaction, then clears the marks; ellipse records are left
    ''' as they are.
    ''' </summary>
    Sub delete_selected()
        Dim z As Integer
        z = 0
        For i As Integer = 0 To z_lines - 1
            If lines(i).markiert = False Then
                lines(z) = lines(i)
                z += 1
            End If
        Next i
        z_lines = z
        Call deselect_all()
        Call neuzeichnen()
    End Sub

    Sub deselect_all()
        For i As Integer = 0 To z_lines - 1
            lines(i).markiert = False
        Next i
    End Sub

    ''' <summary>
    ''' Marks the nearest line if it lies within maximalabstand, and with the control key every line
    ''' of the same object; a miss clears the whole selection, while a hit keeps earlier marks.
    ''' </summary>
    Public Sub markiere_nearest_object(ByVal punkt As punktstruktur, ByVal maximalabstand As Single)
        Dim index As nearest_line_structure
        index = dxf.matrix.nearest_line(punkt, False)
        If index.abstand < maximalabstand Then
            lines(index.index).markiert = True
            If controlkey() Then
                For i As Integer = 0 To z_lines - 1
                    If lines(i).objekt = lines(index.index).objekt Then
                        lines(i).markiert = True
                    End If
                Next
            End If
        Else
            Call deselect_all()
        End If
        mainwindow.Refresh()
    End Sub

    ''' <summary>
    ''' Chains an object's lines into a contour: the first line contributes both ends, each further
    ''' line only its p2, in array order. The result is connected only when the lines are stored end
    ''' to start, as the builders append them.
    ''' </summary>
    Public Function objekt_2_kontur(ByVal objekt As Integer) As class_konturen
        Dim kontur As New class_konturen
        For i As Integer = 0 To z_lines - 1
            If lines(i).objekt = objekt Then
                If kontur.count = 0 Then
                    kontur.add(lines(i).p1)
                End If
                kontur.add(lines(i).p2)
            End If
        Next i
        Return kontur
    End Function

    Public Sub objekt_used(ByVal objekt As Integer)
        For i As Integer = 0 To z_lines - 1
            If lines(i).objekt = objekt Then
                lines(i).used = True
            End If
        Next i
    End Sub


    ''' <summary>
    ''' Distance from p to the nearest line, fed line by line to iflower; Single.MaxValue when there
    ''' are no lines.
    ''' </summary>
    Function abstand(ByVal p As punktstruktur) As Single
        abstand = Single.MaxValue
        For i As Integer = 0 To z_lines - 1
            iflower(CSng(abstand_punkt_linie(lines(i), p)), abstand)
        Next i
    End Function

    ''' <summary>
    ''' A layer cleared in the layer list (bit 0 of its flag) is not drawn while it is cleared.
    ''' </summary>
    Function layer_ausgeblendet(ByVal layer As Integer) As Boolean
        Return bitset(CByte(layers(layer).flag), 0)
    End Function

    ''' <summary>
    ''' Below zoom 50, circles and arcs are drawn by draw_dxf_bogen and only lines flagged paint as
    ''' segments, which hides circle outlines stored with paint False; from zoom 50 on every line is
    ''' drawn as a segment and arcs are not drawn separately. Hidden layers are skipped in all
    ''' passes.
    ''' </summary>
    Sub paint(ByVal e As Graphics)
        If dxf_ausgeblendet Then Exit Sub
        If scr.zoom < 50.0# Then
            For i As Integer = 0 To z_lines - 1
                If lines(i).paint AndAlso Not layer_ausgeblendet(lines(i).layer) Then
                    drawline(e, Pens.Black, lines(i).p1, lines(i).p2)
                End If
            Next i
            For Each ellipse As class_ellipse In ellipsen
                If ellipse.d > 0.0# AndAlso Not layer_ausgeblendet(ellipse.layer) Then
                    draw_dxf_bogen(e, Pens.Black, ellipse)
                End If
            Next
        Else
            For i As Integer = 0 To z_lines - 1
                If Not layer_ausgeblendet(lines(i).layer) Then drawline(e, Pens.Black, lines(i).p1, lines(i).p2)
            Next i
        End If

        ' Marked lines are drawn again in blue on top.
        For i As Integer = 0 To z_lines - 1
            If lines(i).markiert AndAlso Not layer_ausgeblendet(lines(i).layer) Then drawline(e, Pens.Blue, lines(i).p1, lines(i).p2)
        Next i

        ' While contour or three-point picking is active, endpoints of lines longer than 15 by
        ' bildschirmabstand get small circles and arc centres get crosses as pick targets.
        If punktsammler.modus = pm.konturpunkt OrElse punktsammler.modus = pm.dreipunkt Then
            For z As Integer = 0 To z_lines - 1
                If bildschirmabstand(abstand_3d(lines(z).p1, lines(z).p2)) > 15.0# AndAlso Not layer_ausgeblendet(lines(z).layer) Then
                    drawloch(e, Pens.Black, lines(z).p1, 4)
                    drawloch(e, Pens.Black, lines(z).p2, 4)
                End If
            Next
            For Each this As class_ellipse In ellipsen
                If this.mittelpunkt AndAlso Not layer_ausgeblendet(this.layer) Then
                    drawkreuz(e, Pens.Black, this.p, 3)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Chooses how a contour continues: after the matrix lists candidates in
    ''' fräsobjekte.alternativen, exact joins (gap 0) are preferred, otherwise joins under 0.01,
    ''' otherwise all, and among those admitted the smallest absolute angle wins. With no candidate
    ''' the result keeps abstand Single.MaxValue.
    ''' </summary>
    Function beste_fortsetzung() As nearestindexclass
        Dim eben, kleiner1 As Boolean
        Dim winkel As Single
        Dim bester As New nearestindexclass

        fräsobjekte.alternativen.Clear()
        matrix.finde_fortsetzungsmöglichkeiten(einstellungen.lückentoleranz)

        bester.abstand = Single.MaxValue

        eben = False
        kleiner1 = False

        ' eben records an exact join and kleiner1 any join under 0.01; together they drive the
        ' filter below.
        For Each this As nearestindexclass In fräsobjekte.alternativen
            If this.abstand = 0.0# Then
                eben = True
            End If
            If this.abstand < 0.01 Then
                kleiner1 = True
            End If
        Next

        winkel = Single.MaxValue
        For Each this As nearestindexclass In fräsobjekte.alternativen
            ' Example: gaps 0, 0.005 and 0.3 admit only the exact join; gaps 0.005 and 0.3 admit
            ' only 0.005; gaps 0.2 and 0.3 admit both.
            If this.abstand <> 0.0# Then
                If this.abstand < 0.01 AndAlso eben = False Then GoTo weiter
                If kleiner1 Then Continue For
            End If
weiter:
            If abs(this.linienwinkel) < winkel Then
                winkel = abs(this.linienwinkel)
                bester = this
            End If
        Next
        Return bester
    End Function


    ''' <summary>
    ''' Scales lines from ab and ellipses from ellipsen_ab by x and y, y defaulting to x; diameters
    ''' take |x| so mirroring keeps them positive. normieren then re-anchors the new part, and the
    ''' whole drawing when ab is above 0.
    ''' </summary>
    Sub mirror_scale(ByVal x As Double, Optional ByVal y As Double = Double.MinValue, Optional ByVal ab As Integer = 0, Optional ByVal ellipsen_ab As Integer = 0)
        Debug.Print("Mirror Scale " & x & " " & y)
        If y = Double.MinValue Then y = x
        For i As Integer = ab To z_lines - 1
            lines(i).p1 = punkt_multiply(lines(i).p1, CSng(x), CSng(y))
            lines(i).p2 = punkt_multiply(lines(i).p2, CSng(x), CSng(y))
        Next i
        For Each e As class_ellipse In dxf.ellipsen.Skip(ellipsen_ab)
            e.p = punkt_multiply(e.p, CSng(x), CSng(y))
            e.d *= Math.Abs(x)
        Next e
        Call normieren(ab, ellipsen_ab)
        Call neuzeichnen()
    End Sub

    ''' <summary>
    ''' Appends the coordinate pairs of one HPGL command to tk, scaled: the two-letter code and the
    ''' trailing ';' are cut off and commas become spaces. "PD100,200;" gives (2.5, 5) at scale
    ''' 0.025; an unpaired last value is ignored.
    ''' </summary>
    Sub get_pos(ByVal zeile As String, ByVal scale As Single)
        Dim ss() As String
        zeile = zeile.Substring(2, zeile.Length - 3).Replace(",", " ")
        ss = zeile.Split(" "c)
        For k As Integer = 0 To UBound(ss) - 1 Step 2
            tk.add(punkt_multiply(punkt_create(str2s(ss(k)), str2s(ss(k + 1)), 0.0#), scale))
        Next
    End Sub

    ''' <summary>
    ''' The single value of a command such as CI, times scale; 0 when the command carries more than
    ''' one value.
    ''' </summary>
    Function get_dia(ByVal zeile As String, ByVal scale As Single) As Single
        Dim ss() As String
        zeile = zeile.Substring(2, zeile.Length - 3).Replace(",", " ")
        ss = zeile.Split(" "c)
        If UBound(ss) = 0 Then
            get_dia = CSng(str2s(ss(0))) * scale
        End If
    End Function

    ''' <summary>
    ''' Imports HPGL: the points collected in tk between pen-ups become consecutive lines when the
    ''' pen was down, each stroke recorded as one object, and circles are placed at the first
    ''' collected point.
    ''' </summary>
    Public Sub hpgl_import(ByVal dateiname As String, Optional ByVal neu As Boolean = True)
        Dim currentobjekt As objektstruct
        Dim draw As Boolean = False
        ' HPGL plotter units are 0.025 mm, so coordinates come out in millimetres.
        Dim scale As Single = 0.025
        modus_start(progmode.DXF)

        If neu Then Me.reset()
        Dim ab As Integer = z_lines, ellipsen_ab As Integer = ellipsen.Count

        Dim s As New read_text(dateiname, encoders.ascii)
        If s.invalid Then Exit Sub
        Do Until s.eof()
            Dim temp As String
            temp = s.readline()
            temp = temp.ToUpper(EN_US)
            temp = temp.Trim
            ' Commands are split at ';' and the ';' restored, which get_pos and get_dia rely on
            ' when they cut off the last character.
            For Each ding As String In Split(temp, ";")
                dxf_file.Add(ding & ";")
            Next
        Loop
        s.close()


        For i As Integer = 0 To dxf_file.Count - 1
            startzeile = i + 1
            ' Pieces of two characters or fewer, such as the lone ';' after a line's final
            ' semicolon, carry no command.
            If dxf_file(i).Length > 2 Then
                Select Case dxf_file(i).Substring(0, 2)
                    Case "PU"
                        ' A pen-up closes the stroke: with the pen down each pair of consecutive
                        ' points becomes a line, then the points are cleared and the object
                        ' recorded before a new one starts at z_lines.
                        If draw AndAlso tk.count > 0 Then
                            For k As Integer = 0 To tk.count - 2
                                Call add_line(linie_create(tk.punkte(k), tk.punkte(k + 1)), 0, True)
                            Next
                        End If
                        tk.clear()
                        draw = False
                        Call objektende(currentobjekt)
                        currentobjekt.startindex = z_lines
                    Case "PD"
                        draw = True
                    Case "CI"
                        Call create_kreissegment(tk.first.x, tk.first.y, get_dia(dxf_file(i), scale), 0.0#, 360.0#, 0)
                End Select
                ' Runs for every command, so a PU target becomes the first point of the next
                ' stroke; PU0,0;PD100,0,100,100;PU; yields two lines of length 2.5.
                Call get_pos(dxf_file(i), scale)
            End If
        Next i
        ' Flushes a stroke still open at the end of the file.
        If draw AndAlso tk.count > 0 Then
            For k As Integer = 0 To tk.count - 2
                Call add_line(linie_create(tk.punkte(k), tk.punkte(k + 1)), 0, True)
            Next
        End If
        tk.clear()
        draw = False
        Call objektende(currentobjekt)
        dxf_file.Clear()
        ' With new lines the part is normalised and part mode starts; otherwise selection mode
        ' starts with an empty-drawing hint.
        If z_lines > ab Then
            If normieren(ab, ellipsen_ab) Then Call arbeitsmodusstarten(Arbeitsmodusmodul.am.teil)
            If problemdxf Then Call hinweisbox("hw_zeichnung")
        Else
            Call arbeitsmodusstarten(Arbeitsmodusmodul.am.selektieren)
            Call hinweisbox("hw_zeichnung_leer")
        End If
    End Sub

    ''' <summary>
    ''' Empties the geometry and layer tables; Standard is recreated at index 0 because add_line and
    ''' the builders index layers with 0 by default.
    ''' </summary>
    Sub reset()
        ' Must run while z_lines still covers the old lines.
        Call unuse_all()
        objekte.Clear()
        layers.Clear()

        Call add_layer("Standard", 0, 0)
        inserts.Clear()

        z_lines = 0
        objektnummer = -1
        problemdxf = False
        ellipsen.Clear()
        polylinesignaturen.Clear()
        For i As Integer = 0 To 7
            fräsobjekte.konturtypenzähler(i) = 0
        Next i
        nullpunkt = punkt_create(0.0#)
    End Sub

    ''' <summary>
    ''' DXF import: the file is loaded into dxf_file, each line naming a supported entity sets
    ''' startzeile and calls the matching builder, then block references are expanded and the new
    ''' part normalised. With neu False existing geometry stays and only inserts is emptied, so only
    ''' this file's INSERTs are expanded.
    ''' </summary>
    Public Sub import(ByVal dateiname As String, Optional ByVal neu As Boolean = True)
        Dim currentobjekt As objektstruct
        modus_start(progmode.DXF)

        If neu Then Me.reset() Else inserts.Clear()
        Dim ab As Integer = z_lines, ellipsen_ab As Integer = ellipsen.Count
        importeinheit = dialog_dxf_einheit.get_unit
        Dim s As New read_text(dateiname, encoders.ascii)
        If s.invalid Then Exit Sub
        ' Upper-cased so names and codes compare without case; values such as layer names are
        ' upper-cased too.
        Do Until s.eof()
            dxf_file.Add(s.readline().ToUpper(EN_US).Trim)
        Loop
        s.close()

        For i As Integer = 0 To dxf_file.Count - 1
            startzeile = i + 1
            Dim temp As String = dxf_file(i)
            ' Every line is compared, codes and values alike, so an entity is recognised wherever
            ' its name stands on a line of its own.
            Select Case temp
                Case "BLOCK"
                    current_block = get_block
                Case "ENDBLK"
                    current_block = -1
                Case "INSERT"
                    get_insert()
                Case "LAYER"
                    Call add_layer()
                ' startindex marks the first line this entity adds; objektende records the range
                ' only if lines were added.
                Case "LINE", "LWPOLYLINE", "POLYLINE", "CIRCLE", "ARC", "ELLIPSE", "SPLINE"
                    currentobjekt.startindex = z_lines

                    Select Case temp
                        Case "LINE"
                            ' Codes 10/20 and 11/21 are start and end point, code 8 the layer.
                            Call add_line(linie_create(tag("10"), tag("20"), tag("11"), tag("21")), get_layer(), True)
                        ' The splinereader constructor parses the entity and adds its lines; the
                        ' instance itself is not kept.
                        Case "SPLINE"
                            Dim spline As New splinereader
                        Case "LWPOLYLINE"
                            Call import_polyline(True)
                        Case "POLYLINE"
                            Call import_polyline(False)
                        Case "CIRCLE"
                            Call create_kreissegment(tag("10"), tag("20"), tag("40"), 0.0#, 360.0#, get_layer)
                        Case "ARC"
                            ' Arc angles come from codes 50 and 51, read with unit 0 so they are
                            ' not converted like lengths; a missing end angle defaults to 360.
                            Call create_kreissegment(tag("10"), tag("20"), tag("40"), tag("50", 0.0#, 0), tag("51", 360.0#, 0), get_layer)
                        Case "ELLIPSE"
                            ' For ELLIPSE, 11/21 is the major axis relative to the centre, 40 the
                            ' minor-to-major ratio and 41/42 the start and end parameters,
                            ' converted by btg.
                            Call create_ellipsensegment(tag("10"), tag("20"), tag("11"), tag("21"), tag("40", 1.0#, 0), btg(tag("41", 0.0#, 0)), btg(tag("42", 2 * Math.PI, 0)), get_layer)
                    End Select
                    Call objektende(currentobjekt)
            End Select
        Next i
        dxf_file.Clear()
        ' Expansion runs only if this file added lines, and the count is checked again because
        ' expansion removes block-owned lines.
        If z_lines > ab Then
            Call add_inserts()
        End If

        If z_lines > ab Then
            If normieren(ab, ellipsen_ab) Then Call arbeitsmodusstarten(Arbeitsmodusmodul.am.teil)
            If problemdxf Then Call hinweisbox("hw_zeichnung")
        Else
            Call arbeitsmodusstarten(Arbeitsmodusmodul.am.selektieren)
            Call hinweisbox("hw_zeichnung_leer")
        End If
    End Sub

    ''' <summary>
    ''' Records the range from startindex to the last line as one object; nothing is recorded if the
    ''' entity added no lines, e.g. all dropped as too short or as a repeated polyline.
    ''' </summary>
    Sub objektende(ByVal objekt As objektstruct)
        If objekt.startindex = z_lines Then Exit Sub
        objekt.endindex = z_lines - 1
        objekte.Add(objekt)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reads an LWPOLYLINE or POLYLINE from startzeile in code/value pairs: vertices from codes
    ''' 10/20 in the import unit, a bulge from 42 that bends the segment to the next vertex into an
    ''' arc, and flag 70 bit 0 closing it. An LWPOLYLINE ends at its first 0 code; a POLYLINE runs
    ''' through its VERTEX records up to SEQEND.
    ''' </summary>
    Sub import_polyline(ByVal lwpolyline As Boolean)
        Dim layer As Integer
        Dim geschlossen As Boolean
        Dim radius As punktstruktur
        Dim zeile As Integer
        Dim punkt, kreismittelpunkt As punktstruktur

        Dim lastpoint, zweiterversuch As Boolean
        Dim liste_1, bogen As List(Of punktstruktur)
        zeile = startzeile
        liste_1 = New List(Of punktstruktur)
        lastpoint = True
        zweiterversuch = True

        'Standardmäßig ist eine Polyline nicht geschlossen.
        geschlossen = False

        Do
            Dim code As String = dxf_file(zeile + 1)
            Select Case dxf_file(zeile)
                Case "8" 'Layer
                    layer = add_layer(code, 0, 0)

                Case "70" 'Flag
                    Dim flag As Byte
                    flag = CByte(code.str2s)
                    If flag.bitset(0) Then
                        geschlossen = True
                    End If

                Case "10" 'X-Wert
                    ' A new x value starts a vertex, so the previous one is complete; lastpoint,
                    ' read through is_false, decides whether there is one to store.
                    If lastpoint.is_false() Then
                        liste_1.Add(punkt)
                    End If
                    ' A bulge belongs to a single vertex, so it is reset for each new one.
                    punkt.r = 0.0#
                    punkt.x = code.str2s(importeinheit)

                Case "20" 'Y-Wert
                    punkt.y = code.str2s(importeinheit)

                Case "42" 'Radius
                    ' Bulges have no unit and are not converted.
                    punkt.r = code.str2s()

                Case "0" 'Endmarkierung eines Objektes
                    If lwpolyline Then
                        Exit Do
                    ElseIf code.Contains("SEQEND") Then
                        Exit Do
                    ElseIf code.Contains("VERTEX") Then
                        If zweiterversuch.was_true Then
                            lastpoint = True
                        End If
                    End If
            End Select
            zeile += 2
        Loop

        ' The last vertex is only complete once the loop ends.
        liste_1.Add(punkt)

        ' Fewer than two vertices give no segment.
        If liste_1.Count < 2 Then Exit Sub

        ' A closed polyline gets its first vertex appended unless it already ends there.
        If geschlossen AndAlso punkt_vergleich(liste_1(0), liste_1(liste_1.Count - 1)) = False Then
            liste_1.Add(liste_1(0))
        End If


        Dim anfangsindex As Integer = z_lines
        For i As Integer = 0 To liste_1.Count - 2
            ' The bulge of vertex i bends the segment to vertex i+1; a positive bulge means
            ' counterclockwise in DXF, and richtungurs is True unless the bulge is negative.
            If liste_1(i).r <> 0.0# Then
                ' Coinciding ends give neither an arc nor a line.
                If abstand_2d(liste_1(i), liste_1(i + 1)) > 0.0001 Then
                    radius = bulgepunkt(liste_1(i), liste_1(i + 1), liste_1(i).r)
                    kreismittelpunkt = punkt_kreismittelpunkt(liste_1(i), radius, liste_1(i + 1))
                    Dim richtungurs As Boolean = True
                    If liste_1(i).r < 0.0# Then
                        richtungurs = False
                    End If
                    ' Bögen.bogen approximates the arc, and each pair of its points becomes a
                    ' line.
                    bogen = Bögen.bogen(liste_1(i), liste_1(i + 1), kreismittelpunkt, richtungurs, 0.25)

                    For j As Integer = 0 To bogen.Count - 2
                        Call add_line(linie_create(bogen(j), bogen(j + 1)), layer, True)
                    Next j
                End If
            Else
                Call add_line(linie_create(liste_1(i), liste_1(i + 1)), layer, True)
            End If
        Next i

        ' Drops the whole polyline again if an identical one was imported before.
        Call check_double_polylines(anfangsindex)
    End Sub

    ''' <summary>
    ''' A circle or arc is an ellipse whose major axis is (r, 0) with ratio 1, so it goes through
    ''' create_ellipsensegment without rotation.
    ''' </summary>
    Sub create_kreissegment(ByVal x As Single, ByVal y As Single, ByVal r As Single, ByVal startwinkel As Single, ByVal endwinkel As Single, ByVal layer As Integer)
        Call create_ellipsensegment(x, y, r, 0.0#, 1.0#, startwinkel, endwinkel, layer)
    End Sub

    ''' <summary>
    ''' Creates an ellipse record and its segment outline. x2,y2 is the major axis relative to the
    ''' centre, faktor the minor-to-major ratio, and the angles give the sweep; outline points are
    ''' rotated by the axis angle and moved to x1,y1.
    ''' </summary>
    Sub create_ellipsensegment(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal faktor As Single, ByVal startwinkel As Single, ByVal endwinkel As Single, ByVal layer As Integer)
        Dim drehwinkel As Single
        Dim linie1 As linienstruktur
        Dim istoval As Boolean
        Dim l As layerstruct
        Dim hash As String
        Dim e1 As class_ellipse
        Dim lr As rotationsmatrix

        ' Geometry on a layer with bit 0 of its flag set is skipped entirely.
        l = layers(layer)
        If bitset(CByte(l.flag), 0) Then Exit Sub

        Dim rx As Single
        Dim ry As Single
        ' Example: axis (3,4) with faktor 0.5 gives rx = 5 and ry = 2.5.
        rx = CSng(sqrt(Math.Pow(x2, 2) + Math.Pow(y2, 2)))
        ry = CSng(rx * faktor)
        drehwinkel = linienwinkel(punkt_create(0.0#), punkt_create(x2, y2))
        lr = New rotationsmatrix(drehwinkel, punkt_create(0.0#))

        If rx = ry Then
            istoval = False
        Else
            istoval = True
        End If

        ' A sweep crossing 0 is unwrapped, e.g. 350..10 becomes 350..370, so the loop below can
        ' count upward.
        If endwinkel < startwinkel Then endwinkel += 360

        hash = ""
        ' Outside blocks an arc whose parameters match an earlier one exactly, by the text hash,
        ' is not created again, neither record nor lines; inside a block nothing is hashed.
        If current_block = -1 Then
            hash = x1 & " " & y1 & " " & x2 & " " & y2 & " " & faktor & " " & startwinkel & " " & endwinkel
            For Each ellipse As class_ellipse In ellipsen
                If ellipse.hash = hash Then
                    Exit Sub
                End If
            Next
        End If

        e1 = New class_ellipse()
        With e1
            .p = punkt_create(x1, y1)
            .sa = startwinkel
            .ea = endwinkel
            .hash = hash
            .block = current_block
            .layer = layer
            ' Only circles get a diameter; vollkreis marks a sweep above 359.9 degrees and
            ' mittelpunkt, used for centre snapping, one above 120 degrees. Ellipses keep d = 0
            ' and so are not drawn as arcs.
            If rx = ry Then
                .d = rx * 2
                If abs(endwinkel - startwinkel) > 359.9 Then
                    .vollkreis = True
                Else
                    .vollkreis = False
                End If
                If abs(endwinkel - startwinkel) > 120.0# Then
                    .mittelpunkt = True
                Else
                    .mittelpunkt = False
                End If
            Else
                .d = 0.0#
                .vollkreis = False
                .mittelpunkt = False
            End If
        End With
        ellipsen.Add(e1)

        Dim dw As Single
        ' Angular step from the outline length and kreisauflösung, capped at 9 degrees so a full
        ' turn has at least 40 segments; schrittweite then fits it to the sweep.
        dw = 360 / (umfang(larger(abs(rx), abs(ry))) / modul_einstellungen.kreisauflösung)
        If dw > 9 Then
            dw = 9
        End If

        dw = schrittweite(startwinkel, endwinkel, dw)

        linie1.p1 = punkt_plus(lr.rotate(punkt_create(cos(startwinkel) * rx, sin(startwinkel) * ry)), punkt_create(x1, y1))

        ' Stops just short of endwinkel so the final segment, added after the loop, ends exactly
        ' on the end point without a sliver. paint is istoval, so circle outlines stay hidden
        ' while paint draws arcs instead.
        For m As Single = startwinkel + dw To endwinkel - dw * 0.99 Step dw
            linie1.p2 = punkt_plus(lr.rotate(punkt_create(cos(m) * rx, sin(m) * ry)), punkt_create(x1, y1))
            Call add_line(linie1, layer, istoval)
            linie1.p1 = linie1.p2
        Next m
        linie1.p2 = punkt_plus(lr.rotate(punkt_create(cos(endwinkel) * rx, sin(endwinkel) * ry)), punkt_create(x1, y1))
        Call add_line(linie1, layer, istoval)
    End Sub

    ''' <summary>
    ''' SVG variant with explicit radii and rotation; equal start and end angles mean a full
    ''' ellipse, and duplicates are found with the class_ellipse = operator instead of a text hash.
    ''' </summary>
    Sub create_ellipsensegment2(ByVal x1 As Double, ByVal y1 As Double, ByVal rx As Double, ByVal ry As Double, ByVal drehwinkel As Double, ByVal startwinkel As Double, ByVal endwinkel As Double, ByVal layer As Integer)
        Dim linie1 As linienstruktur
        Dim dw As Double
        Dim istoval As Boolean
        Dim index As Integer
        Dim e1 As class_ellipse
        Dim lr As rotationsmatrix

        lr = New rotationsmatrix(CSng(drehwinkel), punkt_create(0.0#))

        If rx = ry Then
            istoval = False
        Else
            istoval = True
        End If

        ' dw first holds the diameter, set only for circles, and later the angular step.
        dw = 0
        Dim vmitte As Boolean = False
        Dim vollkreis As Boolean = False


        If startwinkel = endwinkel Then
            startwinkel = 0.0#
            endwinkel = 360.0#
        End If

        If endwinkel < startwinkel Then endwinkel += 360

        If rx = ry Then
            dw = rx * 2
            If Math.Abs(endwinkel - startwinkel) > 359.9 Then
                vollkreis = True
            End If
            If Math.Abs(endwinkel - startwinkel) > 120.0# Then
                vmitte = True
            End If
        End If

        e1 = New class_ellipse(punkt_create(x1, y1), dw, startwinkel, endwinkel, vollkreis, vmitte, current_block, layer)
        If current_block = -1 Then
            For Each ellipse As class_ellipse In ellipsen
                If ellipse = e1 Then
                    Exit Sub
                End If
            Next
        End If

        Call ellipsen.Add(e1)
        index = ellipsen.Count - 1

        ' Same step rule as create_ellipsensegment: capped at 9 degrees, then fitted by
        ' schrittweite.
        dw = 360 / (umfang(larger(CSng(Math.Abs(rx)), CSng(Math.Abs(ry)))) / modul_einstellungen.kreisauflösung)
        If dw > 9.0# Then
            dw = 9
        End If
        dw = schrittweite(startwinkel, endwinkel, dw)


        linie1.p1 = punkt_plus(lr.rotate(punkt_create(cos(CSng(startwinkel)) * rx, sin(CSng(startwinkel)) * ry)), punkt_create(x1, y1))

        For m As Double = startwinkel + dw To endwinkel - dw * 0.99 Step dw
            linie1.p2 = punkt_plus(lr.rotate(punkt_create(cos(CSng(m)) * rx, sin(CSng(m)) * ry)), punkt_create(x1, y1))
            Call add_line(linie1, layer, istoval, index)
            linie1.p1 = linie1.p2
        Next m
        linie1.p2 = punkt_plus(lr.rotate(punkt_create(cos(CSng(endwinkel)) * rx, sin(CSng(endwinkel)) * ry)), punkt_create(x1, y1))
        Call add_line(linie1, layer, istoval, index)
    End Sub


    ''' <summary>
    ''' flag is filled by add_layer, from group code 70 for LAYER records; bit 0 set hides the layer
    ''' and makes add_line and create_ellipsensegment skip its geometry.
    ''' </summary>
    Structure layerstruct
        Dim name As String
        Dim colorindex As Integer
        Dim flag As Integer
    End Structure


    ''' <summary>
    ''' Appends a line tagged with object, block and layer; lines on hidden layers and those shorter
    ''' than 0.00025 are dropped. The object is objekte.Count, the index the current object gets
    ''' when objektende records it, unless extract has set objektnummer.
    ''' </summary>
    Sub add_line(ByVal linie As linienstruktur, ByVal layer As Integer, ByVal paint As Boolean, Optional ByVal ellipsenindex As Integer = -1)
        If bitset(CByte(layers(layer).flag), 0) Then Exit Sub
        If abstand_2d(linie.p1, linie.p2) < 0.00025 Then Exit Sub
        linie.objekt = objekte.Count
        If objektnummer > -1 Then
            linie.objekt = objektnummer
        End If
        linie.block = current_block
        linie.layer = layer
        linie.paint = paint

        lines(z_lines) = linie
        z_lines += 1

        ' Growing before the array is full leaves at least two free slots after every call, which
        ' normieren needs because it writes lines(z_lines) directly.
        If z_lines >= UBound(lines) - 1 Then
            ReDim Preserve lines(UBound(lines) + 5000)
        End If
    End Sub

    ''' <summary>
    ''' Convenience overloads: layer 0, drawn as segments.
    ''' </summary>
    Sub add_line(ByVal x As Double, ByVal y As Double, ByVal x2 As Double, ByVal y2 As Double)
        Call add_line(linie_create(punkt_create(x, y), punkt_create(x2, y2)), 0, True)
    End Sub

    Sub add_line(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur)
        Call add_line(linie_create(p1, p2), 0, True)
    End Sub


    ''' <summary>
    ''' Moves geometry from ab and ellipsen_ab on so its bounding box starts at the origin, then
    ''' finishes with the extents, duplicate removal and new search matrices. Always returns True.
    ''' </summary>
    Function normieren(Optional ByVal ab As Integer = 0, Optional ByVal ellipsen_ab As Integer = 0) As Boolean
        Dim bereich As minmax

        bereich = get_dxf_bereich(ab)
        ' A part thinner than 0.01 either way gets a zero-length line at min + (10,10), stored
        ' directly since add_line would drop it, so the extents that check_dublicates divides by
        ' never reach zero; a single line (0,0)-(50,0) gives a 50 by 10 box.
        If bereich.Delta.x < 0.01 OrElse bereich.Delta.y < 0.01 Then
            lines(z_lines) = linie_create(punkt_create(CSng(bereich.min.x + 10.0#), CSng(bereich.min.y + 10.0#)), punkt_create(CSng(bereich.min.x + 10.0#), CSng(bereich.min.y + 10.0#)))
            z_lines += 1
            bereich = get_dxf_bereich(ab)
        End If

        For i As Integer = ab To z_lines - 1
            lines(i).p1 = punkt_minus(lines(i).p1, bereich.min)
            lines(i).p2 = punkt_minus(lines(i).p2, bereich.min)
        Next i
        For Each e As class_ellipse In ellipsen.Skip(ellipsen_ab)
            e.p = punkt_minus(e.p, bereich.min)
        Next e
        ' An inserted part is placed at the origin by itself, then the whole drawing is normalised.
        If ab > 0 Then Return normieren()

        ' Extents of the whole drawing, since this point is reached only with ab = 0.
        abmessungen = punkt_minus(bereich.max, bereich.min)
        Call check_dublicates()
        Call create_dxfmatrix()
        Return True
    End Function

    ''' <summary>
    ''' Removes lines matching an earlier line within 0.001. Lines are bucketed in a 51 by 51 grid
    ''' by midpoint relative to abmessungen and compared only within their cell; matches are marked
    ''' and removed by delete_selected, which also clears any earlier selection.
    ''' </summary>
    Sub check_dublicates()
        Dim teilbereich As Integer = 50
        Dim dbl(teilbereich, teilbereich) As List(Of linienstruktur)


        For i As Integer = 0 To z_lines - 1

            ' Marks serve as the delete flag, so existing marks are cleared first.
            lines(i).markiert = False
            Dim p As punktstruktur = linie_mittelpunkt(lines(i))
            ' CInt rounds half to even: with abmessungen (200,100) a midpoint at (50,25) gives
            ' 12.5 on both axes and so cell (12,12).
            Dim x As Integer = CInt(p.x / abmessungen.x * teilbereich)
            Dim y As Integer = CInt(p.y / abmessungen.y * teilbereich)
            If dbl(x, y) Is Nothing Then dbl(x, y) = New List(Of linienstruktur)
            For Each this As linienstruktur In dbl(x, y)
                If linie_vergleich(this, lines(i), 0.001) Then
                    lines(i).markiert = True
                    GoTo weiter
                End If
            Next

weiter:
            If lines(i).markiert = False Then
                dbl(x, y).Add(lines(i))
            End If
        Next i

        Call delete_selected()
    End Sub

    'dxf-Bereich zum direkten Einlesen 
    '-begin_reader-
    Public startzeile As Integer

    ''' <summary>
    ''' Value of the first group code tagname of the current entity, searched pair by pair from
    ''' startzeile; empty when a 0 code, the start of the next entity, comes first. After LINE with
    ''' 8 and A as the next two lines, text_tag("8") returns "A".
    ''' </summary>
    Function text_tag(ByVal tagname As String) As String
        Dim index As Integer

        index = startzeile
        Do Until dxf_file(index) = tagname
            index += 2
            If dxf_file(index) = "0" Then Return ""
        Loop
        Return dxf_file(index + 1)
    End Function

    ''' <summary>
    ''' Numeric value with default 0 in the import unit.
    ''' </summary>
    Function tag(ByVal tagname As String) As Single
        tag = tag(tagname, 0.0#, importeinheit)
    End Function

    ''' <summary>
    ''' Like text_tag, but the value is converted by str2s with einheit, and standard is returned
    ''' when the entity lacks the code.
    ''' </summary>
    Function tag(ByVal tagname As String, ByVal standard As Single, ByVal einheit As einheit) As Single
        Dim index As Integer

        index = startzeile
        Do Until dxf_file(index) = tagname
            index += 2
            If dxf_file(index) = "0" Then Return standard
        Loop
        Return dxf_file(index + 1).str2s(einheit)
    End Function

    ''' <summary>
    ''' Drops the lines from startindex on if their signature matches an earlier one within a
    ''' relative 0.00001, so a repeated polyline is imported once. The first point counts with
    ''' weights and absolute values, then x*1.1+y of each end point is added: one line (1,2)-(3,4)
    ''' gives 1.1+2+1.05+2+3.3+4 = 13.45.
    ''' </summary>
    Sub check_double_polylines(ByVal startindex As Integer)
        Dim signatur As Double

        signatur = lines(startindex).p1.x * 1.1 + lines(startindex).p1.y + abs(CSng(lines(startindex).p1.x)) * 1.05 + abs(CSng(lines(startindex).p1.y))
        ' A polyline whose start term is zero, such as one starting at the origin, is neither
        ' checked nor recorded.
        If signatur = 0.0# Then
            Exit Sub
        End If

        For i As Integer = startindex To z_lines - 1
            signatur += lines(i).p2.x * 1.1 + lines(i).p2.y
        Next i

        For Each s As Double In polylinesignaturen
            If s / signatur > 0.99999 AndAlso s / signatur < 1.00001 Then
                ' Cutting z_lines back discards the new lines; objektende then sees no added lines
                ' and records no object.
                z_lines = startindex
                Exit Sub
            End If
        Next s
        polylinesignaturen.Add(signatur)

        Exit Sub
    End Sub
    '-end_reader-

    Public layers As New List(Of layerstruct)

    ''' <summary>
    ''' Layer number for the current entity's code 8 name, adding the layer if new.
    ''' </summary>
    Function get_layer() As Integer
        Return add_layer(Me.text_tag("8"))
    End Function

    ''' <summary>
    ''' Adds a layer from a LAYER record: name from code 2, colour from 62, flags from 70.
    ''' </summary>
    Sub add_layer()
        add_layer(Me.text_tag("2"), CInt(Me.tag("62", 0.0#, 0)), CInt(Me.tag("70", 0.0#, 0)))
    End Sub

    ''' <summary>
    ''' Returns the index of an existing layer of that name, ignoring the new colour and flags;
    ''' otherwise appends one, storing lineweight as its flag.
    ''' </summary>
    Function add_layer(ByVal name As String, Optional ByVal colorindex As Integer = 0, Optional ByVal lineweight As Integer = 0) As Integer
        For i As Integer = 0 To layers.Count - 1
            If layers(i).name = name Then
                Return i
            End If
        Next i
        Dim l As layerstruct
        l.name = name
        l.colorindex = colorindex
        l.flag = lineweight
        layers.Add(l)
        Return layers.Count - 1
    End Function

    Public Function count_selected() As Integer
        Dim count As Integer = 0
        For i As Integer = 0 To z_lines - 1
            If lines(i).markiert Then count += 1
        Next i
        Return count
    End Function

    ''' <summary>
    ''' Markiert das Objekt der nächsten Linie im Fangradius; ohne Shift ersetzt ein nicht markiertes Objekt die Markierung.
    ''' True, wenn eine Linie getroffen wurde.
    ''' </summary>
    Public Function select_nearest(ByVal punkt As punktstruktur) As Boolean
        Dim index As Integer = -1
        ' Capture radius is 25 divided by scr.zoom, e.g. 5 at zoom 5; index keeps the last line
        ' for which iflower reports a lower distance.
        Dim minimum As Double = 25 / scr.zoom
        For i As Integer = 0 To z_lines - 1
            If iflower(abstand_punkt_linie(lines(i), punkt), minimum) Then index = i
        Next i
        ' Records the hit for m_transform, "Line -1" when nothing was hit.
        m_transform.transform_id = "Line " & index
        If index = -1 Then
            deselect_all()
            Return False
        End If
        If Not lines(index).markiert AndAlso Not shiftkey() Then deselect_all()
        For i As Integer = 0 To z_lines - 1
            ' Lines with objekt -1 are not grouped; otherwise all lines of the hit line's object
            ' are marked.
            If i = index OrElse (lines(index).objekt > -1 AndAlso lines(i).objekt = lines(index).objekt) Then lines(i).markiert = True
        Next i
        Return True
    End Function

    ''' <summary>
    ''' Marks lines that mmx.inside accepts for the rectangle spanned by the two corners in any
    ''' order; with unselect the old selection is cleared first, otherwise marks are only added.
    ''' </summary>
    Public Sub select_area(ByVal bereich As bereichsstruktur, ByVal unselect As Boolean)
        Dim mmx As New minmax
        mmx.check(bereich.p1)
        mmx.check(bereich.p2)
        If unselect Then deselect_all()
        For i As Integer = 0 To z_lines - 1
            If mmx.inside(lines(i)) Then lines(i).markiert = True
        Next i
        fräsobjekte.paint_select_area = True
    End Sub

    ''' <summary>
    ''' Wendet f auf die markierten Linien und einmal auf den Mittelpunkt jeder ihrer Ellipsen an; gibt diese Ellipsen zurück.
    ''' </summary>
    Private Function transform_selected(ByVal f As Func(Of punktstruktur, punktstruktur)) As List(Of class_ellipse)
        ' Each ellipse is collected once, so its centre moves once however many of its lines are
        ' marked; the caller adjusts diameters and angles, and the matrices are rebuilt because
        ' line positions changed.
        Dim result As New List(Of class_ellipse)
        For i As Integer = 0 To z_lines - 1
            If lines(i).markiert Then
                lines(i).p1 = f(lines(i).p1)
                lines(i).p2 = f(lines(i).p2)
                If lines(i).ellipse > -1 AndAlso Not result.Contains(ellipsen(lines(i).ellipse)) Then result.Add(ellipsen(lines(i).ellipse))
            End If
        Next i
        For Each e As class_ellipse In result
            e.p = f(e.p)
        Next
        create_dxfmatrix()
        Return result
    End Function

    Public Sub shift_selected(ByVal x As Double, ByVal y As Double)
        Dim verschiebung As punktstruktur = punkt_create(x, y)
        transform_selected(Function(p) punkt_plus(p, verschiebung))
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Dreht die markierten Linien um den Transformationsmittelpunkt, Winkel in Grad (positiv gegen den Uhrzeigersinn).
    ''' </summary>
    Public Sub rotate_selected(ByVal winkel As Double)
        ' Rotation shifts every angle by the same amount, so arc start and end angles are simply
        ' increased by winkel.
        Dim rm As New rotationsmatrix(winkel, m_transform.transform_center)
        For Each e As class_ellipse In transform_selected(AddressOf rm.rotate)
            e.sa += winkel
            e.ea += winkel
        Next
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Spiegelt (Faktor -1) oder skaliert die markierten Linien um die Selektionsmitte.
    ''' </summary>
    Public Sub mirror_selected(ByVal x As Double, ByVal y As Double)
        ' A negative x mirrors across the vertical through the selection centre, so arcs swap and
        ' mirror their angles; a negative y does the same horizontally, and both together make a
        ' half turn. Diameters scale by |x| only.
        Dim mitte As punktstruktur = selektionsmitte()
        For Each e As class_ellipse In transform_selected(Function(p) punkt_mirror_scale(p, mitte, x, y))
            e.d *= Math.Abs(x)
            If x < 0 Then Swap(e.sa, e.ea) : mirror_angle_v(e.sa) : mirror_angle_v(e.ea)
            If y < 0 Then Swap(e.sa, e.ea) : mirror_angle_h(e.sa) : mirror_angle_h(e.ea)
        Next
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Uniform scaling about the selection centre.
    ''' </summary>
    Public Sub scale_selected(ByVal faktor As Double)
        mirror_selected(faktor, faktor)
    End Sub

    ''' <summary>
    ''' Kopiert die markierten Linien (mit ihren Ellipsen) so, dass ihre Mitte auf punkt liegt; die Kopien sind neue Objekte.
    ''' </summary>
    Public Sub stamp(ByVal punkt As punktstruktur)
        Dim mitte As punktstruktur = selektionsmitte()
        Dim verschiebung As punktstruktur = punkt_create(punkt.x - mitte.x, punkt.y - mitte.y)
        ' Becomes the highest object number plus one, at least 1, and is added to each copy's
        ' number: with objects 0 to 4 a copy of object 2 becomes object 7, keeping copies of one
        ' object together and apart from existing ones.
        Dim neuesobjekt As Integer = 1
        Dim neueellipsen As New Dictionary(Of Integer, Integer)
        ' Bound fixed before copying so the copies appended below are not copied again.
        Dim anzahl As Integer = z_lines
        For i As Integer = 0 To anzahl - 1
            iflarger(lines(i).objekt + 1, neuesobjekt)
        Next i
        For i As Integer = 0 To anzahl - 1
            If lines(i).markiert Then
                Dim linie As linienstruktur = lines(i)
                linie.p1 = punkt_plus(linie.p1, verschiebung)
                linie.p2 = punkt_plus(linie.p2, verschiebung)
                linie.objekt += neuesobjekt
                ' Copies are left unmarked so the selection stays on the originals.
                linie.markiert = False
                If linie.ellipse > -1 Then
                    ' Each ellipse is copied once however many of its lines are marked; the
                    ' dictionary maps the original index to the copy's index for the copied lines.
                    If Not neueellipsen.ContainsKey(linie.ellipse) Then
                        Dim e As class_ellipse = ellipsen(linie.ellipse).copy
                        e.p = punkt_plus(e.p, verschiebung)
                        ellipsen.Add(e)
                        neueellipsen.Add(linie.ellipse, ellipsen.Count - 1)
                    End If
                    linie.ellipse = neueellipsen(linie.ellipse)
                End If
                lines(z_lines) = linie
                z_lines += 1
                If z_lines >= UBound(lines) - 1 Then ReDim Preserve lines(UBound(lines) + 5000)
            End If
        Next i
        create_dxfmatrix()
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' NURBS curve read from the DXF SPLINE entity at dxf.startzeile: degree from 71, knot and
    ''' control point counts from 72 and 73, knots from 40, weights from 41 and control point
    ''' coordinates from 10 and 20. The constructor parses and then calls berechnen, which appends
    ''' the curve to dxf as lines.
    ''' </summary>
    Public Class splinereader
        Public Grad As Double
        Public Knoten(), Gewichte() As Double
        Public Kontrollpunkte(,) As Double
        Public Layer As Integer

        Public Sub New()
            Dim i, j, k As Integer
            Dim n, m As Integer
            Dim punkt As punktstruktur
            Dim zeile As Integer
            ReDim Knoten(0)
            ReDim Gewichte(0)
            ReDim Kontrollpunkte(0, 2)

            zeile = dxf.startzeile
            ' Counters: j for knots, k for weights, and punkt.x and punkt.y for the x and y values
            ' read so far; values beyond the declared counts are ignored.
            j = 0
            k = 0
            punkt = punkt_create(0.0#)
            Do 'Entität durchgehen.
                Select Case dxf.dxf_file(zeile)
                    Case "8" 'Layer
                        Layer = dxf.add_layer(dxf.dxf_file(zeile + 1))
                    Case "71" 'Grad
                        Grad = dxf.dxf_file(zeile + 1).str2s
                    Case "72" 'Knotenanzahl
                        ' Counts are clamped by anzahl_begrenzen before arrays are sized.
                        n = anzahl_begrenzen(dxf.dxf_file(zeile + 1).str2s, zeile)
                        ReDim Knoten(n - 1)
                    Case "73" 'Kontrollpunktanzahl
                        m = anzahl_begrenzen(dxf.dxf_file(zeile + 1).str2s, zeile)
                        ReDim Kontrollpunkte(m - 1, 2)
                        ' Weights default to 1 for files without code 41.
                        ReDim Gewichte(m - 1)
                        For i = 0 To UBound(Gewichte)
                            Gewichte(i) = 1
                        Next i
                    Case "40" 'Knoten
                        If j <= UBound(Knoten) Then
                            Knoten(j) = dxf.dxf_file(zeile + 1).str2s()
                            j += 1
                        End If
                    Case "41" 'Gewichte
                        If k <= UBound(Gewichte) Then
                            Gewichte(k) = dxf.dxf_file(zeile + 1).str2s()
                            k += 1
                        End If
                    Case "10" 'X-Wert
                        If CInt(punkt.x) <= UBound(Kontrollpunkte, 1) Then
                            Kontrollpunkte(CInt(punkt.x), 0) = dxf.dxf_file(zeile + 1).str2s(dxf.importeinheit)
                            punkt.x += 1
                        End If
                    Case "20" 'Y-Wert
                        If CInt(punkt.y) <= UBound(Kontrollpunkte, 1) Then
                            Kontrollpunkte(CInt(punkt.y), 1) = dxf.dxf_file(zeile + 1).str2s(dxf.importeinheit)
                            punkt.y += 1
                        End If
                    Case "0" 'Endmarkierung eines Objektes
                        Exit Do
                End Select
                zeile += 2
            Loop
            ' Control points go to homogeneous form, x and y times weight with the weight in the
            ' third column, which punkt_berechnen divides out again.
            For i = 0 To UBound(Kontrollpunkte)
                Kontrollpunkte(i, 0) = Kontrollpunkte(i, 0) * Gewichte(i)
                Kontrollpunkte(i, 1) = Kontrollpunkte(i, 1) * Gewichte(i)
                Kontrollpunkte(i, 2) = Gewichte(i)
            Next i
            Call berechnen()
        End Sub

        ''' <summary>
        ''' Clamps a count to the code/value pairs left in the file, since no entity can hold more
        ''' values: 0 for zero, negative or NaN, and 1e9 with 200 lines left gives 100.
        ''' </summary>
        Private Function anzahl_begrenzen(ByVal wert As Double, ByVal zeile As Integer) As Integer
            Dim maximal As Integer = Math.Max(0, (dxf.dxf_file.Count - zeile) \ 2)
            If Not (wert > 0.0#) Then Return 0
            If wert > maximal Then Return maximal
            Return CInt(wert)
        End Function

        Function lastknot() As Double
            Return Knoten(UBound(Knoten))
        End Function

        ''' <summary>
        ''' Tessellates each non-empty knot span on its own: a first pass of 20 steps tests whether
        ''' the span is straight, which gives one line; otherwise the span is resampled and walked
        ''' by arc length in steps of 0.1, giving at least 10 and at most 100 lines.
        ''' </summary>
        Sub berechnen()
            Dim j As Integer
            Dim spanlaenge, dw, l, u As Double
            Dim length As Single
            Dim mittelpunktesplineart As Double 'wie genau wird auf spline punkte zwischen dem kontrollpunkten prüfen
            Dim anfang, ende As punktstruktur
            Dim kurve As New class_konturen

            mittelpunktesplineart = 0.1 'feste mindestens abweichung
            ' Skips a negative or NaN degree.
            If Not (Grad >= 0.0#) Then Exit Sub
            ' Valid spans run from index Grad up to knots minus Grad minus 2, and not past the
            ' last control point; degree 3 with 8 knots and 4 control points gives the single span
            ' 3.
            For j = CInt(Grad) To CInt(Math.Min(UBound(Knoten) - Grad - 1, UBound(Kontrollpunkte, 1)))
                Call kurve.clear()
                spanlaenge = Knoten(j + 1) - Knoten(j)
                dw = spanlaenge / 20.0# 'kleine Unterteilung des spansegments für interpolation.
                ' Repeated knots give zero-length spans, which are skipped.
                If dw > 0.0# Then
                    For u = Knoten(j) To Knoten(j + 1) - dw Step dw
                        Call kurve.add(punkt_berechnen(j, u))
                    Next u
                    Call kurve.add(punkt_berechnen(j, Knoten(j + 1)))


                    length = kurve.länge()
                    If kurve.is_gerade Then

                        Call dxf.add_line(linie_create(kurve.first, kurve.last), Layer, True)
                    Else
                        Call kurve.clear()
                        ' Resampling density: about one sample per 0.1 of length from the first
                        ' pass, at least 10 per span.
                        If length / mittelpunktesplineart < 10.0# Then   'wegen bogenbehandlung
                            dw = spanlaenge / 10.0#
                        Else
                            dw = spanlaenge / (length / mittelpunktesplineart)
                        End If

                        For u = Knoten(j) To Knoten(j + 1) - dw Step dw
                            Call kurve.add(punkt_berechnen(j, u))
                        Next u
                        Call kurve.add(punkt_berechnen(j, Knoten(j + 1)))

                        length = kurve.länge()
                        If length > 0 Then
                            ' Example: a curved span of length 5 becomes 50 lines of 0.1; length
                            ' 20 would give 200, so the step grows to 0.2 for 100 lines; length
                            ' 0.5 gives 10 lines of 0.05.
                            If length / mittelpunktesplineart < 10.0# Then
                                dw = length / 10
                            Else
                                dw = mittelpunktesplineart
                            End If
                            If length / mittelpunktesplineart > 100.0# Then
                                dw = length / 100
                            End If
                            anfang = kurve.first
                            ' Stops short of the end so the last line, added after the loop, ends
                            ' exactly on the span's end point.
                            For l = dw To length - dw * 0.9 Step dw
                                ende = kurve.interpolieren(CSng(l)).punkt
                                Call dxf.add_line(linie_create(anfang, ende), Layer, True)
                                anfang = ende
                            Next l
                            Call dxf.add_line(linie_create(anfang, kurve.last), Layer, True)
                        End If
                    End If
                End If
            Next j
        End Sub

        ''' <summary>
        ''' Point at parameter u in span segment: the Grad+1 basis values weight control points
        ''' segment-Grad to segment in homogeneous form, and dividing by the summed weight gives the
        ''' rational point.
        ''' </summary>
        Function punkt_berechnen(ByVal segment As Integer, ByVal u As Double) As punktstruktur
            Dim B(), p() As Double
            Dim i, j As Integer
            B = basisfunktionen(segment, u)
            ReDim p(2)

            For i = 0 To CInt(Grad)
                For j = 0 To UBound(Kontrollpunkte, 2)
                    p(j) += B(i) * Kontrollpunkte(CInt(segment - Grad + i), j)
                Next j
            Next i
            punkt_berechnen = punkt_create(CSng(p(0) / p(2)), CSng(p(1) / p(2)))
        End Function

        ''' <summary>
        ''' Returns the Grad+1 non-zero B-spline basis values at u for knot span span, built degree
        ''' by degree; links and rechts hold distances from u to the surrounding knots, and N's
        ''' lower triangle keeps knot differences as divisors. For degree 1 with d = Knoten(span+1)
        ''' - Knoten(span) it returns (Knoten(span+1) - u)/d and (u - Knoten(span))/d, plain linear
        ''' interpolation.
        ''' </summary>
        Function basisfunktionen(ByVal span As Integer, ByVal u As Double) As Double()
            Dim r, j As Integer
            Dim saved, temp As Double
            Dim links(CInt(Grad)), rechts(CInt(Grad)), N(,) As Double

            ReDim N(CInt(Grad), CInt(Grad))
            ReDim basisfunktionen(CInt(Grad))

            N(0, 0) = 1.0#
            For j = 1 To CInt(Grad)
                links(j) = u - Knoten(span + 1 - j)
                rechts(j) = Knoten(span + j) - u
                saved = 0.0#
                For r = 0 To j - 1
                    N(j, r) = rechts(r + 1) + links(j - r)
                    temp = N(r, j - 1) / N(j, r)
                    N(r, j) = saved + rechts(r + 1) * temp
                    saved = links(j - r) * temp
                Next r
                N(j, j) = saved
            Next j
            For j = 0 To CInt(Grad)
                basisfunktionen.SetValue(N(j, CInt(Grad)), j)
            Next j
        End Function

    End Class
End Class
