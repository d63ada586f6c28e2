''' <summary>
''' Dateien und Ressourcen: was das Programm schreibt, liest es gleich zurück; falsche Versionen
''' werden abgewiesen; die eingebetteten Ressourcen haben die Form, die ihre Leser erwarten.
''' </summary>
Public Class DateiTests

    ''' <summary>
    ''' GetTempFileName creates an empty file and returns its path; each test deletes its files at
    ''' the end.
    ''' </summary>
    Private Function tempdatei() As String
        Return System.IO.Path.GetTempFileName()
    End Function

    <Fact>
    Public Sub readfile_writefile_gleich_zurueck()
        Dim datei As String = tempdatei()
        ' The reader must call io with the same types in the same order as the writer; this test
        ' depends on that order.
        Dim w As New writefile(datei)
        w.io(42)
        ' Non-ASCII characters check that strings keep their characters through the file.
        w.io("Fräser ø6")
        w.io(True)
        w.io(3.25)
        ' CSng and CByte choose the Single and Byte overloads; without them, 1.5 would go to the
        ' Double overload and 7 to the Integer one.
        w.io(CSng(1.5))
        w.io(CByte(7))
        w.close()

        Dim r As New readfile(datei)
        Dim i As Integer, s As String = "", b As Boolean, d As Double, sg As Single, by As Byte
        ' Each r.io call fills its variable through its argument, so the variables must exist
        ' before the calls.
        r.io(i)
        r.io(s)
        r.io(b)
        r.io(d)
        r.io(sg)
        r.io(by)
        r.close()

        Assert.Equal(42, i)
        Assert.Equal("Fräser ø6", s)
        Assert.True(b)
        ' Exact equality is fine here because 3.25 and 1.5 are exactly representable in binary
        ' floating point.
        Assert.Equal(3.25, d)
        Assert.Equal(CSng(1.5), sg)
        Assert.Equal(CByte(7), by)
        System.IO.File.Delete(datei)
    End Sub

    <Fact>
    Public Sub freie_io_helfer_lesen_was_sie_schreiben()
        Dim datei As String = tempdatei()
        Dim name As String = "Layer 1", nummer As Integer = 5, aktiv As Boolean = True, wert As Double = -0.125
        Dim w As New writefile(datei)
        ' Exactly one of the first two arguments is given, and it sets the direction. With the
        ' writer, the version 8200 is written and True comes back.
        Assert.True(io_version(Nothing, w, 8200, 8200))
        io(Nothing, w, name)
        io(Nothing, w, nummer)
        io(Nothing, w, aktiv)
        io(Nothing, w, wert)
        w.close()

        Dim name2 As String = "", nummer2 As Integer = 0, aktiv2 As Boolean = False, wert2 As Double = 0
        Dim r As New readfile(datei)
        ' With the reader, the same call reads the version and returns True only if it matches.
        Assert.True(io_version(r, Nothing, 8200, 8200))
        io(r, Nothing, name2)
        io(r, Nothing, nummer2)
        io(r, Nothing, aktiv2)
        io(r, Nothing, wert2)
        r.close()

        Assert.Equal(name, name2)
        Assert.Equal(nummer, nummer2)
        Assert.Equal(aktiv, aktiv2)
        Assert.Equal(wert, wert2)
        System.IO.File.Delete(datei)
    End Sub

    <Fact>
    Public Sub binaryfile_gleich_zurueck_mit_versionskopf()
        Dim datei As String = tempdatei()
        ' A False first flag opens for writing; g below passes True and then reports Read.
        Dim f As New binaryfile(datei, False, False, False)
        Assert.False(f.Invalid)
        Dim n As Integer = 3, d As Double = 2.5, s As String = "Gravur", c As Char = "Ä"c, b As Boolean = True
        ' The same IO_ calls write on f and fill variables on g, so writing and reading share one
        ' call sequence.
        f.IO_I(n)
        f.IO_D(d)
        f.IO_S(s)
        f.IO_S(c)
        f.IO_Bool(b)
        Dim box As New c_minmax
        box.min.X = 1.5 : box.min.Y = -2 : box.min.Z = 0 : box.min.R = 0.25
        box.max.X = 10 : box.max.Y = 20 : box.max.Z = 3 : box.max.R = 0
        ' opensave writes the box's min and max points through the open binaryfile and, on g,
        ' reads them back the same way.
        box.opensave(f)
        f.Close()

        Dim g As New binaryfile(datei, True, False, False)
        Assert.False(g.Invalid)
        Assert.True(g.Read)
        ' The writer put a version header in front of the data, and the reader must report it as
        ' aktuelle_version.
        Assert.Equal(binaryfile.aktuelle_version, g.Version)
        Dim n2 As Integer, d2 As Double, s2 As String = "", c2 As Char, b2 As Boolean
        g.IO_I(n2)
        g.IO_D(d2)
        g.IO_S(s2)
        g.IO_S(c2)
        g.IO_Bool(b2)
        Dim box2 As New c_minmax
        box2.opensave(g)
        g.Close()

        Assert.Equal(n, n2)
        Assert.Equal(d, d2)
        Assert.Equal(s, s2)
        Assert.Equal(c, c2)
        Assert.Equal(b, b2)
        Assert.Equal(box.min.X, box2.min.X)
        Assert.Equal(box.min.Y, box2.min.Y)
        Assert.Equal(box.min.R, box2.min.R)
        Assert.Equal(box.max.X, box2.max.X)
        Assert.Equal(box.max.Y, box2.max.Y)
        Assert.Equal(box.max.Z, box2.max.Z)
        System.IO.File.Delete(datei)
    End Sub

    <Fact>
    Public Sub einstellungen_gleich_zurueck()
        Dim datei As String = tempdatei()
        ' Die Werte des Programms kommen danach zurück: der nächste Start und die anderen Tests lesen sie.
        Dim alt As String = tempdatei()
        ' Saved before any change, so einstellungen_laden(alt) at the end brings back exactly
        ' these values.
        einstellungen_speichern(alt)
        modul_einstellungen.steuerung = "pp_GRBL_de"
        modul_einstellungen.gleichlauf = False
        modul_einstellungen.startstrategie = 2
        modul_einstellungen.endstrategie = 1
        modul_einstellungen.kreisauflösung = 0.05
        einstellungen_speichern(datei)

        ' These values differ from the saved ones, so the assertions can only pass if loading
        ' really overwrites them.
        modul_einstellungen.steuerung = ""
        modul_einstellungen.gleichlauf = True
        modul_einstellungen.startstrategie = 0
        modul_einstellungen.endstrategie = 0
        modul_einstellungen.kreisauflösung = 0.1

        Assert.True(einstellungen_laden(datei))
        Assert.Equal("pp_GRBL_de", modul_einstellungen.steuerung)
        Assert.False(modul_einstellungen.gleichlauf)
        Assert.Equal(2, modul_einstellungen.startstrategie)
        Assert.Equal(1, modul_einstellungen.endstrategie)
        Assert.Equal(0.05, modul_einstellungen.kreisauflösung)
        System.IO.File.Delete(datei)
        einstellungen_laden(alt)
        System.IO.File.Delete(alt)
    End Sub

    <Fact>
    Public Sub einstellungen_ohne_datei_sind_erster_start()
        ' A Guid makes a path that surely does not exist; False from loading marks a first start.
        Assert.False(einstellungen_laden(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "gibt_es_nicht_" & Guid.NewGuid.ToString & ".dat")))
    End Sub

    <Fact>
    Public Sub falsche_version_wird_abgewiesen()
        Dim datei As String = tempdatei()
        Dim w As New writefile(datei)
        ' The version 7000 leads the file, and a string follows it.
        w.io(7000)
        w.io("Rest")
        w.close()

        Dim r As New readfile(datei)
        ' A reader expecting 8000 refuses 7000.
        Assert.False(versioncheck(r, 8000, False))
        r.close()

        ' The file is reopened so the next check starts again at the version number.
        r = New readfile(datei)
        Assert.False(io_version(r, Nothing, 8200, 8200))
        r.close()

        'die Einstellungen erwarten c_version_einstellungen
        Assert.False(einstellungen_laden(datei))

        'passende Version wird angenommen
        w = New writefile(datei)
        ' The file is rewritten with just the matching version.
        w.io(8000)
        w.close()
        r = New readfile(datei)
        Assert.True(versioncheck(r, 8000, False))
        r.close()
        System.IO.File.Delete(datei)
    End Sub

    <Fact>
    Public Sub binaryfile_alte_version_erkennbar()
        'eine Datei ohne binaryfile-Kopf (z. B. readfile-Format mit 1000) meldet ihre Version
        Dim datei As String = tempdatei()
        Dim w As New writefile(datei)
        w.io(1000)
        w.close()
        ' This file has no binaryfile header, so its leading integer 1000 comes back as Version.
        Dim f As New binaryfile(datei, True, False, False)
        Assert.Equal(1000, f.Version)
        Assert.True(f.Version < 10000)
        f.Close()
        System.IO.File.Delete(datei)
    End Sub

    <Fact>
    Public Sub postprozessor_vorlagen_im_format_8200()
        ' list_resources returns display names such as "GRBL de", while get_resource below takes
        ' tags such as "pp_GRBL_de".
        Dim namen As List(Of String) = list_resources("pp")
        Assert.Contains("GRBL de", namen)
        Assert.Contains("HPGL", namen)
        For Each tag As String In {"pp_Calleza_de", "pp_Calleza_en", "pp_Default_de", "pp_Default_en", "pp_GRBL_de", "pp_GRBL_en",
                                   "pp_HPGL", "pp_Mach3_de", "pp_Linux_CNC_en", "pp_ISEL_Editasc_de", "pp_Isel_NCP", "pp_Marlin_en",
                                   "pp_Easel", "pp_Carbide_Motion_en", "pp_BZT_de", "pp_Xpertmill_de", "pp_WinPC_NC_starter_en"}
            Dim daten As Byte() = get_resource(tag)
            Assert.NotNull(daten)
            ' This readfile works on bytes in memory, not on a file.
            Dim r As New readfile(daten)
            Assert.True(io_version(r, Nothing, 8200, 8200), tag)
            Dim laenge As Byte, vorschub As Byte, endung As String = ""
            ' After the version come two unit bytes and the file extension, in that order; a
            ' different order would fail the unit checks.
            r.io(laenge)
            r.io(vorschub)
            r.io(endung)
            Assert.Equal(CByte(einheit.mm), laenge)
            Assert.Equal(CByte(einheit.mm_min), vorschub)
            If tag = "pp_HPGL" Then Assert.Equal("plt", endung)
            If tag = "pp_GRBL_de" Then Assert.Equal("nc", endung)
            r.close()
        Next
    End Sub

    <Fact>
    Public Sub calleza_vorlage_im_format_6000()
        Dim r As New readfile(get_resource("pp_Calleza"))
        Assert.True(versioncheck(r, 6000, False))
        r.close()
    End Sub

    <Fact>
    Public Sub gewinde_und_firmware_als_text()
        ' Removing CR and splitting on LF with empty entries dropped accepts both line-end styles
        ' and a trailing newline. The loop starts at 1, so the first row is left out of the column
        ' checks.
        Dim zeilen As String() = Get_Res_Str("Gewinde").Replace(vbCr, "").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.True(zeilen.Length > 5)
        For i As Integer = 1 To zeilen.Length - 1
            Dim spalten As String() = zeilen(i).Split(";"c)
            Assert.Equal(8, spalten.Length)
            ' The invariant culture parses a dot decimal separator whatever the machine's culture.
            Assert.True(Double.Parse(spalten(1), Globalization.CultureInfo.InvariantCulture) > 0)
        Next
        Assert.Contains(zeilen, Function(z) z.StartsWith("M6;6;1;4.917;5;0.541;0.613;5"))

        Dim hex As String() = Get_Res_Str("Firmware").Replace(vbCr, "").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        For Each zeile As String In hex
            Assert.StartsWith(":", zeile)
            Dim summe As Integer = 0
            ' Each pair of hex digits after the colon is one byte, the last being the record's
            ' checksum. All bytes of a record must add up to 0 modulo 256. Example: bytes summing
            ' to 0x3A need a checksum of 0xC6, since 0x3A + 0xC6 = 0x100, whose low byte is 0.
            For i As Integer = 1 To zeile.Length - 2 Step 2
                summe += Convert.ToInt32(zeile.Substring(i, 2), 16)
            Next
            Assert.Equal(0, summe And 255)
        Next
    End Sub

    <Fact>
    Public Sub gravurschrift_und_vektorbild_lesbar()
        Dim gravur As New c_schrift
        ' The font is read from a readfile over the resource bytes.
        gravur.open_gravurschrift(New readfile(get_resource("Calleza_Gravur_1")))
        Assert.All(gravur.buchstaben, Sub(b) Assert.True(b.breite > 0))
        ' Glyphs are indexed by character code, so Asc picks the entries for "A" and space.
        Assert.Equal(2, gravur.buchstaben(Asc("A")).konturen.Count)
        Assert.Empty(gravur.buchstaben(Asc(" ")).konturen)

        Dim bild As readfile = New readfile(get_resource("img_align"))
        Assert.Equal(0, bild.readint32)
        bild.close()
        ' A missing resource yields Nothing rather than an exception.
        Assert.Null(get_resource("img_gibt_es_nicht"))
    End Sub

    <Fact>
    Public Sub richtungsmaske_traegt_richtung_und_stufe()
        Dim bild As New Bitmap(New System.IO.MemoryStream(get_resource("richtungen")))
        Dim maske As New Bitmap(New System.IO.MemoryStream(get_resource("richtungen_maske")))
        Assert.Equal(New Size(300, 240), bild.Size)
        Assert.Equal(bild.Size, maske.Size)
        'Mitte: keine Richtung
        Assert.Equal(255, CInt(maske.GetPixel(120, 120).R))
        'oben außen: Norden, schnell
        Assert.Equal(0, CInt(maske.GetPixel(120, 15).R))
        ' Across the samples, red holds the direction (0 north, 2 east, 8 and 9 the Z pair, 255
        ' none) and blue the step (2 at the outer point, 0 at the inner).
        Assert.Equal(2, CInt(maske.GetPixel(120, 15).B))
        'rechts innen: Osten, langsam
        Assert.Equal(2, CInt(maske.GetPixel(155, 120).R))
        Assert.Equal(0, CInt(maske.GetPixel(155, 120).B))
        'Z hoch und Z runter
        Assert.Equal(8, CInt(maske.GetPixel(270, 60).R))
        Assert.Equal(9, CInt(maske.GetPixel(270, 180).R))
        'bedienbare Flächen sind blau (30,144,255)
        Assert.Equal(Color.FromArgb(30, 144, 255).ToArgb, bild.GetPixel(120, 15).ToArgb)
    End Sub

    ''' <summary>
    ''' Antwortet der Dateiauswahl (Mono: CommonDialog+DialogForm) mit dem Dateinamen und Öffnen/Speichern;
    ''' eine Ja/Nein-Frage des Programms mit Ja.
    ''' </summary>
    Private Function datei_waehlen(ByVal name As String) As Action(Of Form)
        ' The returned handler receives each dialog that opens. A dialog_hinweis is answered yes
        ' and nothing else is done; any other form is treated as the file dialog.
        Return Sub(d As Form)
                   If TypeOf d Is dialog_hinweis Then
                       CType(d, dialog_hinweis).yes = True
                       Return
                   End If
                   ' The exact-type test skips ComboBox subclasses, and the DropDown style picks
                   ' the editable box that takes the file name.
                   d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   ' The button is matched by caption, so one handler serves both the open and the
                   ' save dialog.
                   d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub maschinenvoreinstellung_speichern_und_oeffnen()
        Dim fenster As mainwindow = starten()
        ' The "N" format gives a Guid with no dashes, so every run saves to a new file.
        Dim name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h9_test_" & Guid.NewGuid.ToString("N") & ".cp")
        Dim vorher As Double = fenster.ud_max_feed_x.value
        dialoge_schliessen(Sub() klicken(fenster.btn_cnc_save), datei_waehlen(name))
        ' The value is changed after saving, so only reopening the file can bring back vorher.
        fenster.ud_max_feed_x.value = vorher + 100

        dialoge_schliessen(Sub() klicken(fenster.btn_cnc_open), datei_waehlen(name))

        Assert.Equal(vorher, fenster.ud_max_feed_x.value)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub werkzeugliste_als_standard_speichern_und_wiederherstellen()
        starten()
        Dim liste As dialog_tool_list = CType(standardinstanz("dialog_tool_list"), dialog_tool_list)
        Dim anzahl As Integer = tools.items.Count
        ' Eine noch offene Meldung schließt der Benutzer zuerst; sonst beantwortet sie die Frage mit Nein.
        CType(standardinstanz("dialog_hinweis"), Form).Close()
        ' The handler is used here to answer the program's question with yes.
        dialoge_schliessen(Sub() liste.mnu_save_standard.PerformClick(), datei_waehlen(""))
        ' A tool added after saving must disappear again on restore.
        tools.items.Add(New c_toolitem)

        dialoge_schliessen(Sub() liste.mnu_restore_standard.PerformClick())

        Assert.Equal(anzahl, tools.items.Count)
    End Sub

    ''' <summary>
    ''' Werkzeugliste: das Löschkreuz der leeren Zeile unter der Liste löscht kein Werkzeug; das eines
    ''' Werkzeugs unter dem gewählten lässt die Wahl beim gewählten.
    ''' </summary>
    <Fact>
    Public Sub werkzeug_loeschen_laesst_die_wahl_stehen()
        starten()
        Dim liste As dialog_tool_list = CType(standardinstanz("dialog_tool_list"), dialog_tool_list)
        ' The starting count lets the tools added below be removed at the end.
        Dim vorher As Integer = tools.count
        While tools.count < 3
            ' Copies of the first tool are added until there are at least three, so a tool below
            ' the selected one exists.
            tools.items.Add(tools.items(0).add)
        End While
        ' The click lands 5 pixels inside the delete column and 5 pixels into row index, measured
        ' from the scroll position. Example: index 2, scroll value 0 gives y = headerhöhe + 2 *
        ' zeilenhöhe + 5. aufrufen reaches the protected OnMouseClick.
        Dim löschen As Action(Of Integer) = Sub(index) aufrufen(liste.anzeige, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, spalten(e_spalte.delete).links + 5, dialog_tool_list.headerhöhe + (index - liste.scrollbar.value) * dialog_tool_list.zeilenhöhe + 5, 0))
        tools.select_index(1)
        Dim gewählt As String = tools.tool
        Dim anzahl As Integer = tools.count

        ' Index anzahl is the empty row after the last tool, so the count stays the same.
        löschen(anzahl)
        Assert.Equal(anzahl, tools.count)
        ' The last tool sits below the selected index 1, because there are at least three tools.
        löschen(anzahl - 1)
        Assert.Equal(anzahl - 1, tools.count)
        Assert.Equal(gewählt, tools.tool)
        If tools.count > vorher Then tools.items.RemoveRange(vorher, tools.count - vorher)
    End Sub

    <Fact>
    Public Sub gewindeliste_aus_der_eingebauten_tabelle()
        ' Emptied first, so the list must come from the built-in table.
        gewindeliste.Clear()
        Dim gewinde As dialog_threads = CType(standardinstanz("dialog_threads"), dialog_threads)
        gewinde.update_listen()
        Assert.True(gewinde.check_valid())
        Assert.Contains(gewindeliste, Function(g) g.name = "M6")
    End Sub

    <Fact>
    Public Sub auswahl_kopieren_und_einfuegen()
        Dim fenster As mainwindow = starten()
        ' Fresh objects with one engraving object, selected, so the copy acts on exactly one item.
        fräsobjekte = New c_fraesobjekte
        tk = New c_kontur
        tk.add(punkt_create(0, 0), False)
        tk.add(punkt_create(20, 0), False)
        fräsobjekte.new_fräsobjekt(enumerationen.kt.gravur)
        fräsobjekte.items(0).selected = True

        dialoge_schliessen(Sub() fenster.mnu_copy.PerformClick())
        dialoge_schliessen(Sub() fenster.mnu_paste.PerformClick())

        Assert.Equal(2, fräsobjekte.items.Count)
        ' After pasting, the original is deselected and the pasted copy is selected.
        Assert.False(fräsobjekte.items(0).selected)
        Assert.True(fräsobjekte.items(1).selected)
    End Sub

End Class
