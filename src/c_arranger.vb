''' <summary>
''' Lays out a tagged string as positioned glyph copies (c_buchstabe), and defines two small
''' serialisable records, c_fontinfo and c_kerning, with value equality. The c_arranger constructor
''' walks the string once. Angle-bracket tags change font, size, style, alignment, indentation,
''' lists and tables, while plain characters are appended with running x positions and wrapped at
''' the last space. A second pass then measures each line, stacks the lines downwards, applies
''' centre, right or block alignment, and, outside a table, bends the glyphs along a contour. Table
''' cells are laid out by recursive constructor calls, and the class fields carry the running state
''' shared with the helper methods.
''' </summary>
Public Class c_arranger

    Dim f As c_fontinfo = New c_fontinfo("Arial", False, False)
    Dim schriftgröße As Double = 10
    Dim pos As s_punkt
    Dim zeilenstart As Boolean = True
    Dim umbruchpos As Integer = -1
    Dim ausrichtung As e_ausrichtung = e_ausrichtung.links
    ''' <summary>
    ''' Per-line height, width, alignment and glyph range, indexed by line number, so z_zeilen must
    ''' stay at or below 1000.
    ''' </summary>
    Dim zeilen(1000) As s_zeileninfo
    Dim z_zeilen As Integer = 0
    Dim einrückungen As List(Of Double) = New List(Of Double)
    Dim listenzähler As List(Of Integer) = New List(Of Integer)
    Dim listen As List(Of String) = New List(Of String)
    Dim spalte As Integer = 0
    ''' <summary>
    ''' Column widths and alignment tags for up to 101 table columns; every &lt;table&gt; tag resets
    ''' all of them.
    ''' </summary>
    Dim spaltenbreiten(100) As Double
    Dim spaltenausrichtungen(100) As String
    ''' <summary>
    ''' Tags that end a table cell's content; the cell text runs from its &lt;*&gt; up to the first
    ''' of these.
    ''' </summary>
    Dim spaltenendtags() As String = {"<*", "<row", "</row", "<table", "</table"}
    ''' <summary>
    ''' The text argument is replaced with a new list, so the caller receives the laid-out glyphs.
    ''' When the contour has more than one point and this is not a table cell, its length replaces
    ''' breite as the line width.
    ''' </summary>
    Public Sub New(ByRef text As List(Of c_buchstabe), ByVal str As String, ByVal breite As Double, ByVal inside_table As Boolean, ByVal kontur As c_kontur, ByVal fontinfo As c_fontinfo, ByVal startgröße As Double)

        If schrift Is Nothing Then schrift = New c_schrift

        f = fontinfo.copy()
        schriftgröße = startgröße

        text = New List(Of c_buchstabe)

        ' The appended CR guarantees the final line is closed by the break branch, which keeps it
        ' as the line's last glyph.
        str = searchreplace(str) & vbCrLf

        If kontur.Count > 1 AndAlso Not inside_table Then breite = kontur.Länge

        'Fonts und Textgrößen genestet:
        Dim fonts As New List(Of String)
        fonts.Add(f.font)
        Dim textgröße As New List(Of Double)
        textgröße.Add(startgröße)
        ' Font, size and font/size stacks as they were at the last space, restored when a line
        ' break rewinds to that space.
        Dim umbruchf As c_fontinfo = f.copy()
        Dim umbruchgröße As Double = schriftgröße
        Dim umbruchfonts As New List(Of String)(fonts)
        Dim umbruchgrößen As New List(Of Double)(textgröße)
        Dim in_table As Boolean = False
        For pointer As Integer = 0 To str.Length - 1
            If str(pointer) = "<" Then

                Dim t As String = str_zwischen(str, "<", ">", pointer)
                Dim param As String = str_ab(t, "="c, False, True)
                Dim tag As String = str_bis(t, "="c)

                ' Jump to the closing '>' so the loop continues after the tag; an unclosed tag
                ' ends parsing.
                pointer = str.IndexOf(">", pointer)
                If pointer = -1 Then Exit For

                Select Case tag
                    Case "f"
                        f.font = check_font(param)
                        fonts.Add(f.font)
                    Case "/f"
                        ' The starting font is never popped, so an unmatched </f> falls back to
                        ' it; </s> works the same way for sizes.
                        If fonts.Count > 1 Then fonts.RemoveAt(fonts.Count - 1)
                        f.font = fonts.Last
                    Case "s"
                        schriftgröße = s2d(param, e_unit.mm, 10)
                        ' A line feed that is already placed takes the new size, so an empty line
                        ' takes its height from the size set after it.
                        If text.Count > 0 AndAlso text.Last.c = vbLf Then text.Last.schriftgröße = schriftgröße
                        textgröße.Add(schriftgröße)
                    Case "/s"
                        If textgröße.Count > 1 Then textgröße.RemoveAt(textgröße.Count - 1)
                        schriftgröße = textgröße.Last
                    Case "b"
                        f.bold = True
                    Case "/b"
                        f.bold = False
                    Case "i"
                        f.italic = True
                    Case "/i"
                        f.italic = False
                    ' Closing any alignment returns to left alignment and starts a new line.
                    Case "l", "/c", "/r", "/j"
                        ausrichtungsumbruch(e_ausrichtung.links)
                    Case "c"
                        ausrichtungsumbruch(e_ausrichtung.zentriert)
                    Case "r"
                        ausrichtungsumbruch(e_ausrichtung.rechts)
                    Case "j"
                        ausrichtungsumbruch(e_ausrichtung.block)
                    Case "linespace"
                        ' The parameter is a percentage; the default 150 gives a factor of 1.5.
                        linespacing = s2d(param, e_unit.none, 150) / 100
                    Case "space"
                        spacing = s2d(param, e_unit.none, 150) / 100
                    Case "indent"
                        ' Without a parameter the indent is three times the current font size.
                        einrückungen.Add(s2d(param, e_unit.mm, 3 * schriftgröße))
                        ausrichtungsumbruch(e_ausrichtung.links)
                    Case "/indent"
                        If einrückungen.Count > 0 Then einrückungen.RemoveAt(einrückungen.Count - 1)
                        ausrichtungsumbruch(e_ausrichtung.links)
                    ' Indent, format string and counter are pushed together and popped together by
                    ' </list>, keeping the three lists parallel.
                    Case "list"
                        einrückungen.Add(3 * schriftgröße)
                        listen.Add(param)
                        listenzähler.Add(0)
                    Case "/list"
                        If einrückungen.Count > 0 Then einrückungen.RemoveAt(einrückungen.Count - 1)
                        If listen.Count > 0 Then
                            listen.RemoveAt(listen.Count - 1)
                            listenzähler.RemoveAt(listenzähler.Count - 1)
                        End If
                        ausrichtungsumbruch(e_ausrichtung.links)
                    Case "table"
                        in_table = True
                        ausrichtungsumbruch(e_ausrichtung.links)
                        spalte = 0
                        ' Each parameter character sets one column's alignment: "lrc" makes
                        ' columns 0–2 left, right and centre, and the rest left. Other characters
                        ' leave that column's previous value.
                        For i As Integer = 0 To 100
                            spaltenbreiten(i) = 50
                            If i < param.Count Then
                                Select Case param(i)
                                    Case "l"
                                        spaltenausrichtungen(i) = "<l>"
                                    Case "r"
                                        spaltenausrichtungen(i) = "<r>"
                                    Case "c"
                                        spaltenausrichtungen(i) = "<c>"
                                End Select
                            Else
                                spaltenausrichtungen(i) = "<l>"
                            End If
                        Next
                    Case "/table"
                        in_table = False
                    Case "row"
                        ausrichtungsumbruch(e_ausrichtung.links)
                        ' Each row is a new line number that every cell in the row shares.
                        z_zeilen += 1
                        spalte = 0
                    Case "*"
                        'Listenpunkt einfügen:
                        If listen.Count > 0 Then
                            ausrichtungsumbruch(e_ausrichtung.links)
                            ' The counter is raised before formatting. write_str ends the marker
                            ' at the current position, so it hangs in the indent left of the item
                            ' text.
                            listenzähler(listenzähler.Count - 1) += 1
                            write_str(text, listenstr(listenzähler.Count - 1) & " ", pos)
                        End If
                        If in_table Then
                            ' The -1 default tells whether a width was given, so only a parseable
                            ' parameter overrides this column's width.
                            If s2d(param, e_unit.mm, -1) <> -1 Then spaltenbreiten(spalte) = s2d(param, e_unit.mm, 50)

                            Dim index2 As Integer = str_index_of_any(spaltenendtags, str, pointer)
                            ' When the end tag is found only at the string's last character, the
                            ' cell is extended to include it; Math.Max keeps the length from going
                            ' negative.
                            If index2 = str.Length - 1 Then index2 = str.Length
                            Dim str2 As String = str.Substring(pointer + 1, Math.Max(index2 - pointer - 1, 0))
                            Dim text2 As New List(Of c_buchstabe)
                            ' Lays out the cell recursively with its column alignment tag
                            ' prefixed. inside_table suppresses line breaks and contour mapping
                            ' there.
                            Dim a As New c_arranger(text2, spaltenausrichtungen(spalte) & str2, spaltenbreiten(spalte), True, kontur, f, schriftgröße)
                            For i As Integer = 0 To text2.Count - 1
                                ' Cell glyphs move right by the widths of the earlier columns and
                                ' are forced onto this row. Left alignment stops the outer pass
                                ' from aligning them a second time.
                                text2(i).pos.X += spaltenstart(spalte)
                                text2(i).zeile = z_zeilen
                                text2(i).ausrichtung = e_ausrichtung.links
                                text.Add(text2(i))

                            Next
                            spalte += 1
                            ' The loop increment then lands on the '<' of the end tag, so that tag
                            ' is parsed next.
                            pointer = index2 - 1
                        End If
                End Select
            Else
                If str(pointer) = Chr(32) Then
                    ' Remembers where the space glyph will sit in text, the candidate break point
                    ' for wrapping.
                    umbruchpos = text.Count
                    umbruchf = f.copy()
                    umbruchgröße = schriftgröße
                    umbruchfonts = New List(Of String)(fonts)
                    umbruchgrößen = New List(Of Double)(textgröße)
                End If
                Dim c As c_buchstabe = schrift.get_buchstabenkopie(str(pointer), f, schriftgröße)
                c.schriftgröße = schriftgröße
                ' Kerning against the previous glyph is scaled by size and the spacing factor, and
                ' skipped at line start.
                If Not zeilenstart Then pos.X += schrift.return_kerning(text.Last, c) * c.schriftgröße * spacing
                c.zusatzinfo(pointer, schriftgröße, ausrichtung, z_zeilen, pos)
                pos.X += c.schriftbreite
                ' Wrap when past the width and a space exists on this line, or on every CR; the
                ' branch does nothing inside a table.
                If (pos.X > breite AndAlso umbruchpos > -1) OrElse str(pointer) = Chr(13) Then

                    'Zeilenumbruch:
                    If Not inside_table Then
                        If str(pointer) = Chr(13) Then text.Add(c)
                        If umbruchpos > -1 AndAlso str(pointer) <> Chr(13) Then
                            ' Rewinds the string pointer to the position stored for the space
                            ' glyph. For "ab cd" overflowing at 'd', " cd" is removed and 'c' is
                            ' laid out again on the new line.
                            If umbruchpos < text.Count Then pointer = text(umbruchpos).index
                            f = umbruchf.copy()
                            schriftgröße = umbruchgröße
                            fonts = New List(Of String)(umbruchfonts)
                            textgröße = New List(Of Double)(umbruchgrößen)
                            text.RemoveRange(umbruchpos, text.Count - umbruchpos)
                        End If
                        pos.X = einrückung()
                        z_zeilen += 1
                        zeilenstart = True
                        umbruchpos = -1
                    End If
                Else
                    'Zeichen hinzufügen:
                    text.Add(c)
                    ' CR and LF do not end line-start state, so the first visible glyph gets no
                    ' kerning against them.
                    If str(pointer) <> Chr(13) AndAlso str(pointer) <> Chr(10) Then zeilenstart = False
                End If
            End If
        Next

        For i As Integer = 0 To text.Count - 1
            With text(i)
                Dim z As Integer = .zeile
                ' Line-break glyphs count toward the height only when they begin a line, so an
                ' empty line still gets a height.
                If (.c <> Chr(13) AndAlso .c <> Chr(10)) OrElse i > 0 AndAlso text(i - 1).zeile <> .zeile Then iflarger(.schriftgröße * linespacing, zeilen(z).height)
                iflarger(.pos.X + .schriftbreite, zeilen(z).width)
                zeilen(z).ausrichtung = .ausrichtung
                If i > 0 AndAlso text(i - 1).zeile <> z Then
                    zeilen(z).start = i
                    zeilen(z - 1).ende = i - 1

                End If
            End With
        Next
        zeilen(z_zeilen).ende = text.Count - 1

        'Beginn der Zeilen nach oben verschieben
        zeilen(0).height = 0
        For i As Integer = 2 To z_zeilen
            zeilen(i).height += zeilen(i - 1).height
        Next
        For i As Integer = 0 To text.Count - 1
            ' Y is negative, so lines go downward.
            text(i).pos.Y = -zeilen(text(i).zeile).height
        Next

        'Rechtsbündig / Zentriert / Block:
        For z As Integer = 0 To z_zeilen
            With zeilen(z)
                ' xshift is the free space left on the line: half of it centres the line, and all
                ' of it right-aligns it.
                Dim xshift As Double = breite - .width
                Select Case .ausrichtung
                    Case e_ausrichtung.zentriert
                        For i As Integer = .start To .ende
                            text(i).pos.X += xshift / 2
                        Next
                    Case e_ausrichtung.rechts
                        For i As Integer = .start To .ende
                            text(i).pos.X += xshift
                        Next
                    Case e_ausrichtung.block
                        ' Block alignment spreads the free space over the gaps between glyphs,
                        ' except on the last line and on lines ended by CR. Width 100 with line
                        ' width 90 and 6 glyphs gives 5 gaps of 2, so glyph k moves 2k.
                        If text(.ende).c <> Chr(13) AndAlso z < z_zeilen Then
                            xshift /= .ende - .start
                            Dim s As Double = xshift
                            For i As Integer = .start + 1 To .ende
                                text(i).pos.X += s
                                s += xshift
                            Next
                        End If
                End Select
            End With
        Next

        'Umwandeln auf gekrümmte Linie:
        If Not inside_table Then

            ' Without a curve, every glyph is simply shifted by the contour's first point.
            Dim offset As s_punkt = kontur.First
            If kontur.Count > 1 Then

                For i As Integer = 0 To text.Count - 1
                    With text(i)
                        Dim a, b As s_punkt
                        ' On a curve, x is read as a distance along the contour. The glyph sits at
                        ' that point, rotated by the chord across its width, with Y added as an
                        ' offset.
                        a = kontur.interpolationspunkt_a(.pos.X)
                        b = kontur.interpolationspunkt_a(.pos.X + .schriftbreite)
                        .drehung = linienwinkel(a, b)
                        .pos = p_plus(a, 0, .pos.Y, 0)
                    End With
                Next

                ' Positions on the curve are already absolute, so no further offset applies.
                offset = p_create(0)

            End If

            For i As Integer = 0 To text.Count - 1
                ' Outlines are rotated about the origin before being scaled by the glyph size and
                ' moved to its position, so the rotation does not move them.
                Dim rm As New rm_2d(text(i).drehung, p_create(0))
                For Each ko As c_kontur In text(i).konturen
                    ko.rotate_me_xy(rm)
                    ko.scale_shift_me_xy(text(i).schriftgröße, p_plus(text(i).pos, offset))
                Next
                For Each ko As c_kontur In text(i).carves
                    ko.rotate_me_xy(rm)
                    ko.scale_shift_me_xyr(text(i).schriftgröße, p_plus(text(i).pos, offset))
                Next
            Next

        End If
    End Sub

#Region "Texteinrückungen"
    Dim linespacing As Double = 1.5
    Dim spacing As Double = 1
    Dim search() As String = {vbCrLf & "<list>", vbCrLf & "<table>", "</list>" & vbCrLf, "</table>" & vbCrLf, vbCrLf & "<*>", vbCrLf & "<row>"}
    Dim replace() As String = {"<list>", "<table>", "</list>", "</table>", "<*>", "<row>"}
    ''' <summary>
    ''' Matches an installed font family case-insensitively and returns its own spelling. Two other
    ''' names are accepted, and anything else becomes Arial.
    ''' </summary>
    Public Function check_font(ByVal s As String) As String

        For Each fontpointer As System.Drawing.FontFamily In System.Drawing.FontFamily.Families
            If fontpointer.Name.ToLower = s.ToLower Then
                Return fontpointer.Name
            End If
        Next

        Select Case s.ToLower
            Case "calleza cad"
                Return "Calleza CAD"
            Case "calleza matrix"
                Return "Calleza Matrix"
            Case Else
                Return "Arial"
        End Select

    End Function
    ''' <summary>
    ''' Removes line breaks next to block tags, in array order, so they add no empty lines beside
    ''' lists, tables, items or rows.
    ''' </summary>
    Function searchreplace(ByVal s As String) As String
        For i As Integer = 0 To UBound(search)
            s = s.Replace(search(i), replace(i))
        Next
        Return s
    End Function
#Region "Einrückung"
    ''' <summary>
    ''' Sum of the widths before the given column: widths 50 and 30 put column 2 at 80.
    ''' </summary>
    Private Function spaltenstart(ByVal spalte As Integer) As Double
        spaltenstart = 0
        For i As Integer = 0 To spalte - 1
            spaltenstart += spaltenbreiten(i)
        Next
    End Function
    ''' <summary>
    ''' Total of all nested indents, the x position where a new line starts.
    ''' </summary>
    Private Function einrückung() As Double
        einrückung = 0
        For Each x As Double In einrückungen
            einrückung += x
        Next
    End Function
#End Region
    ''' <summary>
    ''' Glyph widths and pair kerning at size 1, times the current size; the spacing factor is not
    ''' applied here.
    ''' </summary>
    Public Function measurestring(ByVal s As String) As Double
        measurestring = 0
        For i As Integer = 0 To s.Count - 1
            measurestring += schrift.get_buchstabenkopie(s(i), f, 1).rohbreite
        Next
        For i As Integer = 0 To s.Count - 2
            measurestring += schrift.return_kerning(schrift.get_buchstabenkopie(s(i), f, 1), schrift.get_buchstabenkopie(s(i + 1), f, 1))
        Next
        measurestring *= schriftgröße
    End Function
    ''' <summary>
    ''' Builds a list marker from the format string: '1' is the counter, 'a'/'A' letters, 'i'/'I'
    ''' Roman numerals, and 'x' the parent marker. Format "x.1" under a parent "1" at 2, with
    ''' counter 3, gives "2.3"; an empty format gives "-".
    ''' </summary>
    Private Function listenstr(ByVal index As String) As String

        If listen(index) = "" Then Return "-"

        listenstr = ""

        For Each c As Char In listen(index)
            Select Case c
                Case "x"
                    If index > 0 Then listenstr += listenstr(index - 1)
                Case "1"
                    listenstr += listenzähler(index).ToString
                Case "a"
                    listenstr += Chr(Asc("a") + listenzähler(index) - 1)
                Case "A"
                    listenstr += Chr(Asc("A") + listenzähler(index) - 1)
                Case "i"
                    listenstr += int2roman(listenzähler(index)).ToLower
                Case "I"
                    listenstr += int2roman(listenzähler(index))
                Case Else
                    listenstr += c
            End Select
        Next
    End Function
    ''' <summary>
    ''' p is a copy, so writing the marker does not advance the layout position. It starts one
    ''' marker-width left of p.
    ''' </summary>
    Private Sub write_str(ByRef text As List(Of c_buchstabe), ByVal s As String, ByVal p As s_punkt)
        p.X -= measurestring(s)
        For i As Integer = 0 To s.Count - 1
            Dim c As c_buchstabe = schrift.get_buchstabenkopie(s(i), f, schriftgröße)
            c.schriftgröße = schriftgröße
            If i > 0 Then p.X += schrift.return_kerning(text.Last, c) * c.schriftgröße
            c.zusatzinfo(i, schriftgröße, ausrichtung, z_zeilen, p)
            p.X += c.schriftbreite
            text.Add(c)
        Next
    End Sub
    ''' <summary>
    ''' A new line number is used only if the current line has content, so consecutive block tags do
    ''' not create empty lines.
    ''' </summary>
    Private Sub ausrichtungsumbruch(ByVal ausrichtung As e_ausrichtung)
        Me.ausrichtung = ausrichtung
        pos.X = einrückung()
        If Not zeilenstart Then z_zeilen += 1
        zeilenstart = True
        umbruchpos = -1
    End Sub
    ''' <summary>
    ''' Greedy: takes the largest value that fits each time, so 14 gives "X" then "IV", i.e. "XIV".
    ''' Zero or negative gives "".
    ''' </summary>
    Private Function int2roman(ByVal i As Integer) As String

        Dim rztxt() As String = {"M", "CM", "D", "CD", "C", "L", "XL", "X", "IX", "V", "IV", "I"}
        Dim rznr() As Integer = {1000, 900, 500, 400, 100, 50, 40, 10, 9, 5, 4, 1}
        int2roman = ""
        While i > 0
            For x As Integer = 0 To UBound(rztxt)
                If i >= rznr(x) Then
                    int2roman += rztxt(x)
                    i -= rznr(x)
                    Exit For
                End If
            Next x
        End While

    End Function
#End Region


End Class
''' <summary>
''' Font name with bold and italic flags. opensave passes the three fields to binaryfile in a fixed
''' order; equality compares all three, and copy gives layout code its own instance to change.
''' </summary>
Public Class c_fontinfo
    Public font As String = "Arial"
    Public bold As Boolean = False
    Public italic As Boolean = False
    Public Sub New()
    End Sub
    Public Sub New(ByVal f As binaryfile)
        opensave(f)
    End Sub
    Public Sub New(ByVal font As String, ByVal bold As Boolean, ByVal italic As Boolean)
        Me.font = font
        Me.bold = bold
        Me.italic = italic
    End Sub
    Public Sub opensave(ByVal f As binaryfile)
        f.IO_S(font)
        f.IO_Bool(bold)
        f.IO_Bool(italic)
    End Sub
    Public Shared Operator <>(ByVal x As c_fontinfo, ByVal y As c_fontinfo) As Boolean
        Return Not (x = y)
    End Operator
    Public Shared Operator =(ByVal x As c_fontinfo, ByVal y As c_fontinfo) As Boolean
        Return x.font = y.font AndAlso x.italic = y.italic AndAlso x.bold = y.bold
    End Operator
    Public Function copy() As c_fontinfo
        Return New c_fontinfo(font, bold, italic)
    End Function
End Class
''' <summary>
''' One kerning entry for a character pair in a font. Equality ignores the kerning value, so it
''' identifies which pair an entry belongs to.
''' </summary>
Public Class c_kerning
    Private c1 As Char = Chr(0)
    Private c2 As Char = Chr(0)
    Private fontinfo As c_fontinfo
    Public kerning As Double = 0

    Public Sub New(ByVal c1 As Char, ByVal c2 As Char, ByVal fontinfo As c_fontinfo, ByVal kerning As Double)
        Me.c1 = c1
        Me.c2 = c2
        Me.fontinfo = fontinfo
        Me.kerning = kerning
    End Sub
    Public Sub New(ByVal f As binaryfile)
        opensave(f)
    End Sub
    Public Sub opensave(ByVal f As binaryfile)
        f.IO_S(c1)
        f.IO_S(c2)
        ' When reading, a new c_fontinfo is built from the file; otherwise the existing one is
        ' written. Both happen at the same point in the field order.
        If f.Read Then fontinfo = New c_fontinfo(f) Else fontinfo.opensave(f)
        f.IO_D(kerning)
    End Sub
    Public Shared Operator <>(ByVal x As c_kerning, ByVal y As c_kerning) As Boolean
        Return Not (x = y)
    End Operator
    Public Shared Operator =(ByVal x As c_kerning, ByVal y As c_kerning) As Boolean
        Return x.c1 = y.c1 AndAlso x.c2 = y.c2 AndAlso x.fontinfo = y.fontinfo
    End Operator
End Class
