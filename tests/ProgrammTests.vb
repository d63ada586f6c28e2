''' <summary>
''' CNC-Programm: für eine kleine Zeichnung (ein Quadrat und ein Kreis) schreibt die Kette
''' g_code.programmieren → class_fräsobjekte.programmieren → prog_* → g00/g01/g23 die erwarteten
''' Fahrbefehle im Format des Postprozessors; ein anderer Postprozessor ändert die Ausgabe so, wie
''' seine Einstellungen sagen.
''' </summary>
Public Class ProgrammTests
    Implements IDisposable

    Private gestartet As mainwindow

    ' Wer das Programm nach diesen Tests startet, sieht es wie frisch gestartet (auch die Felder, die das Kacheln füllt).
    Public Sub Dispose() Implements IDisposable.Dispose
        If gestartet IsNot Nothing Then dialoge_schliessen(Sub() gestartet.Close())
        m_dialog_transforms.set_transformvalues(0, 0, 0, 100)
    End Sub

    Private Sub zeichnung()
        quadrat_zeichnen()
        dxf.create_kreissegment(40, 10, 5, 0, 360, 0)
        fräsobjekte = New c_fraesobjekte
        If tools.tools.Count = 0 Then tools.init_tool_list()
    End Sub

    Private Sub fräsobjekt(ByVal typ As enumerationen.kt, ByVal durchmesser As Single, ByVal ParamArray punkte() As punktstruktur)
        tk = New c_kontur
        For Each p As punktstruktur In punkte
            tk.add(p, False)
        Next
        fräsobjekte.new_fräsobjekt(typ, durchmesser)
        With fräsobjekte.items(fräsobjekte.items.Count - 1)
            .tiefe = 2
            .reihenfolge = 0
        End With
        fräsobjekte.neuberechnen(True, True, True)
    End Sub

    Private Function quadrat() As punktstruktur()
        Return {punkt_create(0, 0), punkt_create(20, 0), punkt_create(20, 20), punkt_create(0, 20), punkt_create(0, 0)}
    End Function

    ' Das Programm lädt beim Start immer einen Postprozessor (open_default_pp); ein leerer hat keine Achsnamen.
    Private Function standard() As c_postprozessor
        standard = New c_postprozessor
        standard.opensave(New readfile(My.Resources.pp_Default_en), Nothing)
    End Function

    Private Function programm(ByVal einstellung As c_postprozessor) As String
        pp = einstellung
        pp_2_setup(pp, gcode.setup)
        m_modus.modus = progmode.DXF
        Dim datei As String = System.IO.Path.GetTempFileName()
        gcode.programmieren(datei, False)
        programm = System.IO.File.ReadAllText(datei)
        System.IO.File.Delete(datei)
    End Function

    <Fact>
    Public Sub aussenkontur_faehrt_um_das_quadrat()
        zeichnung()
        fräsobjekt(enumerationen.kt.teil, 0, quadrat())
        Dim text As String = programm(standard())

        Assert.Contains("G00", text)
        Assert.Contains("G01", text)
        ' Außen um das Quadrat: X und Y kommen unter 0 und über 20 hinaus.
        Assert.Matches("X-\d", text)
        Assert.Matches("Y-\d", text)
        Assert.Matches("Z-2", text)
    End Sub

    <Fact>
    Public Sub bohrung_taucht_im_kreismittelpunkt_ein()
        zeichnung()
        fräsobjekt(enumerationen.kt.bohrung, 0, punkt_create(40, 10))
        Dim text As String = programm(standard())

        Assert.Matches("X40(\.0*)?\s+Y10", text)
        Assert.Matches("G01.*Z-2", text)
    End Sub

    <Fact>
    Public Sub kreistasche_raeumt_den_kreis_aus()
        zeichnung()
        fräsobjekt(enumerationen.kt.kreistasche, 10, punkt_create(40, 10))
        Dim text As String = programm(standard())

        Assert.Matches("Z-2", text)
        ' Die Tasche bleibt im Kreis: kein X unter 35 oder über 45.
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(text, "X(-?[\d.]+)")
            Dim x As Double = Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
            If x <> 0 Then Assert.InRange(x, 35.0, 45.0)
        Next
    End Sub

    <Fact>
    Public Sub postprozessor_aendert_die_ausgabe()
        zeichnung()
        fräsobjekt(enumerationen.kt.teil, 0, quadrat())
        Dim einstellung As c_postprozessor = standard()
        einstellung.cmd_g00 = "G0"
        einstellung.cmd_g01 = "G1"
        einstellung.decimal_point = ","
        einstellung.x.format = "0.000"
        einstellung.y.format = "0.000"
        einstellung.txt_start = "(START)"
        einstellung.txt_end = "M30"
        Dim text As String = programm(einstellung)

        Assert.StartsWith("(START)", text)
        Assert.Contains("M30", text)
        Assert.Matches("(?m)^G1 ", text)
        Assert.DoesNotMatch("G01", text)
        Assert.Matches("X-?\d+,\d{3}", text)
    End Sub

    ' --- aus dem Hauptfenster: Werkzeugknöpfe, Klicks in die Zeichnung, Datei › CNC Programm, Vorschau ---

    ''' <summary>Die Maus fährt auf den Zeichnungspunkt (Fangpunkt) und klickt links.</summary>
    Private Sub klick(ByVal fenster As mainwindow, ByVal x As Double, ByVal y As Double)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt(x2screen(x)), CInt(y2screen(y)), 0)
        aufrufen(fenster.Anzeige, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, e.X + 1, e.Y, 0))
        aufrufen(fenster.Anzeige, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, e.X, e.Y, 0))
        aufrufen(fenster.Anzeige, "OnMouseDown", e)
        aufrufen(fenster.Anzeige, "OnMouseUp", e)
    End Sub

    Private Sub warten(ByVal ms As Integer)
        Dim bis As Date = Now.AddMilliseconds(ms)
        While Now < bis
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Öffnet die DXF-Zeilen als Datei im Hauptfenster; die Zeichnung nimmt erst nach dem
    ''' Blockier-Timer wieder Klicks an.
    ''' </summary>
    Private Sub dxf_oeffnen(ByVal fenster As mainwindow, ByVal zeilen As IEnumerable(Of String))
        Dim name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".dxf")
        System.IO.File.WriteAllText(name, String.Join(vbLf, zeilen))
        dialoge_schliessen(Sub() fenster.open_file(name))
        System.IO.File.Delete(name)
        Dim bis As Date = Now.AddSeconds(10)
        While fenster.blockiert AndAlso Now < bis
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Öffnet Quadrat und Kreis als DXF, klickt im Außenkonturmodus, den das Öffnen setzt, auf das
    ''' Quadrat und legt mit dem Bohrknopf eine Bohrung in den Kreismittelpunkt.
    ''' </summary>
    Private Function fenster_mit_bahnen() As mainwindow
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        dxf_oeffnen(fenster, {"0", "SECTION", "2", "ENTITIES",
            "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "20", "21", "0",
            "0", "LINE", "8", "0", "10", "20", "20", "0", "11", "20", "21", "20",
            "0", "LINE", "8", "0", "10", "20", "20", "20", "11", "0", "21", "20",
            "0", "LINE", "8", "0", "10", "0", "20", "20", "11", "0", "21", "0",
            "0", "CIRCLE", "8", "0", "10", "40", "20", "10", "40", "5", "0", "ENDSEC", "0", "EOF"})
        ' Nach dem Öffnen steht die Zeichnung im Außenkonturmodus (class_dxf.import: am.teil), mit
        ' automatischer Erzeugung; der Bohrmodus fängt Punkte automatisch. Beide zeigen ihre Knöpfe.
        Assert.True(fenster.btn_auto.Visible AndAlso fenster.btn_auto.aktiv)
        Assert.True(fenster.btn_outside.aktiv)
        klick(fenster, 20, 10)
        klicken(fenster.btn_group_drill)
        Assert.True(fenster.btn_drill.Visible AndAlso fenster.btn_drill.aktiv)
        Assert.True(fenster.btn_point_auto.Visible AndAlso fenster.btn_point_auto.aktiv)
        Assert.False(fenster.btn_auto.Visible)
        klick(fenster, 40, 10)
        modus_objekte = e_objektmodus.none
        Assert.Equal({enumerationen.kt.teil, enumerationen.kt.bohrung}, objekte.items.Select(Function(i) CType(i.typ, enumerationen.kt)).ToArray)
        Return fenster
    End Function


    <Fact>
    Public Sub hauptfenster_speichert_das_cnc_programm()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        ' Die Bahnen stehen in der Zeichnung: die Bohrung als Kreis, die Außenkontur neben der Linie.
        Using bild As New Bitmap(fenster.Anzeige.Width, fenster.Anzeige.Height)
            fenster.Anzeige.DrawToBitmap(bild, New Rectangle(0, 0, bild.Width, bild.Height))
            For Each p As PointF In {New PointF(40, 10), New PointF(20 + 1.5, 10)}
                Dim farbe As Color = bild.GetPixel(CInt(x2screen(p.X)), CInt(y2screen(p.Y)))
                Assert.True(farbe.B > farbe.R + 40, farbe.ToString)
            Next
        End Using
        Dim ziel As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".nc")
        Dim gesehen As List(Of String) = dialoge_schliessen(Sub() fenster.mnu_save_cnc.PerformClick(), datei_im_dialog(ziel))

        Assert.Contains("DialogForm", gesehen)
        Dim text As String = System.IO.File.ReadAllText(ziel)
        System.IO.File.Delete(ziel)
        Assert.Contains("X-1.500", text)
        Assert.Contains("X21.500", text)
        Assert.Contains("X40.000 Y10.000", text)
    End Sub

    <Fact>
    Public Sub vorschau_spielt_die_simulation()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        Dim gesehen As List(Of String) = dialoge_schliessen(Sub() klicken(fenster.btn_preview))
        Dim vorschau As dialog_vorschau = CType(standardinstanz("dialog_vorschau"), dialog_vorschau)
        Assert.Equal(progmode.SIM, m_modus.modus)
        Assert.True(vorschau.Visible)
        Assert.True(gcode.fräsprogrammlänge > 100)

        Dim abgespielt As Double
        gesehen.AddRange(dialoge_schliessen(Sub()
                                                 warten(200)
                                                 vorschau.ud_position.value = 0
                                                 aufrufen(vorschau.btn_play, "OnClick", EventArgs.Empty)
                                                 Dim bis As Date = Now.AddSeconds(5)
                                                 While vorschau.ud_position.value = 0 AndAlso Now < bis
                                                     Application.DoEvents()
                                                 End While
                                                 aufrufen(vorschau.btn_play, "OnClick", EventArgs.Empty)
                                                 abgespielt = vorschau.ud_position.value
                                                 vorschau.ud_position.value = 10
                                                 fenster.Anzeige.Refresh()
                                             End Sub))
        Assert.InRange(abgespielt, 0.5, gcode.fräsprogrammlänge / 2)
        Assert.False(vorschau.simtimer.Enabled)
        Assert.DoesNotContain("ThreadExceptionDialog", gesehen)
        vorschau.Close()
        Assert.Equal(progmode.DXF, m_modus.modus)
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.arbeitsmodus)
        Assert.True(fenster.mnu_save_cnc.Available)
    End Sub

    ''' <summary>
    ''' Gewindefräsen: der Gewindeknopf zeigt den Gewindedialog; M10 darin und ein Klick in den
    ''' Kreismittelpunkt legen ein M10 an; die Vorschau ordnet es ein und fräst es als Schraubenlinie
    ''' (G03, Rechtsgewinde) im Loch.
    ''' </summary>
    <Fact>
    Public Sub gewinde_aus_dem_hauptfenster()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        klicken(fenster.btn_thread)
        Dim gewinde As dialog_threads = CType(standardinstanz("dialog_threads"), dialog_threads)
        Assert.True(gewinde.Visible)
        gewinde.lst_threads.auswahl(gewindeliste.FindIndex(Function(g) g.name = "M10"))
        klick(fenster, 40, 10)
        modus_objekte = e_objektmodus.none
        Assert.Equal(enumerationen.kt.thread, CType(objekte.items.Last.typ, enumerationen.kt))
        Assert.Equal(20.0!, objekte.items.Last.tiefe)

        Dim text As String = vorschau(fenster)

        Dim x As String = System.Text.RegularExpressions.Regex.Escape((45 - tools.g(enumerationen.te.radius, objekte.items.Last.werkzeug)).ToString("0.000", Globalization.CultureInfo.InvariantCulture))
        ' Unten (Gewindetiefe 19) hinaus auf den Radius, dann eine Steigung (1,5) je Umlauf nach oben.
        Assert.Matches("G01 Z-19\.000\s+G01 X" & x, text)
        Assert.Matches("G03 X" & x & " Y10\.000 Z-17\.500", text)
        Assert.DoesNotMatch("G02 .*Z-1\d\.", text)
    End Sub

    ''' <summary>
    ''' 3D: ein STL-Dach (First längs Y bei X 10, 5 hoch) geht über Datei › Öffnen und die Vorschau
    ''' (Weiter) in die 3D-Parameter; der Nullpunkt an der Modellecke (20, 20) führt dorthin zurück,
    ''' und deren Programmknopf schreibt Schruppen und Schlichten in die gewählte Datei. Schruppen
    ''' bleibt über dem Modell, das Schlichten folgt der Höhe, die der 3-mm-Flachfräser dort hat.
    ''' </summary>
    <Fact>
    Public Sub stl_modell_schruppen_und_schlichten()
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        Dim daten As dialog_3d_parameters = dach_oeffnen(fenster)
        daten.mnu_zero_from_edges.PerformClick()
        Assert.Equal(progmode.STL_ZERO, m_modus.modus)
        warten(600)
        klick(fenster, 20, 20)
        Assert.True(m_modus.modus = progmode.STL_FREI AndAlso daten.Visible)

        Dim ziel As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".nc")
        Assert.Contains("DialogForm", dialoge_schliessen(Sub() klicken(daten.btn_stl_prog), datei_im_dialog(ziel)))
        Dim zeilen() As String = System.IO.File.ReadAllLines(ziel)
        System.IO.File.Delete(ziel)

        ' Höchste Modellhöhe unter dem Fräser (Radius 1,5) an der Stelle x, y.
        Dim höhe As Func(Of Double, Double, Double) = Function(x, y)
                                                            Dim dy As Double = Math.Max(0, Math.Abs(y - 10) - 10)
                                                            If dy > 1.5 Then Return 0
                                                            Dim dx As Double = Math.Sqrt(1.5 ^ 2 - dy ^ 2)
                                                            If x + dx < 0 OrElse x - dx > 20 Then Return 0
                                                            Return 5 - Math.Max(0, Math.Abs(x - 10) - dx) / 2
                                                        End Function
        ' Fahrten längs X (Y bleibt) alle 0,1 mm geprüft, Koordinaten ab dem Nullpunkt (20, 20), Z
        ' ab der Oberkante (5).
        Dim px, py, pz As Double, schlichten As Boolean, geprüft As Integer
        For Each zeile As String In zeilen
            schlichten = schlichten OrElse zeile.Contains("T2")
            Dim x As Double = wert(zeile, "X", px), y As Double = wert(zeile, "Y", py), z As Double = wert(zeile, "Z", pz)
            If zeile.StartsWith("G01") AndAlso y = py AndAlso x <> px Then
                For i As Integer = 0 To CInt(Math.Abs(x - px) * 10)
                    Dim t As Double = px + Math.Sign(x - px) * i * 0.1
                    Dim soll As Double = höhe(t + 20, y + 20)
                    Dim ist As Double = pz + (z - pz) * (t - px) / (x - px) + 5
                    If Not schlichten Then
                        Assert.True(ist >= soll + 0.25, String.Format("Schruppen X{0} Y{1}: Z{2}, Modell {3}", t, y, ist - 5, soll))
                    ElseIf soll > 0.5 AndAlso Math.Abs(y + 10) < 8 Then
                        Assert.InRange(ist, soll - 0.25, soll + 0.25)
                        geprüft += 1
                    End If
                Next
            End If
            px = x : py = y : pz = z
        Next
        Assert.True(geprüft > 100, geprüft.ToString)
    End Sub

    ''' <summary>
    ''' Das STL-Dach (20 × 20, First längs Y bei X 10, 5 hoch), oder ein Modell aus den gegebenen
    ''' Dreiecken, über Datei › Öffnen und die Vorschau (Weiter) in die 3D-Parameter.
    ''' </summary>
    Private Function dach_oeffnen(ByVal fenster As mainwindow, Optional ByVal dreiecke() As String = Nothing) As dialog_3d_parameters
        Dim facette As Func(Of String, String) = Function(ecken) "facet normal 0 0 1" & vbLf & "outer loop" & ecken.Replace(";", vbLf & "vertex ") & vbLf & "endloop" & vbLf & "endfacet" & vbLf
        Dim modell As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".stl")
        If dreiecke Is Nothing Then dreiecke = {";0 0 0;10 0 5;10 20 5", ";0 0 0;10 20 5;0 20 0", ";10 0 5;20 0 0;20 20 0", ";10 0 5;20 20 0;10 20 5"}
        ' Doppelt: als Text gilt eine STL erst mit mehr als fünf Facetten.
        System.IO.File.WriteAllText(modell, "solid dach" & vbLf & String.Concat(Enumerable.Repeat(String.Concat(dreiecke.Select(facette)), 2)) & "endsolid dach" & vbLf)
        dialoge_schliessen(Sub() fenster.mnu_open.PerformClick(), datei_im_dialog(modell, "Open"))
        System.IO.File.Delete(modell)
        aufrufen(CType(standardinstanz("dialog_3d_preview"), dialog_3d_preview).nrm_weiter, "OnClick", EventArgs.Empty)
        dach_oeffnen = CType(standardinstanz("dialog_3d_frei"), dialog_3d_parameters)
        Assert.True(dach_oeffnen.Visible)
    End Function

    ''' <summary>Der Wert der Achse in der Programmzeile, sonst der bisherige.</summary>
    Private Function wert(ByVal zeile As String, ByVal achse As String, ByVal bisher As Double) As Double
        Dim m = System.Text.RegularExpressions.Regex.Match(zeile, achse & "(-?[\d.]+)")
        Return If(m.Success, Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture), bisher)
    End Function

    ''' <summary>Der Programmknopf der 3D-Parameter schreibt in eine neue Datei; deren Zeilen.</summary>
    Private Function stl_programm(ByVal daten As dialog_3d_parameters) As String()
        Dim ziel As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".nc")
        dialoge_schliessen(Sub() klicken(daten.btn_stl_prog), datei_im_dialog(ziel))
        stl_programm = System.IO.File.ReadAllLines(ziel)
        System.IO.File.Delete(ziel)
    End Function

    ''' <summary>Die Werte der Achse in den Vorschubfahrten (G01, auch modal, mit oder ohne Satznummer).</summary>
    Private Function vorschub(ByVal zeilen As IEnumerable(Of String), ByVal achse As String) As List(Of Double)
        Dim v As Double, g01 As Boolean
        vorschub = New List(Of Double)
        For Each zeile As String In zeilen
            Dim g = System.Text.RegularExpressions.Regex.Match(zeile, "\bG0?([0-3])\b")
            If g.Success Then g01 = g.Groups(1).Value = "1"
            v = wert(zeile, achse, v)
            If g01 Then vorschub.Add(v)
        Next
    End Function

    ''' <summary>
    ''' 3D-Maske: Neue Maske von Zeichnung öffnet eine DXF (Modellumriss 0..20, darin das Quadrat
    ''' 5..15); Bereich auswählen und ein Klick auf das Quadrat, dann OK, führen mit dem
    ''' Arbeitsbereich Maske in die 3D-Parameter zurück, deren Programm nur im Quadrat fräst.
    ''' </summary>
    <Fact>
    Public Sub stl_maske_aus_zeichnung()
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        Dim daten As dialog_3d_parameters = dach_oeffnen(fenster)
        Dim maske As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".dxf")
        Dim linie As Func(Of Integer, Integer, Integer, Integer, String) = Function(x1, y1, x2, y2) String.Format("{0}0{0}LINE{0}8{0}0{0}10{0}{1}{0}20{0}{2}{0}11{0}{3}{0}21{0}{4}", vbLf, x1, y1, x2, y2)
        Dim zeichnung As String = "0" & vbLf & "SECTION" & vbLf & "2" & vbLf & "ENTITIES"
        For Each a As Integer In {0, 5}
            zeichnung &= linie(a, a, 20 - a, a) & linie(20 - a, a, 20 - a, 20 - a) & linie(20 - a, 20 - a, a, 20 - a) & linie(a, 20 - a, a, a)
        Next
        System.IO.File.WriteAllText(maske, zeichnung & vbLf & "0" & vbLf & "ENDSEC" & vbLf & "0" & vbLf & "EOF")
        dialoge_schliessen(Sub() daten.mnu_mask_new.PerformClick(), datei_im_dialog(maske, "Open"))
        System.IO.File.Delete(maske)
        Assert.True(m_modus.modus = progmode.STL_MASK AndAlso arbeitsmodus = am.stl_select_area)
        warten(600)
        klick(fenster, 5, 10)
        klicken(fenster.btn_stl_ok)
        Assert.True(m_modus.modus = progmode.STL_FREI AndAlso daten.Visible AndAlso daten.chk_mask.checked AndAlso daten.mnu_mask_edit.Enabled)

        Dim x, y As Double, xs As New List(Of Double), ys As New List(Of Double)
        For Each zeile As String In stl_programm(daten)
            x = wert(zeile, "X", x) : y = wert(zeile, "Y", y)
            If zeile.StartsWith("G01") Then xs.Add(x) : ys.Add(y)
        Next
        ' Der Nullpunkt liegt nach dem Öffnen der Zeichnung an der Modellecke, wie der der Maske.
        Assert.InRange(xs.Min, 5.0, 5.5) : Assert.InRange(xs.Max, 14.0, 15.0)
        Assert.InRange(ys.Min, 5.0, 6.0) : Assert.InRange(ys.Max, 14.0, 15.0)
    End Sub

    ''' <summary>
    ''' 3D-Arbeitsbereich Umriss: der Rand (ud_margin) ist die Breite des Bands um das Dach (20 breit);
    ''' mit 3 und mit 10 reicht das Programm so weit über beide Seiten, mit 0 bleibt es auf dem Dach.
    ''' </summary>
    <Fact>
    Public Sub stl_umriss_mit_rand()
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        Dim breite As Func(Of String, Double) = Function(rand)
                                                   Dim daten As dialog_3d_parameters = dach_oeffnen(fenster)
                                                   aufrufen(daten.chk_shape, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                                   daten.ud_margin.textbox.Text = rand
                                                   aufrufen(daten.ud_margin.textbox, "OnKeyUp", New KeyEventArgs(Keys.Return))
                                                   Dim xs As List(Of Double) = vorschub(stl_programm(daten), "X")
                                                   Return xs.Max - xs.Min
                                               End Function
        Assert.InRange(breite("3"), 25.0, 27.0)
        Assert.InRange(breite("10"), 39.0, 41.0)
        Assert.InRange(breite("0"), 19.0, 21.0)
    End Sub

    ''' <summary>
    ''' 3D-Schruppen in Z: eine Pyramide (20 × 20, 15 hoch) mit 5 mm je Zustellung und 0,5 Aufmaß
    ''' schruppt bis auf den Boden plus Aufmaß (Z-14,5), wie Schruppen in X und Y.
    ''' </summary>
    <Fact>
    Public Sub stl_schruppen_z_bis_zum_boden()
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        Dim daten As dialog_3d_parameters = dach_oeffnen(fenster, {";0 0 0;20 0 0;10 10 15", ";20 0 0;20 20 0;10 10 15", ";20 20 0;0 20 0;10 10 15", ";0 20 0;0 0 0;10 10 15"})
        Dim zustellung As Double = daten.ud_depth_per_pass.value, aufmass As Double = daten.ud_allowance.value
        Dim zeilen() As String
        Try
            klicken(daten.btn_roughing_z)
            daten.ud_depth_per_pass.value = 5
            daten.ud_allowance.value = 0.5
            zeilen = stl_programm(daten)
        Finally
            klicken(daten.btn_roughing_x)
            daten.ud_depth_per_pass.value = zustellung : daten.ud_allowance.value = aufmass
        End Try
        Dim schruppen As List(Of Double) = vorschub(zeilen.TakeWhile(Function(l) Not l.Contains("T2")), "Z")
        Assert.Equal(-14.5, schruppen.Min, 2)
    End Sub

    ''' <summary>
    ''' V-Carve: Carve-Knopf und ein automatischer Klick auf das Quadrat legen dessen Mittellinien an
    ''' (Radius je Punkt); die Vorschau fräst sie, in der Mitte so tief, wie der Spitzenwinkel bei
    ''' Radius 10 verlangt.
    ''' </summary>
    <Fact>
    Public Sub vcarve_aus_dem_hauptfenster()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        ' Ein V-Fräser mit 90° Spitze: die Tiefe ist dann gleich dem Radius.
        Dim winkel As Single = tools.g(enumerationen.te.spitzenwinkel, -1)
        tools.s(enumerationen.te.spitzenwinkel, 90)
        klicken(fenster.btn_carve)
        klick(fenster, 20, 10)
        modus_objekte = e_objektmodus.none
        Dim carves As List(Of class_items) = objekte.items.Where(Function(i) i.typ = enumerationen.kt.vcarve).ToList
        Assert.NotEmpty(carves)
        Dim mitte As punktstruktur = carves.SelectMany(Function(i) i.original.punkte.Take(i.original.count)).OrderByDescending(Function(p) p.r).First
        Assert.InRange(mitte.r, 9.8, 10.2)
        Assert.InRange(mitte.x, 9.5, 10.5)

        Dim text As String = vorschau(fenster)
        tools.s(enumerationen.te.spitzenwinkel, winkel)
        Assert.Matches("Z-(9\.9|10\.0)\d\d\s", text)
    End Sub

    ''' <summary>
    ''' Klick an die Stelle öffnet den Textdialog; der Text wird getippt, wahl trifft die übrigen
    ''' Angaben, OK schreibt ihn.
    ''' </summary>
    Private Sub text_schreiben(ByVal fenster As mainwindow, ByVal x As Double, ByVal y As Double, ByVal text As String, Optional ByVal wahl As Action(Of dialog_text) = Nothing)
        klick(fenster, x, y)
        Dim dialog As dialog_text = CType(standardinstanz("dialog_text"), dialog_text)
        Assert.True(dialog.Visible)
        dialog.edt_text.Text = text
        If wahl IsNot Nothing Then wahl(dialog)
        klicken(dialog.btn_ok)
        modus_objekte = e_objektmodus.none
    End Sub

    ''' <summary>
    ''' Text: Textknopf, Klick an die Stelle, Text tippen und OK schreiben ihn in der eingebauten
    ''' Gravurschrift als Gravuren (I aus drei Strichen, O ein Zug); die Vorschau fräst sie in der
    ''' Gravurtiefe des Textes.
    ''' </summary>
    <Fact>
    Public Sub text_aus_dem_hauptfenster()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        Dim vorher As Integer = objekte.items.Count
        klicken(fenster.btn_text)
        text_schreiben(fenster, 40, 10, "IO")

        Dim text = objekte.items.Skip(vorher).ToList
        Assert.Equal(4, text.Count)
        Assert.All(text, Sub(i)
                             Assert.Equal(enumerationen.kt.gravur, CType(i.typ, enumerationen.kt))
                             Assert.False(i.temporary)
                         End Sub)
        Assert.Contains(aktuellertext, objekte.texte)
        ' Das O beginnt hinter dem I und ist so hoch wie der Text.
        Dim o As minmax = text(3).get_area()
        Assert.True(o.min.x > text(0).get_area().max.x)
        Assert.Equal(aktuellertext.schrifthöhe, CSng(o.Delta.y), 3)

        Dim programm As String = vorschau(fenster)
        Assert.Matches("G01 Z-1\.000", programm)
    End Sub

    ''' <summary>
    ''' Text an einer Kontur: Textknopf, Form, Klick auf die gezeichnete Linie (ein L, 200 lang und
    ''' 200 hoch) macht sie zur Zeile des Textes; der Text läuft die Linie entlang, um die Ecke und
    ''' daran hinauf, statt geradeaus weiter.
    ''' </summary>
    <Fact>
    Public Sub text_laeuft_an_der_kontur_entlang()
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        dxf_oeffnen(fenster, {"0", "SECTION", "2", "ENTITIES",
            "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "200", "21", "0",
            "0", "LINE", "8", "0", "10", "200", "20", "0", "11", "200", "21", "200", "0", "ENDSEC", "0", "EOF"})
        Dim vorher As Integer = objekte.items.Count
        klicken(fenster.btn_text)
        klicken(fenster.btn_shape)
        text_schreiben(fenster, 50, 0, "TEXT AN DER KANTE")

        Assert.True(schrift.measurestring(aktuellertext.text, aktuellertext.schrifthöhe) > 250)
        Dim punkte = objekte.items.Skip(vorher).SelectMany(Function(i) i.original.punkte.Take(i.original.count)).ToList
        ' Nur die Letter an der Ecke ragt über sie hinaus, um weniger als ihre Breite.
        Assert.All(punkte, Sub(p) Assert.True(p.x < 200 + aktuellertext.schrifthöhe AndAlso p.y > -0.1, p.x & " " & p.y))
        Assert.Contains(punkte, Function(p) p.y > 50)
    End Sub

    ''' <summary>
    ''' Eine TrueType-Schrift aus der Liste des Textdialogs schreibt den Text mit ihren Umrissen: das
    ''' I der Liberation Serif (mit Serifen) ist so breit im Verhältnis zur Höhe wie in der Schrift
    ''' selbst.
    ''' </summary>
    <Fact>
    Public Sub truetype_schrift_aus_dem_textdialog()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        Dim vorher As Integer = objekte.items.Count
        klicken(fenster.btn_text)
        text_schreiben(fenster, 40, 10, "I", Sub(d) d.lst_font.auswahl(d.lst_font.liste.Items.IndexOf("Liberation Serif")))

        Dim umriss = objekte.items.Skip(vorher).ToList
        Assert.Equal("Liberation Serif", aktuellertext.schriftart)
        Assert.Single(umriss)
        Dim pfad As New Drawing2D.GraphicsPath
        pfad.AddString("I", New FontFamily("Liberation Serif"), 0, 100, New Point(0, 0), StringFormat.GenericDefault)
        Dim soll As RectangleF = pfad.GetBounds(), ist As minmax = umriss(0).get_area()
        Assert.InRange(ist.Delta.x / ist.Delta.y, soll.Width / soll.Height * 0.9, soll.Width / soll.Height * 1.1)
        Assert.Matches("G01 Z-1\.000", vorschau(fenster))
    End Sub

    ''' <summary>
    ''' Bild: ein dunkles Feld im hellen Bild wird gerastert; Datei › CNC-Programm speichern schreibt
    ''' das Programm des Halftoners (mit einem 90°-Stichel statt des flachen Fräsers, wie die Abfrage
    ''' vorschlägt).
    ''' </summary>
    <Fact>
    Public Sub bild_programm_aus_dem_hauptfenster()
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        Dim name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".png")
        Using b As New Bitmap(40, 40)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.White)
                g.FillRectangle(Brushes.Black, 10, 10, 20, 20)
            End Using
            b.Save(name, Drawing.Imaging.ImageFormat.Png)
        End Using
        dialoge_schliessen(Sub() fenster.open_file(name))
        System.IO.File.Delete(name)
        Assert.Equal(progmode.PIC, m_modus.modus)
        Assert.EndsWith(" " & System.IO.Path.GetFileName(name), fenster.Text)

        Dim winkel As Single = tools.g(enumerationen.te.spitzenwinkel, -1)
        Dim ziel As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".nc")
        Assert.True(fenster.mnu_save_cnc.Available)
        dialoge_schliessen(Sub() fenster.mnu_save_cnc.PerformClick(), datei_im_dialog(ziel))
        Dim text As String = System.IO.File.ReadAllText(ziel)
        ' Das Bild bleibt gezeigt: ein zweites Speichern schreibt dasselbe Programm.
        System.IO.File.Delete(ziel)
        dialoge_schliessen(Sub() fenster.mnu_save_cnc.PerformClick(), datei_im_dialog(ziel))
        tools.s(enumerationen.te.spitzenwinkel, winkel)
        Assert.Equal(text, System.IO.File.ReadAllText(ziel))
        System.IO.File.Delete(ziel)
        Assert.Matches("G01 .*Z-\d", text)
        Assert.True(System.Text.RegularExpressions.Regex.Matches(text, "(?m)^G01 ").Count > 100)

        ' Ein weißes Bild hat keinen Punkt: das Programm hat keine Tiefe.
        Using b As New Bitmap(40, 40)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.White)
            End Using
            b.Save(name, Drawing.Imaging.ImageFormat.Png)
        End Using
        dialoge_schliessen(Sub() fenster.open_file(name))
        System.IO.File.Delete(name)
        dialoge_schliessen(Sub() fenster.mnu_save_cnc.PerformClick(), datei_im_dialog(ziel))
        tools.s(enumerationen.te.spitzenwinkel, winkel)
        Assert.DoesNotMatch("Z-\d", System.IO.File.ReadAllText(ziel))
        System.IO.File.Delete(ziel)
    End Sub

    ''' <summary>
    ''' Eigenschaften der Außenkontur: "Anbinden" und ein Klick auf die Bahn setzen einen Haltesteg,
    ''' "Startpunkt" und ein Klick den Start; das Programm hebt am Steg an und beginnt am Start.
    ''' </summary>
    Private Function vorschau(ByVal fenster As mainwindow) As String
        dialoge_schliessen(Sub() klicken(fenster.btn_preview))
        vorschau = System.IO.File.ReadAllText(arbeitsprogramm())
        CType(standardinstanz("dialog_vorschau"), Form).Close()
    End Function

    ''' <summary>
    ''' Grundeinstellungen › Fräsrichtung mit Bahnen: die Bahnen werden neu berechnet, die Bögen an
    ''' den Ecken der Außenkontur drehen (G02 im einen Eintrag, G03 im anderen).
    ''' </summary>
    <Fact>
    Public Sub fraesrichtung_dreht_die_boegen()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        Dim vorher As Integer = fenster.lst_cut_direction.selected_index
        Dim bögen As New List(Of String)
        For Each eintrag As Integer In {1 - vorher, vorher}
            fenster.lst_cut_direction.auswahl(eintrag)
            bögen.Add(String.Join(" ", System.Text.RegularExpressions.Regex.Matches(vorschau(fenster), "G0[23]").Cast(Of System.Text.RegularExpressions.Match).Select(Function(m) m.Value).Distinct))
        Next
        Assert.Equal({"G02", "G03"}, bögen.OrderBy(Function(b) b).ToArray)
    End Sub

    <Fact>
    Public Sub haltesteg_und_startpunkt_aus_dem_eigenschaftendialog()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        Dim kontur As class_items = objekte.items(0)
        objekte.unselect_all()
        kontur.selected = True
        Dim eigenschaften As dialog_properties = CType(standardinstanz("dialog_properties"), dialog_properties)

        aufrufen(eigenschaften.btn_anbinden, "OnClick", EventArgs.Empty)
        klick(fenster, 21.5, 10)
        Assert.Equal(1, kontur.anbindungen.Count)
        ' Der Steg (Länge und Fräser 3 mm) bleibt stehen: vor ihm hoch auf die Oberfläche, dahinter wieder hinab.
        ' (in der Fräsrichtung der Einstellungen, Gleich- oder Gegenlauf)
        Assert.Matches("G01 Y(7\.750\s+G00 Z0\.000\s+G01 Y12\.250|12\.250\s+G00 Z0\.000\s+G01 Y7\.750)\s+G00 Z-", vorschau(fenster))

        ' Ein Startpunkt ersetzt die Stege (die Vorschau hat die Auswahl aufgehoben).
        kontur.selected = True
        aufrufen(eigenschaften.btn_startpunkt, "OnClick", EventArgs.Empty)
        klick(fenster, 10, -1.5)
        Assert.True(kontur.has_startpunkt)
        Assert.Empty(kontur.anbindungen.Skip(1))
        Assert.Matches("G00 Z5\.000\s+G00 X(9\.99|10\.00)0 Y-1\.500\s+G00 Z0\.500\s+G01 Z-1\.000", vorschau(fenster))
    End Sub

    ''' <summary>
    ''' Tiefe im Eigenschaftendialog: nach einer getippten Tiefe macht unlesbarer Text das Feld
    ''' automatisch; der Pfeil nach oben zählt dann von der getippten Tiefe weiter.
    ''' </summary>
    <Fact>
    Public Sub tiefe_pfeil_nach_unlesbarem_text()
        fenster_mit_bahnen()
        Dim kontur As class_items = objekte.items(0)
        objekte.unselect_all()
        kontur.selected = True
        Dim feld As updown = CType(standardinstanz("dialog_properties"), dialog_properties).ud_tiefe
        For Each text As String In {"2", "x"}
            feld.textbox.Text = text
            aufrufen(feld.textbox, "OnKeyUp", New KeyEventArgs(Keys.Return))
        Next
        Assert.Equal(100000000.0F, kontur.tiefe)

        aufrufen(feld.up, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        aufrufen(feld.up, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(2 + einheiten.inc(feld.a_unit), kontur.tiefe, 3)
    End Sub

    ''' <summary>
    ''' Bearbeiten › Reihenfolge: der Dialog erscheint, Klicks erst auf die Außenkontur, dann auf die
    ''' Bohrung legen die Reihenfolge fest, OK gibt den Auswahlmodus frei; das Programm fräst die
    ''' Kontur vor der Bohrung (ohne Vorgabe kämen die Löcher zuerst).
    ''' </summary>
    <Fact>
    Public Sub reihenfolge_aus_dem_hauptfenster()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        dialoge_schliessen(Sub() fenster.mnu_order.PerformClick())
        Dim dialog As dialog_reihenfolge = CType(standardinstanz("dialog_reihenfolge"), dialog_reihenfolge)
        Assert.True(dialog.Visible)
        Assert.Equal(Arbeitsmodusmodul.am.order, Arbeitsmodusmodul.arbeitsmodus)
        klick(fenster, 21.5, 10)
        klick(fenster, 40, 10)
        Assert.Equal({1, 2}, objekte.items.Select(Function(i) i.reihenfolge).ToArray)
        aufrufen(dialog.btn_ok, "OnClick", EventArgs.Empty)
        Assert.False(Arbeitsmodusmodul.am_blockieren)
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.arbeitsmodus)

        Dim text As String = vorschau(fenster)
        Assert.True(text.IndexOf("X21.500") < text.IndexOf("X40.000 Y10.000"))
    End Sub

    ''' <summary>
    ''' Postprozessor im Hauptfenster: Starttext, G01-Befehl und "Bögen verwenden" auf den
    ''' Einstellungsseiten formatieren das Programm; als .pp gespeichert und wieder geöffnet, stehen
    ''' die Felder wieder so.
    ''' </summary>
    <Fact>
    Public Sub postprozessor_felder_und_datei_im_hauptfenster()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        Dim gesichert As String = System.IO.Path.GetTempFileName()
        pp.save(gesichert)
        fenster.edt_program_start.Text = "(HALLO)"
        fenster.edt_cmd_g01.Text = "G1"
        fenster.chk_use_arcs.checked = False
        Dim text As String = vorschau(fenster)
        Assert.StartsWith("(HALLO)", text)
        Assert.Matches("(?m)^G1 X", text)
        Assert.DoesNotMatch("G0[23]", text)

        Dim datei As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h2_" & Guid.NewGuid.ToString("N") & ".pp")
        dialoge_schliessen(Sub() klicken(fenster.btn_pp_save), datei_im_dialog(datei))
        fenster.edt_program_start.Text = "(ANDERS)"
        dialoge_schliessen(Sub() klicken(fenster.btn_pp_open), datei_im_dialog(datei, "Open"))
        Dim gelesen As String = fenster.edt_program_start.Text
        pp.open(gesichert)
        System.IO.File.Delete(gesichert)
        System.IO.File.Delete(datei)
        Assert.Equal("(HALLO)", gelesen)
    End Sub

    ''' <summary>
    ''' Tasche mit Insel: Innenkontur auf dem großen Quadrat, Außenkontur auf dem kleinen darin; die
    ''' Eigenschaften ("Insel") machen das kleine zur Insel und räumen das große aus. Das Programm
    ''' räumt die Tasche, ohne in die Insel zu fahren.
    ''' </summary>
    <Fact>
    Public Sub tasche_mit_insel_aus_dem_eigenschaftendialog()
        Dim fenster As mainwindow = starten()
        gestartet = fenster
        Dim linien As New List(Of String) From {"0", "SECTION", "2", "ENTITIES"}
        For Each q As String() In {New String() {"0", "40"}, New String() {"15", "25"}}
            Dim a As String = q(0), b As String = q(1)
            For Each l As String() In {New String() {a, a, b, a}, New String() {b, a, b, b}, New String() {b, b, a, b}, New String() {a, b, a, a}}
                linien.AddRange({"0", "LINE", "8", "0", "10", l(0), "20", l(1), "11", l(2), "21", l(3)})
            Next
        Next
        linien.AddRange({"0", "ENDSEC", "0", "EOF"})
        dxf_oeffnen(fenster, linien)
        klick(fenster, 25, 20)
        klicken(fenster.btn_inside)
        klick(fenster, 40, 20)
        modus_objekte = e_objektmodus.none
        Assert.Equal({enumerationen.kt.teil, enumerationen.kt.loch}, objekte.items.Select(Function(i) CType(i.typ, enumerationen.kt)).ToArray)

        objekte.unselect_all()
        objekte.items(1).selected = True
        aufrufen(CType(standardinstanz("dialog_properties"), dialog_properties).btn_insel, "OnClick", EventArgs.Empty)
        Assert.True(objekte.items(1).räumen)
        Assert.Equal({0}, objekte.items(1).inseln.ToArray)

        ' Die Bahnen (X und Y gelten weiter, bis sie sich ändern) reichen von Rand zu Rand der Tasche
        ' und bleiben einen Fräserradius vor der Insel.
        Dim x, y As Double
        Dim xs As New List(Of Double)
        For Each zeile As String In vorschau(fenster).Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(zeile, "([XY])(-?[\d.]+)")
                Dim wert As Double = Double.Parse(m.Groups(2).Value, Globalization.CultureInfo.InvariantCulture)
                If m.Groups(1).Value = "X" Then x = wert Else y = wert
            Next
            If Not zeile.StartsWith("G01") Then Continue For
            xs.Add(x)
            Dim dx As Double = Math.Max(Math.Max(15 - x, x - 25), 0), dy As Double = Math.Max(Math.Max(15 - y, y - 25), 0)
            Assert.True(Math.Sqrt(dx * dx + dy * dy) > 1.45, zeile)
        Next
        Assert.InRange(xs.Min, 1.4, 2.1)
        Assert.InRange(xs.Max, 37.9, 38.6)
    End Sub

    ''' <summary>
    ''' Eine TrueType-Schrift (etwa aus einer Projektdatei) wird nachgezeichnet: das A gibt seinen
    ''' Umriss und das Dreieck darin.
    ''' </summary>
    <Fact>
    Public Sub truetype_schrift_wird_nachgezeichnet()
        starten()
        Dim vorher As Integer = objekte.items.Count
        Dim text As New c_text(New c_kontur(punkt_create(0, 0)))
        text.schriftart = "Liberation Sans"
        text.schrifthöhe = 20
        text.update("A")
        Dim a = objekte.items.Skip(vorher).ToList
        objekte.delete_temporary()

        Assert.Equal(2, a.Count)
        Dim umriss As minmax = a(0).get_area(), dreieck As minmax = a(1).get_area()
        ' Großbuchstaben sind etwa drei Viertel der Schrifthöhe hoch (mindestens 20 Fräserdurchmesser).
        Assert.InRange(umriss.Delta.y / text.schrifthöhe, 0.6, 0.85)
        Assert.True(dreieck.min.x > umriss.min.x AndAlso dreieck.max.x < umriss.max.x AndAlso dreieck.max.y < umriss.max.y)
    End Sub

    ''' <summary>
    ''' Eine zweite Vorschau, nachdem ein Werkzeugknopf die erste beiseitegelegt hat, zeichnet wieder.
    ''' </summary>
    <Fact>
    Public Sub zweite_vorschau_zeichnet_wieder()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        For Each i As Integer In {1, 2}
            dialoge_schliessen(Sub() klicken(fenster.btn_preview))
            warten(1000)
            Assert.False(scr.suppress_paint)
            klicken(fenster.btn_outside)
        Next
    End Sub

    <Fact>
    Public Sub voreinstellung_aus_der_liste_formatiert_das_programm()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        ' Der Postprozessor wird beim Schließen gespeichert: hinterher wieder der vom Start.
        Dim gesichert As String = System.IO.Path.GetTempFileName()
        pp.save(gesichert)
        Dim wählen As Action(Of String) = Sub(eintrag) fenster.lst_presets.auswahl(fenster.lst_presets.liste.Items.IndexOf(eintrag))
        Dim gesehen As List(Of String) = dialoge_schliessen(Sub()
                                                                 wählen("HPGL / PLT")
                                                                 klicken(fenster.btn_preview)
                                                             End Sub)
        Dim datei As String = arbeitsprogramm()
        Dim text As String = System.IO.File.ReadAllText(datei)
        CType(standardinstanz("dialog_vorschau"), Form).Close()
        pp.open(gesichert)
        pp.set_steuerelemente()
        System.IO.File.Delete(gesichert)

        Assert.Contains("dialog_hinweis", gesehen)
        Assert.EndsWith(".plt", datei)
        Assert.StartsWith("IN;SP1;", text)
        ' Stift hoch zur Bohrung (40 mm × 40 Plottereinheiten), Stift ab auf der Kontur.
        Assert.Contains("PU1600,400;", text)
        Assert.Matches("PD-\d+,\d+;", text)
        Assert.DoesNotContain("G0", text)
    End Sub

    ' --- Transformieren: Kacheln, Stempeln, Kopieren/Einfügen/Entf ---

    '''<summary>
    ''' Kacheln in zwei Spalten: Auswahlgruppe, Kacheln, ein Klick auf die Außenkontur des Quadrats (um den
    ''' Fräserradius neben der Linie) zeigt seine Kopie.
    '''</summary>
    Private Function quadrat_kacheln() As mainwindow
        Dim fenster As mainwindow = fenster_mit_bahnen()
        klicken(fenster.btn_group_select)
        klicken(fenster.btn_transform_tile)
        Dim dlg As dialog_transforms = CType(standardinstanz("dialog_transforms"), dialog_transforms)
        dlg.ud_transform_copy_x.value = 2
        dlg.ud_transform_copy_y.value = 1
        klick(fenster, 20 + tools.g(enumerationen.te.radius, objekte.items(0).werkzeug), 10)
        Return fenster
    End Function

    '''<summary>Enter behält die Kopie einmal, Teilbreite + 3 Fräserdurchmesser neben dem Quadrat.</summary>
    <Fact>
    Public Sub kacheln_und_enter_behalten_einen_satz_kopien()
        Dim fenster As mainwindow = quadrat_kacheln()
        aufrufen(fenster, "OnKeyDown", New KeyEventArgs(Keys.Enter))

        Dim teile = objekte.items.Where(Function(i) i.typ = enumerationen.kt.teil).Select(Function(i) New minmax(i.original).min.x).ToArray
        Assert.Equal({0.0, 20 + 3 * tools.g(e_tp.diameter, "")}, teile)
        Assert.DoesNotContain(objekte.items, Function(i) i.temporary)
    End Sub

    '''<summary>
    ''' Stempeln mit „Zeichnung“: der Klick auf den gezeichneten Kreis wählt ihn, der nächste setzt seine
    ''' Linien und den Kreis mit der Mitte auf den Klickpunkt.
    '''</summary>
    <Fact>
    Public Sub stempel_setzt_die_zeichnung_an_den_klickpunkt()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        klicken(fenster.btn_group_select)
        klicken(fenster.btn_drawing)
        klicken(fenster.btn_transform_stamp)
        Dim kreislinien As Integer = dxf.lines.Take(dxf.z_lines).Count(Function(l) l.ellipse = 0)
        klick(fenster, 45, 10)
        klick(fenster, 100, 50)

        Assert.Equal(2, dxf.ellipsen.Count)
        Assert.Equal(100.0, dxf.ellipsen(1).p.x, 3)
        Assert.Equal(50.0, dxf.ellipsen(1).p.y, 3)
        Assert.Equal(kreislinien, dxf.lines.Take(dxf.z_lines).Count(Function(l) l.ellipse = 1 AndAlso Math.Abs(abstand_2d(l.p1, dxf.ellipsen(1).p) - 5) < 0.01))
        ' Wieder Fräsbahnen wählen, wie die anderen Tests es erwarten.
        klicken(fenster.btn_toolpath)
    End Sub

    '''<summary>
    ''' Esc beim Stempeln der Fräsbahn verwirft die Vorschau an der Maus (sie käme sonst ins Programm),
    ''' und der zweite Schritt des Stempelns bleibt nicht für den nächsten Modus stehen.
    '''</summary>
    <Fact>
    Public Sub esc_beim_stempeln_verwirft_die_vorschau()
        Dim fenster As mainwindow = fenster_mit_bahnen()
        klicken(fenster.btn_group_select)
        klicken(fenster.btn_transform_stamp)
        klick(fenster, 20 + tools.g(enumerationen.te.radius, objekte.items(0).werkzeug), 10)
        aufrufen(fenster.Anzeige, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, CInt(x2screen(100)), CInt(y2screen(50)), 0))
        Assert.Contains(objekte.items, Function(i) i.temporary)
        aufrufen(fenster, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.DoesNotContain(objekte.items, Function(i) i.temporary)
        ' Der nächste Modus beginnt mit seinem ersten Schritt: Kacheln zeigt die Kopie.
        klicken(fenster.btn_transform_tile)
        klick(fenster, 20 + tools.g(enumerationen.te.radius, objekte.items(0).werkzeug), 10)
        Assert.Contains(objekte.items, Function(i) i.temporary)
    End Sub

    '''<summary>
    ''' Beim Kacheln legt Bearbeiten › Kopieren und Einfügen die Kopie auf das Quadrat und wählt nur sie; Entf
    ''' löscht sie und verlässt das Kacheln ohne dessen Kopie: es bleiben Quadrat und Bohrung.
    '''</summary>
    <Fact>
    Public Sub entf_nach_einfuegen_loescht_die_gewaehlte_kopie()
        Dim fenster As mainwindow = quadrat_kacheln()
        dialoge_schliessen(Sub() fenster.mnu_copy.PerformClick())
        dialoge_schliessen(Sub() fenster.mnu_paste.PerformClick())
        Assert.Equal({False, False, False, True}, objekte.items.Select(Function(i) i.selected).ToArray)

        aufrufen(fenster, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal({enumerationen.kt.teil, enumerationen.kt.bohrung}, objekte.items.Select(Function(i) CType(i.typ, enumerationen.kt)).ToArray)
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.arbeitsmodus)
    End Sub

End Class
