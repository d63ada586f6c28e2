''' <summary>
''' Öffnen und Importieren: kleine Dateien, die der Test schreibt (DXF, SVG, STL, Projekt), landen
''' als die erwarteten Elemente in der Zeichnung; leere oder beschädigte Dateien werden abgewiesen,
''' wie der Code sie prüft.
''' </summary>
Public Class ImportTests
    Implements IClassFixture(Of ControllerStandIn), IDisposable

    ''' <summary>
    ''' Jeder Test lässt das Programm beim Auswählen zurück, wie es nach dem Start steht.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after every test, so each test leaves the program in selection mode
        ' even when an assert failed.
        Arbeitsmodusmodul.arbeitsmodusstarten(Arbeitsmodusmodul.am.selektieren)
    End Sub

    Private Function datei(ByVal endung As String, ByVal inhalt As String) As String
        ' A GUID in the name keeps every test's file apart in the shared temp folder.
        Dim name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h9_test_" & Guid.NewGuid.ToString("N") & "." & endung)
        System.IO.File.WriteAllText(name, inhalt)
        Return name
    End Function

    ''' <summary>
    ''' Die Steuerung neu mit dem Stand-in verbunden, wie die Steuerungstests beginnen.
    ''' </summary>
    Private Sub steuerung_verbinden()
        ' shutdown ends any earlier connection before port and enabled are set; init then connects
        ' to the fixture's port.
        controller.shutdown("")
        controller.port = ControllerStandIn.port
        controller.enabled = True
        controller.init()
    End Sub

    ''' <summary>
    ''' Datei › Öffnen im gestarteten Hauptfenster, die Datei im Dateidialog gewählt.
    ''' </summary>
    Private Function oeffnen(ByVal name As String) As List(Of String)
        Dim fenster As mainwindow = starten()
        ' datei_im_dialog acts only on a form named DialogForm, types the path into its editable
        ' combo box and presses the button labelled Open.
        Return dialoge_schliessen(Sub() fenster.mnu_open.PerformClick(), datei_im_dialog(name, "Open"))
    End Function

    <Fact>
    Public Sub dxf_linie_bogen_kreis_polylinie()
        ' Group-code and value pairs: $INSUNITS 4 (millimetres in DXF), a line (0,0)–(10,0), an
        ' arc around (10,10) of radius 10 from 270 to 360 degrees, a circle at (50,50) of radius 5
        ' and a two-vertex polyline (50,60)–(50,70).
        Dim text As String = String.Join(vbLf, {"0", "SECTION", "2", "HEADER", "9", "$INSUNITS", "70", "4", "0", "ENDSEC",
            "0", "SECTION", "2", "ENTITIES",
            "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "10", "21", "0",
            "0", "ARC", "8", "0", "10", "10", "20", "10", "40", "10", "50", "270", "51", "360",
            "0", "CIRCLE", "8", "0", "10", "50", "20", "50", "40", "5",
            "0", "LWPOLYLINE", "8", "0", "90", "2", "70", "0", "10", "50", "20", "60", "10", "50", "20", "70",
            "0", "ENDSEC", "0", "EOF"})
        Dim name As String = datei("dxf", text)
        ' Setting the DXF length unit to mm keeps the coordinates as written, which the ranges
        ' below expect.
        einheiten.länge_dxf = units.einheit.mm
        oeffnen(name)

        Assert.True(dxf.z_lines >= 4)
        Dim bereich As minmax = dxf.get_dxf_bereich()
        ' The largest x is the circle's right edge, 50 + 5 = 55, and the largest y is the
        ' polyline's end at 70; the arc only reaches (20, 10).
        Assert.InRange(bereich.max.x, 54.9, 55.1)
        Assert.InRange(bereich.max.y, 69.9, 70.1)
        Assert.Equal(progmode.DXF, m_modus.modus)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub svg_pfad()
        ' M and L give (0,0)–(10,0), the relative l 0 10 goes to (10,10), H 0 goes to (0,10) and Z
        ' closes back to the start: four segments.
        Dim name As String = datei("svg", "<svg xmlns=""http://www.w3.org/2000/svg""><path d=""M 0 0 L 10 0 l 0 10 H 0 Z""/></svg>")
        oeffnen(name)

        Assert.Equal(4, dxf.z_lines)
        System.IO.File.Delete(name)
    End Sub

    ''' <summary>
    ''' Ein Kreis links vom Ursprung behält sein Minus; ein Rechteck mit stroke-width vor width nimmt
    ''' seine Breite. Die Zeichnung ist 35 breit und 25 hoch.
    ''' </summary>
    <Fact>
    Public Sub svg_kreis_links_vom_ursprung_und_rechteck_mit_strichbreite()
        Dim name As String = datei("svg", "<svg xmlns=""http://www.w3.org/2000/svg""><rect stroke-width=""3"" width=""10"" height=""20"" x=""0"" y=""0""/><circle cx=""-20"" cy=""0"" r=""5""/></svg>")
        oeffnen(name)

        Dim bereich As minmax = dxf.get_dxf_bereich()
        ' The rectangle spans 0..10 by 0..20 and the circle −25..−15 by −5..5, so the drawing is
        ' 35 by 25 and the ratio is 1.4; taking stroke-width 3 as the width would give 28 / 25 =
        ' 1.12.
        Assert.InRange(bereich.Delta.x / bereich.Delta.y, 1.39, 1.41)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub hpgl_linien_und_kreis()
        ' HPGL plotter units are 0.025 mm, so 400 is 10 mm, 800 is 20 mm, and the circle of radius
        ' 200 (5 mm) around (20, 20) reaches 25 in both x and y.
        Dim name As String = datei("plt", "IN;PU0,0;PD400,0,400,400;PU;PU800,800;CI200;")
        oeffnen(name)

        Dim bereich As minmax = dxf.get_dxf_bereich()
        Assert.True(dxf.z_lines > 2)
        Assert.InRange(bereich.max.x, 24.9, 25.1)
        Assert.InRange(bereich.max.y, 24.9, 25.1)
        System.IO.File.Delete(name)
    End Sub

    ''' <summary>
    ''' Datei › Hinzufügen legt die Zeichnung der Datei zur vorhandenen (deren Linien bleiben, wo sie
    ''' sind); Zeichnung aktualisieren ersetzt sie. Beide behalten die Werkzeugwege.
    ''' </summary>
    <Fact>
    Public Sub hinzufuegen_und_aktualisieren_behalten_die_werkzeugwege()
        Dim fenster As mainwindow = starten()
        Dim quadrat As String = datei("svg", "<svg xmlns=""http://www.w3.org/2000/svg""><path d=""M 0 0 L 10 0 l 0 10 H 0 Z""/></svg>")
        Dim strich As String = datei("svg", "<svg xmlns=""http://www.w3.org/2000/svg""><path d=""M 0 0 L 30 0 L 30 5""/></svg>")
        oeffnen(quadrat)
        tk = New c_kontur
        tk.add(punkt_create(0, 0), False)
        tk.add(punkt_create(10, 0), False)
        fräsobjekte.new_fräsobjekt(enumerationen.kt.gravur)
        Dim vorher As linienstruktur() = dxf.lines.Take(4).ToArray

        ' Adding puts the stroke's two segments after the square's four, giving 6, and leaves
        ' those four where they were.
        dialoge_schliessen(Sub() fenster.open_file(strich, True, False))
        Assert.Equal(6, dxf.z_lines)
        For i As Integer = 0 To 3
            Assert.Equal(vorher(i).p1, dxf.lines(i).p1)
            Assert.Equal(vorher(i).p2, dxf.lines(i).p2)
        Next
        Assert.Equal(30.0, dxf.get_dxf_bereich().max.x, 3)
        Assert.Equal(1, fräsobjekte.items.Count)

        ' Refreshing replaces the drawing with the stroke alone, 2 lines, and the toolpath stays.
        dialoge_schliessen(Sub() fenster.open_file(strich, False, True))
        Assert.Equal(2, dxf.z_lines)
        Assert.Equal(1, fräsobjekte.items.Count)
        System.IO.File.Delete(quadrat)
        System.IO.File.Delete(strich)
    End Sub

    <Fact>
    Public Sub leeres_svg_wird_abgewiesen()
        Dim name As String = datei("svg", "")
        oeffnen(name)

        Assert.Equal(0, dxf.z_lines)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub bild_in_den_bildmodus()
        Dim name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h9_test_" & Guid.NewGuid.ToString("N") & ".png")
        Using b As New Bitmap(40, 20)
            b.Save(name, Drawing.Imaging.ImageFormat.Png)
        End Using
        oeffnen(name)

        ' An image opens in picture mode, with the halftoner created and its dialog shown.
        Assert.Equal(progmode.PIC, m_modus.modus)
        Assert.NotNull(halftoner)
        Assert.True(CType(standardinstanz("dialog_halftoner"), Form).Visible)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub nc_programm_in_die_programmliste()
        ' Connected first, because an NC file goes into the controller's program list, which fills
        ' nc_data.
        steuerung_verbinden()
        Dim name As String = datei("nc", "G0 X0 Y0 Z5" & vbLf & "G1 X10 Y5 Z0 F100" & vbLf & "M30" & vbLf)
        oeffnen(name)

        ' One grid row per program line: G0, G1 and M30 make 3 rows.
        Assert.Equal(3, CType(standardinstanz("dialog_controller"), dialog_controller).dg_nc.Rows.Count)
        Assert.True(controller.nc_data.Count > 0)
        Assert.Equal(progmode.CNC, m_modus.modus)
        controller.shutdown("")
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub stl_ascii()
        Dim facet As String = "facet normal 0 0 1" & vbLf & "outer loop" & vbLf &
            "vertex 0 0 0" & vbLf & "vertex 10 0 0" & vbLf & "vertex 0 10 5" & vbLf & "endloop" & vbLf & "endfacet" & vbLf
        ' Six identical facets are written; each is counted, so the original holds 6 triangles.
        Dim name As String = datei("stl", "solid t" & vbLf & String.Concat(Enumerable.Repeat(facet, 6)) & "endsolid t" & vbLf)
        oeffnen(name)

        Assert.Equal(6, stl.original.Count)
        Assert.Equal(progmode.STL_PREVIEW, m_modus.modus)
        Assert.True(CType(standardinstanz("dialog_3d_preview"), Form).Visible)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub stl_binaer()
        Dim name As String = System.IO.Path.GetTempFileName()
        Using w As New System.IO.BinaryWriter(System.IO.File.Create(name))
            ' Binary STL layout: an 80-byte header, then the Integer count 2 as four bytes, then
            ' per triangle twelve Singles (a zero normal, then vertices with the values 3 to 11)
            ' and a two-byte attribute count.
            w.Write(New Byte(79) {})
            w.Write(2)
            For t As Integer = 0 To 1
                For k As Integer = 0 To 11
                    w.Write(CSng(If(k < 3, 0, k)))
                Next
                w.Write(CShort(0))
            Next
        End Using
        ' GetTempFileName creates a .tmp file, which is renamed to end in .stl so that the open
        ' treats it as STL.
        System.IO.File.Move(name, name & ".stl")
        oeffnen(name & ".stl")

        Assert.Equal(2, stl.original.Count)
        System.IO.File.Delete(name & ".stl")
    End Sub

    <Fact>
    Public Sub projekt_speichern_und_oeffnen()
        Dim fenster As mainwindow = starten()
        oeffnen(datei("svg", "<svg xmlns=""http://www.w3.org/2000/svg""><path d=""M 0 0 L 20 0 L 20 20""/></svg>"))
        tk = New c_kontur
        tk.add(punkt_create(0, 0), False)
        tk.add(punkt_create(20, 0), False)
        fräsobjekte.new_fräsobjekt(enumerationen.kt.gravur)
        ' A thread object named M4 with pitch 0.7 is added beside the engraving and checked after
        ' reopening.
        fräsobjekte.neu(New c_kontur(punkt_create(10, 10)), enumerationen.kt.thread, 0, False).gewinde = New c_gewinde With {.name = "M4", .thread_pitch = 0.7}
        ' A text along (0,30)–(20,30), whose contour length of 20 is checked after reopening.
        fräsobjekte.texte.Add(New class_textobjekt(New c_kontur(punkt_create(0, 30), punkt_create(20, 30))) With {.schriftart = "DejaVu Sans", .stil = schrifttypen.schriftstil.aussen})
        Dim name As String = datei("e8", "")
        ' The file name is set as the current project, so save() writes the project to it.
        projekt_is_saved = True
        projekt_aktuellerdateiname = name
        dialoge_schliessen(Sub() fenster.save())
        Dim linien As Integer = dxf.z_lines

        ' Reopening must bring back the same line count, both toolpaths in order and the text, and
        ' must leave the project saved under the same name.
        oeffnen(name)

        Assert.Equal(linien, dxf.z_lines)
        Assert.Equal(2, fräsobjekte.items.Count)
        Assert.Equal(enumerationen.kt.gravur, fräsobjekte.items(0).typ)
        Assert.Equal("M4", fräsobjekte.items(1).gewinde.name)
        Assert.Equal(schrifttypen.schriftstil.aussen, fräsobjekte.texte.Last.stil)
        Assert.Equal(20, fräsobjekte.texte.Last.kontur.länge, 3)
        Assert.Equal(progmode.DXF, m_modus.modus)
        Assert.True(projekt_is_saved)
        Assert.Equal(name, projekt_aktuellerdateiname)
        System.IO.File.Delete(name)
    End Sub

    ''' <summary>
    ''' Projekt fräsen: das Projekt wird gespeichert, das Programm geht in die Steuerung und das
    ''' Fenster in den CNC-Modus; "Zurück" öffnet das Projekt wieder mit seinen Werkzeugwegen.
    ''' </summary>
    <Fact>
    Public Sub projekt_fraesen_und_zurueck()
        steuerung_verbinden()
        Dim fenster As mainwindow = starten()
        oeffnen(datei("svg", "<svg xmlns=""http://www.w3.org/2000/svg""><path d=""M 0 0 L 20 0 L 20 20""/></svg>"))
        tk = New c_kontur
        tk.add(punkt_create(0, 0), False)
        tk.add(punkt_create(20, 0), False)
        fräsobjekte.new_fräsobjekt(enumerationen.kt.gravur)

        ' Milling the project switches to CNC mode, turns painting back on, offers the return menu
        ' and fills nc_data.
        dialoge_schliessen(Sub() fenster.mnu_machine.PerformClick())
        Assert.Equal(progmode.CNC, m_modus.modus)
        Assert.False(scr.suppress_paint)
        Assert.True(fenster.mnu_machine_return.Available)
        Assert.True(controller.nc_data.Count > 0)

        ' Returning reopens the project in DXF mode with its one toolpath and the path's two
        ' lines.
        dialoge_schliessen(Sub() fenster.mnu_machine_return.PerformClick())
        Assert.Equal(progmode.DXF, m_modus.modus)
        Assert.Equal(1, fräsobjekte.items.Count)
        Assert.Equal(2, dxf.z_lines)
        controller.shutdown("")
    End Sub

    <Fact>
    Public Sub leere_projektdatei_wird_abgewiesen()
        Dim name As String = datei("e8", "")
        ' Set to False first, so the assert shows that the failed open did not mark the project as
        ' saved.
        projekt_is_saved = False
        oeffnen(name)

        Assert.False(projekt_is_saved)
        Assert.Equal(0, dxf.z_lines)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub projekt_mit_falscher_version_wird_abgewiesen()
        Dim name As String = System.IO.Path.GetTempFileName()
        Dim w As New writefile(name)
        ' The file holds only the integer 12345 where the reader looks for the version.
        w.io(12345)
        w.close()
        ' A one-line drawing is loaded beforehand to show that the rejected open leaves the
        ' drawing untouched.
        dxf = New c_dxf
        dxf.reset()
        dxf.add_line(0, 0, 1, 1)

        Assert.False(projektdatei_öffnen(name, False))
        Assert.Equal(1, dxf.z_lines)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub leere_stl_wird_abgewiesen()
        Dim name As String = datei("stl", "")
        oeffnen(name)

        Assert.Equal(0, stl.original.Count)
        System.IO.File.Delete(name)
    End Sub

End Class
