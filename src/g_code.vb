''' <summary>
''' Turns the machining contours into G-code text and, alongside it, a list of simulation points
''' that the preview draws. programmieren opens the writer t, calls programmstart (which begins with
''' reset), hands each contour to fräsobjekte.programmieren in order, and finishes with
''' programmende. Every straight or arc move goes through g0x. g0x formats the coordinates, compares
''' them with lastline so that unchanged words can be left out, orders the words through outputclass
''' and delimitermatrix, and feeds sim_add. While flooping is on, the g00/g01 calls only fill
''' floopbuffer, and stop_floop replays them with a circular offset added. paint later draws sim
''' onto a cached bitmap, up to the position chosen in the preview.
''' </summary>
Public Class g_code
    ''' <summary>
    ''' Separator placed between a word of one rank (first index) and the next joined word of a
    ''' higher rank (second index). reset fills ranks 1 to 8 with setup.trennzeichen and then
    ''' overrides entries from setup.trennzeichenmatrix. The bounds 0 to 10 match
    ''' outputclass.max_rank.
    ''' </summary>
    Public delimitermatrix(10, 10) As String
    Public setup As New postprozessor

    ''' <summary>
    ''' Number of the next numbered block. reset starts it at setup.n_start, and write_codeline
    ''' advances it by setup.n_schrittweite after each numbered line.
    ''' </summary>
    Public last_n As Integer

    ''' <summary>
    ''' One substitution pair taken from a "von|nach" line of setup.zeichen_ersetzen and applied by
    ''' sonderzeichenersetzen.
    ''' </summary>
    Private Structure zeichenersetzungs_struct
        Public von As String
        Public nach As String
    End Structure
    ''' <summary>
    ''' One emitted move, holding both its numeric values and their formatted strings. g0x compares
    ''' the strings, not the numbers, with the previous line to decide which words to write again.
    ''' </summary>
    Public Structure progzeile_struct
        Public p As stuct_punkt.punktstruktur
        Public i As Single
        Public j As Single
        Public f As Single
        Public s As Single
        Public t As Integer
        Public str_x As String
        Public str_y As String
        Public str_z As String

        Public str_i As String
        Public str_j As String
        Public str_f As String
        Public str_s As String

        Public str_cmd As String

    End Structure
    ''' <summary>
    ''' The last move written. reset fills it with -99999.9 and empty strings so that the first move
    ''' differs in every word. A t of -1 means no tool is selected yet.
    ''' </summary>
    Public lastline As progzeile_struct

    ''' <summary>
    ''' Offset subtracted from every Z before output. reset leaves it at 0 unless the zero point
    ''' lies on the machine table.
    ''' </summary>
    Public nullpunkt_z As Single
    ''' <summary>
    ''' Largest effective depth that reset found among the contours; it serves as the default part
    ''' thickness and fills &lt;maxtiefe&gt;.
    ''' </summary>
    Public maxfrästiefe As Single
    ''' <summary>
    ''' Path length and time, both summed by sim_add; the time is length divided by the feed of the
    ''' last written line.
    ''' </summary>
    Public fräsprogrammlänge As Single
    Public fräsprogrammzeit As Single
    ''' <summary>
    ''' Spindle speed, linear feed and plunge feed of the current tool, set by the tool-change
    ''' methods. g01 and g23 use lvorschub when schnell is True and zvorschub otherwise.
    ''' </summary>
    Public drehzahl As Single
    Public lvorschub As Single
    Public zvorschub As Single
    ''' <summary>
    ''' Index into fräsobjekte.items used to fill the &lt;name&gt;, &lt;tiefe&gt; and
    ''' &lt;starttiefe&gt; placeholders.
    ''' </summary>
    Public aktuellekontur As Integer
    Public teilabmessungen As minmax
    Public t As writetext
    ''' <summary>
    ''' Set when the cut-on text has been written, so that nc_schnitt_an and nc_schnitt_aus emit
    ''' their blocks only when the state changes.
    ''' </summary>
    Public schnitt_on As Boolean = False

    Private zeichenliste As List(Of zeichenersetzungs_struct)
    ''' <summary>
    ''' Names of the used tools, each in parentheses on its own line, inserted for
    ''' &lt;werkzeugliste&gt; in 2D templates.
    ''' </summary>
    Private werkzeugliste2d As String = ""
    Private werkzeugliste3d As String = ""

    ''' <summary>
    ''' Current angle of the circular floop offset; floop_punkt advances it by floopstep for each
    ''' point it produces.
    ''' </summary>
    Public floopwinkel As Single = 0
    ''' <summary>
    ''' While True, g00/g01 append to floopbuffer instead of writing code, and g23 interpolates
    ''' through g01.
    ''' </summary>
    Public flooping As Boolean = False
    ''' <summary>
    ''' One buffered move: its target point, whether it was a rapid, and whether it used the linear
    ''' feed.
    ''' </summary>
    Public Structure floopstruct
        Public p As stuct_punkt.punktstruktur
        Public g00 As Boolean
        Public schnell As Boolean
    End Structure
    Public floopbuffer As New List(Of floopstruct)
    Public floopradius As Single = 0
    Public floopvorschub As Single = 0
    ''' <summary>
    ''' Points per full floop circle. floopstep = 360 / floopschritte, so 36 gives steps of 10.
    ''' </summary>
    Public floopschritte As Single = 36
    Public floopstep As Single = 0
    Public floopdir As Single = 1

    ''' <summary>
    ''' Cached image of the toolpath drawn so far. paint recreates it whenever the display size
    ''' changes.
    ''' </summary>
    Public simbitmap As New Bitmap(1, 1)
    ''' <summary>
    ''' Simulation points, stored with Z negated and carrying the cumulative path length in pos.
    ''' </summary>
    Public sim As New List(Of struct_misc.simpunktstruktur)
    Public sim_zmax As Single
    Public simbereich_min As stuct_punkt.punktstruktur
    Public simbereich_max As stuct_punkt.punktstruktur
    ''' <summary>
    ''' Tells paint to clear the bitmap and draw again from the start.
    ''' </summary>
    Public complete_repaint As Boolean = False
    ''' <summary>
    ''' Preview position up to which the bitmap already holds the path; paint skips segments that
    ''' end at or before it.
    ''' </summary>
    Public last_sim_paint_pos As Single = 0
    Public sim_paint_startpos As Single = 0

    ''' <summary>
    ''' Copied into each simulation point. paint draws a segment in the depth colour only when
    ''' neither of its two points carries this flag.
    ''' </summary>
    Public flag_positionieren As Boolean = False

    ''' <summary>
    ''' Bereich der Simulationspunkte (für das Einpassen der Ansicht im SIM-Modus).
    ''' </summary>
    Public Function sim_area() As minmax
        Return New minmax(simbereich_min, simbereich_max)
    End Function
    ''' <summary>
    ''' When True, sim_add records nothing. programmieren sets it from show_vorschau, and sim_add
    ''' may set it after asking the user.
    ''' </summary>
    Public sim_disable As Boolean = False

    ''' <summary>
    ''' Prepares every per-run value before a program is written: the tool list, substitution pairs,
    ''' delimiter table, effective depths, part bounds, Z zero offset, the lastline sentinels and
    ''' the empty simulation.
    ''' </summary>
    Public Sub reset()
        ' Single.MaxValue marks that the automatic depth has not been asked for yet, so the user
        ' is asked at most once per reset even when several contours need it.
        Dim maxtiefe As Single = Single.MaxValue

        fräsprogrammlänge = 0
        fräsprogrammzeit = 0
        maxfrästiefe = 0
        aktuellekontur = 0
        schnitt_on = False

        last_n = setup.n_start

        werkzeugliste2d = ""
        ' Collects the names of the tools that tools.is_used reports for this run.
        For i As Integer = 0 To tools.tools.Count
            If tools.is_used(i, False) = True Then
                werkzeugliste2d &= "(" & tools.get_name(i) & ")" & vbNewLine
            End If
        Next
        werkzeugliste2d = werkzeugliste2d.Trim

        werkzeugliste3d = ""
        werkzeugliste3d = werkzeugliste3d.Trim

        zeichenliste = New List(Of zeichenersetzungs_struct)
        ' Splitting on CChar(vbNewLine) splits on CR only, so the LF that remains is stripped
        ' next. A line counts only if it holds exactly one bar; for example "ä|ae" maps "ä" to
        ' "ae", while lines with no bar or two bars are dropped.
        For Each zeile As String In setup.zeichen_ersetzen.Split(CChar(vbNewLine))
            zeile = zeile.Replace(vbCr, "")
            zeile = zeile.Replace(vbLf, "")
            Dim s() As String = zeile.Split(CChar("|"))
            If UBound(s) = 1 Then
                Dim struct As zeichenersetzungs_struct = Nothing
                struct.von = s(0)
                struct.nach = s(1)
                zeichenliste.Add(struct)
            End If
        Next

        ' Arc output mode and whether arc centres are relative both come from the postprocessor
        ' pp.
        setup.kreise_verwenden = pp.use_arcs
        setup.kreise_relativ = pp.arc_coordinates_relative

        For i As Integer = 1 To 8
            For k As Integer = 1 To 8
                delimitermatrix(i, k) = setup.trennzeichen
            Next
        Next
        ' Each line gives a first rank digit, a second rank digit and a delimiter character; for
        ' example "35," sets delimitermatrix(3, 5) to ",". A short or non-numeric line, or a rank
        ' outside 0 to 10, throws. The note box is then shown, and entries set by earlier lines
        ' stay in place.
        Try
            If setup.trennzeichenmatrix <> "" Then
                For Each zeile As String In setup.trennzeichenmatrix.Split(CChar(vbNewLine))
                    zeile = zeile.Trim
                    delimitermatrix(CInt(str2s(zeile.Chars(0), einheit.keine, 0)), CInt(str2s(zeile.Chars(1), einheit.keine, 0))) = zeile.Chars(2)
                Next
            End If
        Catch ex As Exception
            hinweisbox("hw_trennzeichenmatrix", Nothing)
        End Try

        ' Halt and V-carve elements get no effective depth here and do not count toward
        ' maxfrästiefe.
        For Each element As class_items In fräsobjekte.items
            If element.typ <> enumerationen.kt.halt AndAlso element.typ <> enumerationen.kt.vcarve Then
                element.tatsächlichetiefe = element.tiefe
                ' A contour whose depth equals this exact value takes the automatic depth instead.
                If element.tatsächlichetiefe = 100000000.0F Then
                    If maxtiefe = Single.MaxValue Then
                        ' The user is asked for the automatic depth only when Z is written as
                        ' numbers rather than as up/down words. The query offers the stored
                        ' default (3), accepts 0.01 to 1000000 and stores the answer as the new
                        ' default; in all other cases the depth is 1.
                        If gcode.setup.z_ausgeben = True AndAlso gcode.setup.z_hoch_runter = False Then
                            maxtiefe = abs(wertabfragen("f_automatiktiefe", standards.get_key("automatiktiefe", 3), einheit.länge, 0.01F, 1000000.0F))
                            standards.set_key("automatiktiefe", maxtiefe)
                        Else
                            maxtiefe = 1
                        End If
                    End If
                    element.tatsächlichetiefe = maxtiefe
                End If
                If maxfrästiefe < element.tatsächlichetiefe Then
                    maxfrästiefe = element.tatsächlichetiefe
                End If
            End If
        Next
        ' Part bounds are needed for the <xmin> to <ymax> placeholders.
        teilabmessungen = fräsobjekte.get_bereich(False)

        setup.nullpunkt_maschinentisch = nullpunkt_maschinentisch
        nullpunkt_z = 0
        ' With the zero point on the table, the Z offset is the part thickness: the STL model
        ' height if a model is loaded, otherwise a queried value (default maxfrästiefe) or
        ' maxfrästiefe itself.
        If setup.nullpunkt_maschinentisch = True Then
            If stl IsNot Nothing AndAlso stl.original.Count > 0 Then
                nullpunkt_z = CSng(stl.size.z)
            Else
                If setup.nullpunkt_dicke_abfragen = True Then
                    nullpunkt_z = abs(wertabfragen("f_werkstückdicke", maxfrästiefe, einheit.länge, 0.01F, 1000000.0F))
                Else
                    nullpunkt_z = maxfrästiefe
                End If
            End If
        End If

        ' -99999.9 is the marker that g0x, check, sim_add and floop_normal treat as "no coordinate
        ' yet".
        lastline.p = punkt_create(-99999.9F, -99999.9F, -99999.9F, 0)
        lastline.i = -99999.9F
        lastline.j = -99999.9F
        lastline.f = -99999.9F
        lastline.s = -99999.9F
        lastline.t = -1
        lastline.str_x = ""
        lastline.str_y = ""
        lastline.str_z = ""
        lastline.str_i = ""
        lastline.str_j = ""
        lastline.str_f = ""
        lastline.str_s = ""
        lastline.str_cmd = ""

        ' Restarts the order counter reported by <reihenfolge>.
        aktuellereihenfolge = 0

        ' The bounds start inverted so that punkt_lowervalues and punkt_uppervalues in sim_add
        ' narrow them onto real points.
        sim.Clear()
        simbereich_min = punkt_create(Single.MaxValue)
        simbereich_max = punkt_create(Single.MinValue)
        sim_zmax = Single.MinValue

        scr.rotation = punkt_create(0)
    End Sub

    ''' <summary>
    ''' Converts a value to the user unit, multiplies it by the scale and formats it with the unit's
    ''' precise format or sonderformat. Both "," and "." are then replaced by setup.dezimalpunkt,
    ''' whichever the culture produced, and the result is left-padded to the length of the format.
    ''' Example: 1.5 with format "0.000" and dezimalpunkt "." gives "1.500".
    ''' </summary>
    Private Function format_g_code_zahl(zahl As Single, einheit As einheit, skalierung As Single, sonderformat As String) As String
        Dim format As String = einheiten.format_präzise(einheit)
        If sonderformat <> "" Then
            format = sonderformat
        End If

        zahl = CSng(einheiten.to_user(zahl, einheit) * skalierung)

        format_g_code_zahl = Strings.Format(zahl, format).Replace(",", setup.dezimalpunkt).Replace(".", setup.dezimalpunkt)
        format_g_code_zahl = format_g_code_zahl.PadLeft(format.Length, " "c)
    End Function
    ''' <summary>
    ''' Length in CNC units with an axis-specific scale and format; g0x passes a negated scale for
    ''' Z.
    ''' </summary>
    Public Function format_weg(weg As Single, skalierung As Single, format As String) As String
        format_weg = format_g_code_zahl(weg, einheit.länge_cnc, skalierung, format)
    End Function
    Public Function format_f(f As Single) As String
        format_f = format_g_code_zahl(f, einheit.vorschub_cnc, setup.f_skalierung, setup.f_format)
    End Function
    Public Function format_s(s As Single) As String
        format_s = format_g_code_zahl(s, einheit.rpm, setup.s_skalierung, setup.s_format)
    End Function

    ''' <summary>
    ''' Does nothing when the tool is already selected. The tool-change template is written only if
    ''' an earlier tool exists (t &lt;&gt; -1), so the first tool is announced by the start template
    ''' instead. The feeds and the speed are loaded in every other case.
    ''' </summary>
    Public Sub nc_toolchange_2d(werkzeug As Integer)
        If werkzeug = lastline.t Then
            Exit Sub
        End If

        If lastline.t <> -1 Then
            write_multiline(parse_werkzeugstring_2d(pp.txt_tool_change, werkzeug))
        End If
        drehzahl = tools.g(enumerationen.te.drehzahl, werkzeug)
        lvorschub = tools.g(enumerationen.te.lvorschub, werkzeug)
        zvorschub = tools.g(enumerationen.te.zvorschub, werkzeug)

        lastline.t = werkzeug
    End Sub

    ''' <summary>
    ''' The change template is written only when roughing and finishing use different tools, by
    ''' number or by name. The operation's single feed serves for both linear and plunge moves.
    ''' </summary>
    Public Sub nc_toolchange_3d(arbeitsgang As arbeitsgang)
        If lastline.t <> -1 Then
            If stl.schruppen.werkzeugnummer <> stl.schlichten.werkzeugnummer OrElse stl.schruppen.werkzeugname <> stl.schlichten.werkzeugname Then
                write_multiline(parse_werkzeugstring_3d(pp.txt_tool_change, arbeitsgang))
            End If
        End If

        drehzahl = arbeitsgang.drehzahl
        lvorschub = arbeitsgang.vorschub
        zvorschub = arbeitsgang.vorschub

        lastline.t = arbeitsgang.werkzeugnummer
    End Sub

    ''' <summary>
    ''' Writes the tool-change template again for the current tool.
    ''' </summary>
    Public Sub nc_stop()
        write_multiline(parse_werkzeugstring_2d(pp.txt_tool_change, lastline.t))
    End Sub

    Public Sub nc_objektstart()
        write_multiline(parse_werkzeugstring_2d(pp.txt_object, lastline.t))
    End Sub

    ''' <summary>
    ''' Writes the cut-on template only on the change from off to on.
    ''' </summary>
    Public Sub nc_schnitt_an()
        If schnitt_on = False Then
            write_multiline(parse_werkzeugstring_2d(pp.txt_laser_on, lastline.t))
        End If
        schnitt_on = True
    End Sub

    ''' <summary>
    ''' Writes the cut-off template only on the change from on to off.
    ''' </summary>
    Public Sub nc_schnitt_aus()
        If schnitt_on = True Then
            write_multiline(parse_werkzeugstring_2d(pp.txt_laser_off, lastline.t))
        End If
        schnitt_on = False
    End Sub

    ''' <summary>
    ''' Fills the placeholders shared by the 2D and 3D templates; returns "" for a null template.
    ''' The other template fillers call this first and then add their own tags.
    ''' </summary>
    Public Function parse_werkzeugstring(ByVal s As String) As String
        If s Is Nothing Then Return ""
        s = s.Replace("<version>", CStr(7))
        s = s.Replace("<build>", Format(c_build, "0.000"))
        s = s.Replace("<dateiname>", dlg_file_save.FileName)
        s = s.Replace("<projektname>", projekt_namensvorschlag)

        s = s.Replace("<längeneinheit>", einheiten.bezeichnung(einheit.länge))
        s = s.Replace("<vorschubeinheit>", einheiten.bezeichnung(einheit.vorschub))

        s = s.Replace("<längeneinheit_cnc>", einheiten.bezeichnung(einheit.länge_cnc))
        s = s.Replace("<vorschubeinheit_cnc>", einheiten.bezeichnung(einheit.vorschub_cnc))

        s = s.Replace("<nullpunkt>", bool2str(setup.nullpunkt_maschinentisch, "Auf Maschinentisch", "Auf Teileoberseite"))
        s = s.Replace("<z_richtung>", bool2str(pp.z.scale < 0, "positive Z-Werte nach unten", "negative Z-Werte nach unten"))

        s = s.Replace("<sicherheitshöhe>", s2str(sicherheitshöhe, einheit.länge, "", False, False))
        s = s.Replace("<sicherheitshöhe_cnc>", format_weg(sicherheitshöhe, setup.z_skalierung, setup.z_format))
        Return s
    End Function

    ''' <summary>
    ''' Operation, model-size and tool tags for 3D templates. The character substitution runs last,
    ''' so it also rewrites the values that were inserted.
    ''' </summary>
    Public Function parse_werkzeugstring_3d(ByVal s As String, arbeitsgang As arbeitsgang) As String
        If s Is Nothing Then Return ""
        s = parse_werkzeugstring(s)

        s = s.Replace("<arbeitsgang>", arbeitsgang.bezeichnung)

        s = s.Replace("<modellx>", s2str(CSng(stl.size.x), einheit.länge, "", False, False))
        s = s.Replace("<modelly>", s2str(CSng(stl.size.y), einheit.länge, "", False, False))
        s = s.Replace("<modellz>", s2str(CSng(stl.size.z), einheit.länge, "", False, False))

        s = s.Replace("<werkzeugliste>", werkzeugliste3d)
        With arbeitsgang
            s = s.Replace("<t>", CStr(.werkzeugnummer))
            s = s.Replace("<n>", .werkzeugname)
            s = s.Replace("<durchmesser>", s2str(.durchmesser, einheit.länge, "", False, False))
            s = s.Replace("<f>", s2str(.vorschub, einheit.vorschub_cnc, "", False, False))
            s = s.Replace("<kantenradius>", s2str(.kantenradius, einheit.länge, "", False, False))
            s = s.Replace("<zustellung>", s2str(.tiefenzustellung, einheit.länge, "", False, False))
            s = s.Replace("<schrittweite>", s2str(.Schrittweite, einheit.länge, "", False, False))
            s = s.Replace("<aufmass>", s2str(.aufmass, einheit.länge, "", False, False))
            s = s.Replace("<s>", format_s(.drehzahl))
        End With
        Return sonderzeichenersetzen(s)
    End Function

    ''' <summary>
    ''' Contour tags read fräsobjekte.items(aktuellekontur), so aktuellekontur must be a valid index
    ''' whenever items exist; with an empty list those tags remain unreplaced. Tool values are read
    ''' by tool index werkzeug.
    ''' </summary>
    Public Function parse_werkzeugstring_2d(ByVal s As String, werkzeug As Integer) As String
        If s Is Nothing Then Return ""
        s = parse_werkzeugstring(s)
        s = s.Replace("<kreiskoordinaten>", bool2str(setup.kreise_relativ, "relativ", "absolut"))

        s = s.Replace("<fräsrichtung>", bool2str(gleichlauf, "Gleichlauf", "Gegenlauf"))
        s = s.Replace("<werkzeugliste>", werkzeugliste2d)
        s = s.Replace("<reihenfolge>", CStr(aktuellereihenfolge))

        If fräsobjekte.items.Count > 0 Then
            s = s.Replace("<name>", fräsobjekte.items(aktuellekontur).name)

            s = s.Replace("<tiefe>", s2str(fräsobjekte.items(aktuellekontur).tatsächlichetiefe, einheit.länge, "", False, False))
            s = s.Replace("<tiefe_cnc>", format_weg(fräsobjekte.items(aktuellekontur).tatsächlichetiefe, setup.z_skalierung, setup.z_format))

            s = s.Replace("<starttiefe>", s2str(fräsobjekte.items(aktuellekontur).starttiefe, einheit.länge, "", False, False))
            s = s.Replace("<starttiefe_cnc>", format_weg(fräsobjekte.items(aktuellekontur).starttiefe, setup.z_skalierung, setup.z_format))
        End If

        s = s.Replace("<xmin>", s2str(CSng(teilabmessungen.min.x), einheit.länge, "", False, False))
        s = s.Replace("<xmin_cnc>", format_weg(CSng(teilabmessungen.min.x), setup.x_skalierung, setup.x_format))

        s = s.Replace("<xmax>", s2str(CSng(teilabmessungen.max.x), einheit.länge, "", False, False))
        s = s.Replace("<xmax_cnc>", format_weg(CSng(teilabmessungen.max.x), setup.x_skalierung, setup.x_format))

        s = s.Replace("<ymin>", s2str(CSng(teilabmessungen.min.y), einheit.länge, "", False, False))
        s = s.Replace("<ymin_cnc>", format_weg(CSng(teilabmessungen.min.y), setup.y_skalierung, setup.y_format))

        s = s.Replace("<ymax>", s2str(CSng(teilabmessungen.max.y), einheit.länge, "", False, False))
        s = s.Replace("<ymax_cnc>", format_weg(CSng(teilabmessungen.max.y), setup.y_skalierung, setup.y_format))

        s = s.Replace("<maxtiefe>", s2str(maxfrästiefe, einheit.länge, "", False, False))
        s = s.Replace("<maxtiefe_cnc>", format_weg(maxfrästiefe, setup.z_skalierung, setup.z_format))

        s = s.Replace("<t>", CStr(tools.g(enumerationen.te.nummer, werkzeug)))
        s = s.Replace("<n>", tools.get_name(werkzeug))
        s = s.Replace("<durchmesser>", s2str(tools.g(enumerationen.te.durchmesser, werkzeug), einheit.länge, "", False, False))
        s = s.Replace("<durchmesser_cnc>", format_weg(tools.g(enumerationen.te.durchmesser, werkzeug), setup.x_skalierung, setup.x_format))
        s = s.Replace("<f>", s2str(tools.g(enumerationen.te.lvorschub, werkzeug), einheit.vorschub_cnc, "", False, False))
        s = s.Replace("<f_cnc>", format_f(tools.g(enumerationen.te.lvorschub, werkzeug)))
        s = s.Replace("<eintauchvorschub>", s2str(tools.g(enumerationen.te.zvorschub, werkzeug), einheit.vorschub, "", False, False))
        s = s.Replace("<eintauchvorschub_cnc>", format_f(tools.g(enumerationen.te.zvorschub, werkzeug)))
        s = s.Replace("<spitzenwinkel>", s2str(tools.g(enumerationen.te.spitzenwinkel, werkzeug), einheit.grad, "", False, False))

        s = s.Replace("<zustellung>", s2str(tools.g(enumerationen.te.zustellung, werkzeug), einheit.länge, "", False, False))
        s = s.Replace("<zustellung_cnc>", format_weg(tools.g(enumerationen.te.zustellung, werkzeug), setup.z_skalierung, setup.z_format))

        s = s.Replace("<s>", format_s(tools.g(enumerationen.te.drehzahl, werkzeug)))
        ' The substitution runs after all tags are filled, so inserted names and numbers are
        ' rewritten too.
        Return sonderzeichenersetzen(s)
    End Function

    ''' <summary>
    ''' Pairs are applied in list order, so later pairs see the output of earlier ones. With "a|b"
    ''' followed by "b|c", an "a" ends up as "c".
    ''' </summary>
    Public Function sonderzeichenersetzen(ByVal s As String) As String
        If s Is Nothing Then Return ""

        For Each element As zeichenersetzungs_struct In zeichenliste
            s = s.Replace(element.von, element.nach)
        Next

        Return s
    End Function

    ''' <summary>
    ''' Turns &lt;tab&gt; into a tab and, when numbering is on, prefixes the block number. Example:
    ''' n_name "N", n_format "0000" and last_n 10 give "N0010" + separator + line, and last_n then
    ''' grows by the step.
    ''' </summary>
    Public Sub write_codeline(ByVal s As String)
        If s Is Nothing Then Exit Sub

        s = s.Replace("<tab>", vbTab)
        If setup.n_ausgeben = True Then
            t.writeline(setup.n_name & Format(last_n, setup.n_format).PadLeft(setup.n_format.Length, " "c) & setup.trennzeichen & s)
            last_n += setup.n_schrittweite
        Else
            t.writeline(s)
        End If
    End Sub
    ''' <summary>
    ''' Splits the text at CR, strips the remaining line-break characters and writes each part as
    ''' its own code line. Empty parts between breaks still produce lines, numbered when numbering
    ''' is on.
    ''' </summary>
    Public Sub write_multiline(ByVal s As String)
        If s Is Nothing OrElse s = "" Then Exit Sub
        Dim cmds() As String = s.Split(CChar(vbNewLine))
        For i As Integer = 0 To UBound(cmds)
            write_codeline(cmds(i).Replace(vbCr, "").Replace(vbLf, ""))
        Next
    End Sub
    ''' <summary>
    ''' Collects the words of one block in slots indexed by rank; a second add to the same rank
    ''' replaces the first.
    ''' </summary>
    Public Class outputclass
        Public Const max_rank As Integer = 10

        Private str(max_rank) As String
        Private ownline(max_rank) As Boolean

        ''' <summary>
        ''' Walks the ranks in ascending order. Words marked ownline are written at once as separate
        ''' lines, ahead of the joined line. The other words are joined, each preceded by the
        ''' delimiter between the previous joined word's rank and its own. Example: "G01" at rank 1,
        ''' "X1" at rank 2 and "Y2" at rank 3 give "G01" &amp; d(1,2) &amp; "X1" &amp; d(2,3) &amp;
        ''' "Y2". The joined line, plus zeilenende, is written even when it holds no word.
        ''' </summary>
        Public Sub write_outputstring()
            Dim s As String = ""
            Dim firstletterrank As Integer = -1

            For i As Integer = 0 To max_rank

                If str(i) <> "" Then
                    If ownline(i) = True Then
                        gcode.write_codeline(str(i))
                    Else
                        If firstletterrank > -1 Then
                            s = s & gcode.delimitermatrix(firstletterrank, i) & str(i)
                        Else
                            s = str(i)
                        End If
                        firstletterrank = i
                    End If
                End If
            Next
            gcode.write_codeline(s & gcode.setup.zeilenende)
        End Sub
        Public Sub add(str As String, rang As Integer, ownline As Boolean)
            ' Any rank above max_rank shares the last slot, so such a word comes last.
            If rang > max_rank Then rang = max_rank ''<- als letztes geben
            Me.str(rang) = str
            Me.ownline(rang) = ownline
        End Sub
    End Class

    ''' <summary>
    ''' Moves only when the XY distance from the last position is greater than zero: it rises to
    ''' safety height, moves rapidly, then drops to -abbremshöhe. Internal Z grows into the
    ''' material, so that negative value lies above the surface.
    ''' </summary>
    Public Sub hinfahren(ByVal punkt As stuct_punkt.punktstruktur)
        If abstand_2d(modul_mainwindow.gcode.lastline.p, punkt) > 0R Then
            modul_mainwindow.gcode.g00_sicher()
            modul_mainwindow.gcode.g00(punkt)
            modul_mainwindow.gcode.g00z(-einstellungen.abbremshöhe)
        End If
    End Sub
    ''' <summary>
    ''' Rises, moves rapidly to the point, then switches the cut on.
    ''' </summary>
    Public Sub anfahren(ByVal punkt As stuct_punkt.punktstruktur)
        modul_mainwindow.gcode.g00_sicher()
        modul_mainwindow.gcode.g00(punkt)
        modul_mainwindow.gcode.nc_schnitt_an()
    End Sub
    ''' <summary>
    ''' Rises first and switches the cut off afterwards.
    ''' </summary>
    Public Sub ausfahren()
        modul_mainwindow.gcode.g00_sicher()
        modul_mainwindow.gcode.nc_schnitt_aus()
    End Sub

    ''' <summary>
    ''' Handles only the first item with order 0, because of Exit For. Since lastline.t is -1 after
    ''' reset, nc_toolchange_2d writes no change block and only loads the feeds before the start
    ''' template. Most strategies clear sim and seed it at the zero point, so the preview starts
    ''' there.
    ''' </summary>
    Public Sub programmstart()
        Me.reset()

        For i As Integer = 0 To fräsobjekte.items.Count - 1
            If fräsobjekte.items(i).tatsächlichereihenfolge = 0 Then

                With fräsobjekte.items(i)
                    nc_toolchange_2d(.werkzeug)
                    write_multiline(parse_werkzeugstring_2d(pp.txt_start, .werkzeug))

                    Select Case startstrategie
                        ' Strategy 0 moves to the zero point at Z 0 and then rises; strategies 1
                        ' and 2 go there at safety height, in opposite orders.
                        Case 0
                            g00(nullpunkt, 0)
                            g00_sicher()
                            sim.Clear()
                            sim_add(CSng(nullpunkt.x), CSng(nullpunkt.y), 0)
                            sim_add(CSng(nullpunkt.x), CSng(nullpunkt.y), -sicherheitshöhe)
                        Case 1
                            g00(nullpunkt, -sicherheitshöhe)
                            sim.Clear()
                            sim_add(CSng(nullpunkt.x), CSng(nullpunkt.y), -sicherheitshöhe)
                        Case 2
                            g00_sicher()
                            g00(nullpunkt, -sicherheitshöhe)
                            sim.Clear()
                            sim_add(CSng(nullpunkt.x), CSng(nullpunkt.y), -sicherheitshöhe)
                        ' Strategies 3 and 5 move in XY while Z still holds the reset marker, so
                        ' check leaves out the Z word unless Z repeats, in which case z_startwert
                        ' is written.
                        Case 3
                            g00(nullpunkt)
                            g00_sicher()
                            sim.Clear()
                            sim_add(CSng(nullpunkt.x), CSng(nullpunkt.y), -sicherheitshöhe)
                        Case 4
                            g00_sicher()
                            sim.Clear()
                            sim_add(CSng(nullpunkt.x), CSng(nullpunkt.y), -sicherheitshöhe)
                        ' Strategy 5 leaves sim as it is and starts at the contour's own start
                        ' point.
                        Case 5
                            g00(.startpunkt)
                    End Select
                End With
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' For raster programs this writes the start template before the tool change, with the
    ''' currently selected tool.
    ''' </summary>
    Public Sub programmstart_pic()
        reset()

        write_multiline(parse_werkzeugstring_2d(pp.txt_start, tools.aktuelleswerkzeug))
        nc_toolchange_2d(tools.aktuelleswerkzeug)
        g00_sicher()
        sim.Clear()
    End Sub

    ''' <summary>
    ''' Strategy 0 goes to the zero point and then to Z 0, strategy 1 only to the zero point in XY,
    ''' and strategy 2 stays put. The end template follows in each case.
    ''' </summary>
    Public Sub programmende()
        Select Case endstrategie
            Case 0
                modul_mainwindow.gcode.g00(nullpunkt)
                modul_mainwindow.gcode.g00z(0)
            Case 1
                modul_mainwindow.gcode.g00(nullpunkt)
            Case 2
                ''nichts
        End Select
        write_multiline(parse_werkzeugstring_2d(pp.txt_end, lastline.t))
    End Sub

    ''' <summary>
    ''' In DXF mode the contours are written grouped by their computed order from 0 to
    ''' max_reihenfolge - 1 and in list order within each group. In PIC mode the halftoner produces
    ''' the moves. Any other mode writes only the end block. The file is closed before the preview
    ''' switch.
    ''' </summary>
    Public Sub programmieren(ByVal dateiname As String, ByVal show_vorschau As Boolean)
        sim_disable = Not show_vorschau

        modul_paint.scr.suppress_paint = True

        ' Every write_codeline goes to this writer until t.close.
        t = New writetext(dateiname, setup.encoder)
        Select Case modus
            Case enumerationen.progmode.DXF
                Dim max_reihenfolge As Integer = fräsobjekte.berechne_reihenfolge

                Me.programmstart()
                For i As Integer = 0 To max_reihenfolge - 1
                    For k As Integer = 0 To fräsobjekte.items.Count - 1
                        If fräsobjekte.items(k).tatsächlichereihenfolge = i Then
                            fräsobjekte.programmieren(k)
                        End If
                    Next
                Next
            Case enumerationen.progmode.PIC
                Me.programmstart()
                halftoner.prog()
        End Select
        Me.programmende()
        t.close()

        ' With simulation on, the mode switches to SIM for the preview. Otherwise painting is
        ' re-enabled, the points are discarded and DXF mode returns.
        If sim_disable = False Then
            modus = enumerationen.progmode.SIM
            If show_vorschau = True Then
                dialog_vorschau.anzeigen()
            End If
        Else
            modul_paint.scr.suppress_paint = False
            sim.Clear()
            modus = enumerationen.progmode.DXF
            unblock()
        End If
    End Sub

    ''' <summary>
    ''' In floop mode the point is stored with the given Z, and lastline.p follows it so that later
    ''' calls without Z build on it. Otherwise a rapid is written that keeps the feed and speed of
    ''' the last line.
    ''' </summary>
    Public Sub g00(ByVal punkt As stuct_punkt.punktstruktur, ByVal z As Single)
        If flooping = True Then
            Dim struct As floopstruct = Nothing
            struct.p = punkt
            struct.p.z = z
            struct.schnell = True
            struct.g00 = True
            Me.floopbuffer.Add(struct)
            lastline.p = struct.p
        Else
            g0x(True, False, False, CSng(punkt.x), CSng(punkt.y), z, 0, 0, lastline.f, lastline.s)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the Z of the last buffered point, or of lastline when the buffer is empty.
    ''' </summary>
    Public Sub g00(ByVal punkt As stuct_punkt.punktstruktur)
        If flooping = True Then
            Dim struct As floopstruct = Nothing
            If floopbuffer.Count > 0 Then
                struct.p = floopbuffer(floopbuffer.Count - 1).p
            Else
                struct.p = lastline.p
            End If

            struct.p.x = punkt.x
            struct.p.y = punkt.y
            struct.schnell = True
            struct.g00 = True
            Me.floopbuffer.Add(struct)
            lastline.p = struct.p
        Else
            g0x(True, False, False, CSng(punkt.x), CSng(punkt.y), CSng(lastline.p.z), 0, 0, lastline.f, lastline.s)
        End If
    End Sub
    ''' <summary>
    ''' Safety height lies above the surface, so it is passed negated.
    ''' </summary>
    Public Sub g00_sicher()
        g00z(-sicherheitshöhe)
    End Sub
    ''' <summary>
    ''' Changes only Z, keeping the last XY.
    ''' </summary>
    Public Sub g00z(ByVal z As Single)
        If flooping = True Then
            Dim struct As floopstruct = Nothing
            If floopbuffer.Count > 0 Then
                struct.p = floopbuffer(floopbuffer.Count - 1).p
            Else
                struct.p = lastline.p
            End If
            struct.p.z = z
            struct.schnell = True
            struct.g00 = True
            Me.floopbuffer.Add(struct)
            lastline.p = struct.p
        Else
            g0x(True, False, False, CSng(lastline.p.x), CSng(lastline.p.y), z, 0, 0, lastline.f, lastline.s)
        End If
    End Sub

    ''' <summary>
    ''' Feed move that chooses lvorschub or zvorschub through schnell and always sends the current
    ''' drehzahl.
    ''' </summary>
    Public Sub g01(ByVal punkt As stuct_punkt.punktstruktur, ByVal z As Single, ByVal schnell As Boolean)
        If flooping = True Then
            Dim struct As floopstruct = Nothing
            struct.p = punkt
            struct.p.z = z
            struct.schnell = schnell
            struct.g00 = False
            Me.floopbuffer.Add(struct)
            lastline.p = struct.p
        Else
            Dim f As Single = lvorschub
            If schnell = False Then f = zvorschub
            g0x(False, False, False, CSng(punkt.x), CSng(punkt.y), z, 0, 0, f, drehzahl)
        End If
    End Sub

    ''' <summary>
    ''' Feed move in XY at the last Z.
    ''' </summary>
    Public Sub g01(ByVal punkt As stuct_punkt.punktstruktur, ByVal schnell As Boolean)
        If flooping = True Then
            Dim struct As floopstruct = Nothing
            If Me.floopbuffer.Count > 0 Then
                struct.p = Me.floopbuffer(Me.floopbuffer.Count - 1).p
            Else
                struct.p = Me.lastline.p
            End If
            struct.p.x = punkt.x
            struct.p.y = punkt.y
            struct.schnell = schnell
            struct.g00 = False
            Me.floopbuffer.Add(struct)
            lastline.p = struct.p
        Else
            Dim f As Single = lvorschub
            If schnell = False Then f = zvorschub
            g0x(False, False, False, CSng(punkt.x), CSng(punkt.y), CSng(lastline.p.z), 0, 0, f, drehzahl)
        End If
    End Sub
    ''' <summary>
    ''' Feed move in Z only, at the last XY.
    ''' </summary>
    Public Sub g01(ByVal z As Single, ByVal schnell As Boolean)
        If flooping = True Then
            Dim struct As floopstruct = Nothing

            If Me.floopbuffer.Count > 0 Then
                struct.p = Me.floopbuffer(Me.floopbuffer.Count - 1).p
            Else
                struct.p = Me.lastline.p
            End If
            struct.p.z = z
            struct.schnell = schnell
            struct.g00 = False
            Me.floopbuffer.Add(struct)
            lastline.p = struct.p
        Else
            Dim f As Single = lvorschub
            If schnell = False Then f = zvorschub
            g0x(False, False, False, CSng(lastline.p.x), CSng(lastline.p.y), z, 0, 0, f, drehzahl)
        End If
    End Sub
    ''' <summary>
    ''' With arcs enabled and no floop, one G02/G03 line is written and the interpolated points go
    ''' only to the simulation, because g0x adds no simulation point for arcs. Otherwise the arc is
    ''' written as short g01 segments. Z ramps linearly from the current Z to z_end.
    ''' </summary>
    Public Sub g23(ByVal mittelpunkt As stuct_punkt.punktstruktur, ByVal punkt As stuct_punkt.punktstruktur, ByVal radius As Single, _
                   ByVal startwinkel As Single, ByVal endwinkel As Single, ByVal uhrzeigersinn As Boolean, ByVal z_end As Single, ByVal schnell As Boolean)
        Dim f As Single = lvorschub
        If schnell = False Then f = zvorschub
        If startwinkel = endwinkel Then Exit Sub
        Dim z_start As Single = CSng(Me.lastline.p.z)
        Dim destx As Single
        Dim desty As Single
        If setup.kreise_verwenden = True AndAlso flooping = False Then
            destx = CSng(mittelpunkt.x)
            desty = CSng(mittelpunkt.y)
            ' In relative mode, adding the zero point cancels the zero-point subtraction g0x
            ' applies to I/J. The word then carries centre minus current position; for example,
            ' centre x 15 and current x 10 give I5.
            If setup.kreise_relativ = True Then destx = CSng(mittelpunkt.x - lastline.p.x + modul_mainwindow.nullpunkt.x)
            If setup.kreise_relativ = True Then desty = CSng(mittelpunkt.y - lastline.p.y + modul_mainwindow.nullpunkt.y)

            g0x(False, uhrzeigersinn, Not uhrzeigersinn, CSng(punkt.x), CSng(punkt.y), z_end, destx, desty, f, Me.drehzahl)
        End If

        Dim z As Single = z_start
        ' Step in degrees is 360 divided by (umfang(radius) / kreise_auflösung), clamped to 0.001
        ' to 5 and then adjusted by Bögen.schrittweite to fit the sweep; a raw value of 12, for
        ' example, becomes 5.
        Dim schrittweite As Single = 360 / (umfang(radius) / setup.kreise_auflösung)
        schrittweite = limit2(schrittweite, 0.001F, 5.0F)
        schrittweite = CSng(Bögen.schrittweite(startwinkel, endwinkel, schrittweite))
        ' The angles are unwrapped so that the step sign matches the direction. Clockwise from 10
        ' to 90 becomes 370 down to 90 (280 degrees), and counter-clockwise from 350 to 10 becomes
        ' 350 up to 370.
        If uhrzeigersinn = True Then
            If endwinkel > startwinkel Then startwinkel += 360
            If endwinkel = startwinkel Then endwinkel -= 360
            schrittweite *= -1
        Else
            If startwinkel > endwinkel Then endwinkel += 360
            If endwinkel = startwinkel Then startwinkel -= 360
        End If
        ' Z increment per intermediate point: the total Z change divided by the number of steps
        ' from the first intermediate angle to the end angle.
        Dim pz As Single = (z_end - z_start) / ((endwinkel - (startwinkel + schrittweite)) / schrittweite)

        Dim p As stuct_punkt.punktstruktur

        ' The loop stops just short of endwinkel, thanks to the 0.99 factor, so the end point is
        ' emitted once, below, at exactly endwinkel and z_end.
        For i As Single = startwinkel + schrittweite To CSng(endwinkel - schrittweite * 0.99) Step schrittweite
            z += pz
            p = punkt_winkel_abstand(mittelpunkt, i, radius)
            If setup.kreise_verwenden = True AndAlso flooping = False Then
                sim_add(CSng(p.x), CSng(p.y), z)
            Else
                g01(p, z, schnell)
            End If
        Next

        p = punkt_winkel_abstand(mittelpunkt, endwinkel, radius)
        If setup.kreise_verwenden = True AndAlso flooping = False Then
            sim_add(CSng(p.x), CSng(p.y), z_end)
        Else
            g01(p, z_end, schnell)
        End If
    End Sub

    Public Sub g23(ByVal bogen As bogenkontur.bogenkontur_struct, ByVal z As Single, ByVal schnell As Boolean)
        g23(bogen.mittelpunkt, bogen.endpunkt, bogen.radius, bogen.startwinkel, bogen.endwinkel, bogen.uhrzeigersinn, z, schnell)
    End Sub

    ''' <summary>
    ''' Splits the full circle into three 120-degree arcs that begin at the current angle about the
    ''' centre, with Z rising in equal thirds. Example: from Z 0 to 3 the arcs end at 1, 2 and 3.
    ''' </summary>
    Public Sub g23_vollkreis(ByVal mittelpunkt As stuct_punkt.punktstruktur, ByVal radius As Single, ByVal uhrzeigersinn As Boolean, ByVal z As Single, ByVal schnell As Boolean)
        Dim d As Single = 1
        If uhrzeigersinn = True Then d = -1
        Dim steps As Integer
        Dim d_w As Single = 120

        steps = CInt(360 / d_w)

        Dim startwinkel As Single
        Dim z_start As Single
        Dim z_step As Single

        startwinkel = linienwinkel(mittelpunkt, Me.lastline.p)
        z_start = CSng(lastline.p.z)

        For i As Integer = 1 To steps
            Dim endpunkt As stuct_punkt.punktstruktur = punkt_winkel_abstand(mittelpunkt, startwinkel + d_w * i * d, radius)
            z_step = z_start + ((z - z_start) / steps * i)
            g23(mittelpunkt, endpunkt, radius, startwinkel + d_w * (i - 1) * d, startwinkel + d_w * i * d, uhrzeigersinn, z_step, schnell)
        Next

    End Sub

    ''' <summary>
    ''' Does nothing unless the tool has a floop value above 0. The offset radius is a quarter of
    ''' the diameter, and each point advances by floop percent of the diameter spread over
    ''' floopschritte. Example: diameter 6 and floop 50 give radius 1.5 and 3 / 36 ≈ 0.083 per
    ''' point. Climb milling circles in the positive direction, conventional milling in the
    ''' negative.
    ''' </summary>
    Public Sub start_floop(ByVal werkzeug As Integer)
        If tools.g(enumerationen.te.floop, werkzeug) > 0 Then
            floopwinkel = 0
            floopradius = CSng(tools.g(enumerationen.te.durchmesser, werkzeug) * 0.25)
            floopvorschub = tools.g(enumerationen.te.floop, werkzeug) / 100 * tools.g(enumerationen.te.durchmesser, werkzeug) / floopschritte
            floopstep = 360 / floopschritte
            If gleichlauf = True Then
                floopdir = 1
            Else
                floopdir = -1
            End If
            flooping = True
            floopbuffer = New List(Of floopstruct)
        End If
    End Sub

    ''' <summary>
    ''' Replays the buffer with flooping switched off first, so that g00/g01 write code instead of
    ''' buffering again. An empty buffer leaves flooping on.
    ''' </summary>
    Public Sub stop_floop()
        If flooping = False Then Exit Sub
        If floopbuffer.Count = 0 Then Exit Sub

        flooping = False
        floop_normal(floopbuffer(0))
        For i As Integer = 1 To floopbuffer.Count - 1
            ' A feed move that drops more than 0.1 below the previous point is followed by floop
            ' points all along the plunge. Because floop ends on the target itself, the full
            ' circle and floop_normal are skipped for that item.
            If floopbuffer(i).g00 = False AndAlso floopbuffer(i).p.z < floopbuffer(i - 1).p.z - 0.1 Then
                floop(floopbuffer(i - 1).p, floopbuffer(i).p, floopbuffer(i).schnell)
                Continue For
            End If

            ' From the third item on, a feed move that has just ended gets a full circle of
            ' floopschritte offset points around its end point before the next move.
            If i > 1 Then
                If floopbuffer(i - 1).g00 = False Then
                    For k As Integer = 0 To CInt(floopschritte - 1)
                        floop_g1(floop_punkt(floopbuffer(i - 1).p), floopbuffer(i - 1).schnell)
                    Next
                End If
            End If

            floop_normal(floopbuffer(i))
        Next
    End Sub

    ''' <summary>
    ''' Points still holding the -99999.9 marker in any axis are skipped. Rapids keep their offset
    ''' Z, passed explicitly, and feed moves go through floop_g1.
    ''' </summary>
    Public Sub floop_normal(ByVal item As floopstruct)
        If item.p.x = -99999.9F Then Exit Sub
        If item.p.y = -99999.9F Then Exit Sub
        If item.p.z = -99999.9F Then Exit Sub

        If item.g00 = True Then
            Dim fp As stuct_punkt.punktstruktur = floop_punkt(item.p)
            g00(fp, CSng(fp.z))
        Else
            floop_g1(floop_punkt(item.p), item.schnell)
        End If
    End Sub

    ''' <summary>
    ''' Emits an offset point every floopvorschub along the 3D segment and then corrects the angle
    ''' for the shorter last step. Example: length 1 and step 0.3 give points at 0.3, 0.6 and 0.9;
    ''' the correction adds (0.1 / 0.3) × floopstep − floopstep, and floop_punkt adds one floopstep,
    ''' so the last step turns by a third of a step.
    ''' </summary>
    Public Sub floop(ByVal p1 As stuct_punkt.punktstruktur, ByVal p2 As stuct_punkt.punktstruktur, ByVal schnell As Boolean)
        Dim d As Single = abstand_3d(p1, p2)
        Dim v As Single = 0
        While v + floopvorschub < d
            v += floopvorschub
            Dim p As stuct_punkt.punktstruktur = punkt_interpolate_position(p1, p2, v)
            floop_g1(floop_punkt(p), schnell)
        End While
        modul_mainwindow.gcode.floopwinkel += (d - v) / floopvorschub * floopstep - floopstep
        floop_g1(floop_punkt(p2), schnell)
    End Sub

    ''' <summary>
    ''' Advances the angle, then offsets the point on a circle of floopradius. The Z term
    ''' cos(3·angle)·0.05 − 0.05 stays between −0.1 and 0, so the offset never goes deeper than the
    ''' programmed Z.
    ''' </summary>
    Public Function floop_punkt(ByVal p As stuct_punkt.punktstruktur) As stuct_punkt.punktstruktur
        floopwinkel += floopstep
        Return punkt_create(CSng(p.x + cos(floopwinkel * floopdir) * floopradius), CSng(p.y + sin(floopwinkel * floopdir) * floopradius), CSng(p.z + cos(floopwinkel * 3 * floopdir) * 0.05 - 0.05), 0)
    End Function
    Public Sub floop_g1(ByVal p As stuct_punkt.punktstruktur, ByVal schnell As Boolean)
        g01(p, CSng(p.z), schnell)
    End Sub

    ''' <summary>
    ''' n starts as a copy of lastline, and every axis string is measured from the zero point.
    ''' Nothing is written unless at least one enabled axis string differs from the last line; in
    ''' that case only lastline.p moves.
    ''' </summary>
    Public Sub g0x(ByVal g00 As Boolean, ByVal g02 As Boolean, ByVal g03 As Boolean, ByVal x As Single, ByVal y As Single, ByVal z As Single, _
                    ByVal i As Single, ByVal j As Single, ByVal f As Single, ByVal s As Single)
        Dim n As progzeile_struct = Me.lastline
        Dim output As New outputclass
        Dim z_up As Boolean

        With setup
            n.p = punkt_create(x, y, z, 0)
            n.i = i
            n.j = j
            n.f = f
            n.s = s
            n.t = lastline.t

            n.str_x = format_weg(CSng(x - nullpunkt.x), .x_skalierung, .x_format)
            n.str_y = format_weg(CSng(y - nullpunkt.y), .y_skalierung, .y_format)
            ' The negated Z scale turns internal depth into output sign. With scale 1 and
            ' nullpunkt_z 10 (table zero), an internal Z of 2 gives 8.
            n.str_z = format_weg(CSng(z - nullpunkt_z), -.z_skalierung, .z_format)
            ' In up/down modes Z becomes a fixed word: up for Z ≤ 0 (at or above the surface),
            ' down below it.
            If .z_hoch_runter = True AndAlso z <= 0 Then n.str_z = .z_oben
            If .z_hoch_runter = True AndAlso z > 0 Then n.str_z = .z_unten
            If .cmd_hoch_runter = True AndAlso z <= 0 Then n.str_z = .z_oben
            If .cmd_hoch_runter = True AndAlso z > 0 Then n.str_z = .z_unten
            n.str_i = format_weg(CSng(i - nullpunkt.x), .i_skalierung, .i_format)
            n.str_j = format_weg(CSng(j - nullpunkt.y), .j_skalierung, .j_format)
            n.str_f = Me.format_f(f)
            ' Rapids use the fixed f_max word when one is set.
            If g00 = True AndAlso .f_max <> "" Then n.str_f = .f_max
            n.str_s = Me.format_s(s)

            ' Despite its name, this flag records whether the block changed at all.
            z_up = False

            If n.str_x <> Me.lastline.str_x AndAlso .x_ausgeben = True Then z_up = True
            If n.str_y <> Me.lastline.str_y AndAlso .y_ausgeben = True Then z_up = True
            If n.str_z <> Me.lastline.str_z AndAlso .z_ausgeben = True Then z_up = True

            ' A Z-only move while X and Y still hold the marker writes nothing when Z output is
            ' off or in up/down mode.
            If .z_ausgeben = False AndAlso n.p.x = -99999.9F AndAlso n.p.y = -99999.9F Then z_up = False
            If .z_hoch_runter = True AndAlso n.p.x = -99999.9F AndAlso n.p.y = -99999.9F Then z_up = False

            If z_up = True Then
                n.str_cmd = .cmd_linear_fahren
                If g00 = True Then n.str_cmd = .cmd_positionieren
                If g02 = True Then n.str_cmd = .cmd_uhrzeigersinn
                If g03 = True Then n.str_cmd = .cmd_gegen_uhrzeigersinn
                ' In command up/down mode the Z direction overrides the motion command chosen
                ' above.
                If .cmd_hoch_runter = True AndAlso z <= 0 Then n.str_cmd = .cmd_hoch
                If .cmd_hoch_runter = True AndAlso z > 0 Then n.str_cmd = .cmd_runter

                ' The command word is modal: it is repeated only if cmd_wiederholen is set or the
                ' command differs from the last one.
                If .cmd_wiederholen = True OrElse n.str_cmd <> Me.lastline.str_cmd Then
                    output.add(n.str_cmd, .cmd_reihenfolge, .cmd_zeilenumbruch)
                End If

                Me.check(output, .x_reihenfolge, .x_name, x, n.str_x, Me.lastline.str_x, .x_ausgeben, .x_zeilenumbruch, .x_wiederholen, .x_startwert)
                Me.check(output, .y_reihenfolge, .y_name, y, n.str_y, Me.lastline.str_y, .y_ausgeben, .y_zeilenumbruch, .y_wiederholen, .y_startwert)
                Me.check(output, .z_reihenfolge, .z_name, z, n.str_z, Me.lastline.str_z, .z_ausgeben, .z_zeilenumbruch, .z_wiederholen, .z_startwert)
                If g02 = True OrElse g03 = True Then
                    Me.check(output, .i_reihenfolge, .i_name, i, n.str_i, Me.lastline.str_i, True, .i_zeilenumbruch, .i_wiederholen, .i_startwert)
                    Me.check(output, .j_reihenfolge, .j_name, j, n.str_j, Me.lastline.str_j, True, .j_zeilenumbruch, .j_wiederholen, .j_startwert)
                End If

                Me.check(output, .f_reihenfolge, .f_name, f, n.str_f, Me.lastline.str_f, .f_ausgeben, .f_zeilenumbruch, .f_wiederholen, .f_startwert)
                Me.check(output, .s_reihenfolge, .s_name, s, n.str_s, Me.lastline.str_s, .s_ausgeben, .s_zeilenumbruch, .s_wiederholen, .s_startwert)

                output.write_outputstring()

                ' lastline takes the new strings only when a block was written, so suppressed
                ' moves do not reset the comparison.
                Me.lastline = n
            End If

            ' Arc moves are skipped here because g23 adds their interpolated points to the
            ' simulation.
            If g02 = False AndAlso g03 = False Then Me.sim_add(x, y, z)
            Me.lastline.p = n.p
        End With
    End Sub

    ''' <summary>
    ''' Adds one word to the block. Disabled words are dropped; non-repeating words are dropped when
    ''' their string is unchanged or the value is the marker. A repeating word with the marker value
    ''' writes startwert instead, or nothing when startwert is "löschen".
    ''' </summary>
    Public Sub check(ByVal output As outputclass, ByVal rang As Byte, ByVal name As String, ByVal newvalue As Single, ByVal newvaluestr As String, ByVal oldvaluestr As String, ByVal ausgeben As Boolean, ByVal zeilenumbruch As Boolean, ByVal wiederholen As Boolean, ByVal startwert As String)
        If ausgeben = False Then Exit Sub
        If wiederholen = False AndAlso newvaluestr = oldvaluestr Then Exit Sub
        If wiederholen = False AndAlso newvalue = -99999.9F Then Exit Sub
        If wiederholen = True AndAlso newvalue = -99999.9F Then
            If startwert = "löschen" Then Exit Sub
            newvaluestr = startwert
        End If

        output.add(name & newvaluestr, rang, zeilenumbruch)
    End Sub

    ''' <summary>
    ''' Points with a marker coordinate are skipped, and Z is stored negated so that up is positive
    ''' in the preview. Each point carries its distance from the previous point and the running
    ''' total in pos, which also sets the program length and adds length / lastline.f to the time.
    ''' </summary>
    Public Sub sim_add(ByVal x As Single, ByVal y As Single, ByVal z As Single)
        If sim_disable = True Then Exit Sub

        If x = -99999.9F Then Exit Sub
        If y = -99999.9F Then Exit Sub
        If z = -99999.9F Then Exit Sub
        ' When the list reaches exactly 100000 points the user is asked whether to keep
        ' previewing; a "no" disables the simulation, and only later points are dropped.
        If sim.Count = 100000 Then
            If sim_disable = False Then
                sim_disable = Not yesnobox("f_preview_large", Nothing)
            End If
        End If

        Dim str As struct_misc.simpunktstruktur = Nothing
        str.p = punkt_create(x, y, -z, 0)
        str.positionieren = flag_positionieren
        If sim.Count > 0 Then
            str.länge = abstand_3d(str.p, Me.sim(sim.Count - 1).p)
            str.pos = Me.sim(sim.Count - 1).pos + str.länge
            Me.fräsprogrammlänge = str.pos
            If lastline.f > 0 AndAlso str.länge > 0 Then
                fräsprogrammzeit += str.länge / lastline.f
            End If

            ' Bounds and sim_zmax are updated only from the second point on.
            simbereich_min = punkt_lowervalues(simbereich_min, str.p)
            simbereich_max = punkt_uppervalues(simbereich_max, str.p)
            If z > sim_zmax Then
                sim_zmax = z
            End If
        End If
        Me.sim.Add(str)
    End Sub

    ''' <summary>
    ''' Adds the rotation deltas, with Y inverted. With lock set, X and Y rotation stay within −90
    ''' to 0; the bitmap is then redrawn completely.
    ''' </summary>
    Public Sub rotate(ByVal x As Single, ByVal y As Single, ByVal z As Single, Optional ByVal lock As Boolean = True)
        scr.rotation = punkt_plus(scr.rotation, x, -y, z)
        If lock = True Then
            scr.rotation.x = limit2(CSng(scr.rotation.x), -90, 0)
            scr.rotation.y = limit2(CSng(scr.rotation.y), -90, 0)
        End If
        complete_simrepaint()
    End Sub

    ''' <summary>
    ''' Draws incrementally: segments already on the bitmap (pos ≤ last_sim_paint_pos) are skipped,
    ''' new segments up to the preview position maxpos are added, and the last segment is cut off at
    ''' maxpos. A red marker is placed at the current tool position.
    ''' </summary>
    Public Sub paint(ByVal e As Graphics)
        If sim.Count = 0 Then Exit Sub

        Dim maxpos As Single
        Dim i As Integer
        Dim nextpunkt As stuct_punkt.punktstruktur
        Dim g As Graphics
        Dim rotationsmatrix As New stuct_punkt.rotationsmatrix(scr.rotation, punkt_mittelpunkt(simbereich_min, simbereich_max))
        maxpos = CSng(dialog_vorschau.ud_position.value)
        ' The marker defaults to the last point when maxpos > 0 and to the first point otherwise.
        ' The loop below moves it to the interpolated point at maxpos.
        nextpunkt = If(maxpos > 0, sim(sim.Count - 1).p, sim(0).p)

        If fräsobjekte.items.Count > 0 Then
            Me.sim_paint_startpos = 0
        End If

        If mainwindow.Anzeige.Width <> simbitmap.Width OrElse mainwindow.Anzeige.Height <> simbitmap.Height Then
            simbitmap.Dispose()
            simbitmap = New Bitmap(mainwindow.Anzeige.Width, mainwindow.Anzeige.Height)
        End If
        g = Graphics.FromImage(simbitmap)

        ' A full repaint clears the bitmap, restarts from position 0 and draws the DXF lines in
        ' red, unless they are hidden.
        If complete_repaint = True Then
            last_sim_paint_pos = 0
            g.Clear(Color.White)
            If Not dxf_ausgeblendet Then
                For i = 0 To dxf.z_lines - 1
                    drawsimline(g, Pens.Red, rotationsmatrix, dxf.lines(i).p1, dxf.lines(i).p2)
                Next
            End If
            complete_repaint = False
        End If

        If maxpos > 0 Then
            For i = 1 To Me.sim.Count - 1
                Dim item As struct_misc.simpunktstruktur = sim(i)
                ' Skipped segments still place the marker when they contain maxpos.
                If item.pos <= last_sim_paint_pos OrElse item.pos < sim_paint_startpos Then
                    If item.pos >= maxpos AndAlso Me.sim(i - 1).pos < maxpos Then nextpunkt = punkt_interpolate_position(Me.sim(i - 1).p, item.p, item.länge - (item.pos - maxpos))
                    Continue For
                End If

                Dim alterpunkt As struct_misc.simpunktstruktur = Me.sim(i - 1)

                Dim stift As Pen = verbindungspen
                ' Segments at or below the surface (stored Z ≤ 0) and not flagged as positioning
                ' get a pen coloured by the shallower of their two depths relative to sim_zmax;
                ' all others use verbindungspen.
                If item.p.z <= 0 AndAlso item.positionieren = False AndAlso alterpunkt.positionieren = False Then
                    stift = createpen(smaller(abs(CSng(item.p.z)), abs(CSng(alterpunkt.p.z))), sim_zmax)
                End If

                ' The segment that reaches maxpos is drawn only up to the interpolated point, and
                ' the loop stops there.
                If item.pos < maxpos Then
                    drawsimline(g, stift, rotationsmatrix, alterpunkt.p, item.p)
                Else
                    nextpunkt = punkt_interpolate_position(alterpunkt.p, item.p, item.länge - (item.pos - maxpos))
                    drawsimline(g, stift, rotationsmatrix, alterpunkt.p, nextpunkt)
                    Exit For
                End If
            Next
        End If
        ' The next call continues from this position, so segments up to it are not drawn again.
        last_sim_paint_pos = maxpos

        Try
            e.DrawImage(simbitmap, 0, 0)
            drawkreis(e, Brushes.Red, rotationsmatrix.rotate(nextpunkt), 5)
        Catch ex As Exception
        End Try
        g.Dispose()
    End Sub

    ''' <summary>
    ''' The machine that runs this program (the newer code reaches the controller as cnc.Controller).
    ''' </summary>
    Public ReadOnly Property Controller As class_controller
        Get
            ' Returns the controller held by modul_mainwindow; the class keeps no reference of its
            ' own.
            Return modul_mainwindow.controller
        End Get
    End Property

End Class
