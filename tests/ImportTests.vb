''' <summary>
''' Öffnen und Importieren: kleine Dateien, die der Test schreibt (DXF, SVG, STL, Projekt), landen
''' als die erwarteten Elemente in der Zeichnung; leere oder beschädigte Dateien werden abgewiesen,
''' wie der Code sie prüft.
''' </summary>
Public Class ImportTests

    Private Function datei(ByVal endung As String, ByVal inhalt As String) As String
        Dim name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h9_test_" & Guid.NewGuid.ToString("N") & "." & endung)
        System.IO.File.WriteAllText(name, inhalt)
        Return name
    End Function

    <Fact>
    Public Sub dxf_linie_bogen_kreis()
        Dim text As String = String.Join(vbLf, {"0", "SECTION", "2", "HEADER", "9", "$INSUNITS", "70", "4", "0", "ENDSEC",
            "0", "SECTION", "2", "ENTITIES",
            "0", "LINE", "8", "0", "10", "0", "20", "0", "11", "10", "21", "0",
            "0", "ARC", "8", "0", "10", "10", "20", "10", "40", "10", "50", "270", "51", "360",
            "0", "CIRCLE", "8", "0", "10", "50", "20", "50", "40", "5",
            "0", "ENDSEC", "0", "EOF"})
        Dim name As String = datei("dxf", text)
        einheiten.länge_dxf = units.einheit.mm
        dxf = New c_dxf
        dxf.import(name, False)

        Assert.True(dxf.z_lines >= 3)
        Dim bereich As minmax = dxf.get_dxf_bereich()
        Assert.InRange(bereich.max.x, 54.9, 55.1)
        Assert.InRange(bereich.max.y, 54.9, 55.1)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub svg_pfad()
        Dim name As String = datei("svg", "<svg xmlns=""http://www.w3.org/2000/svg""><path d=""M 0 0 L 10 0 l 0 10 H 0 Z""/></svg>")
        dxf = New c_dxf
        dxf.svg_import(name, False)

        Assert.Equal(4, dxf.z_lines)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub stl_ascii()
        Dim facet As String = "facet normal 0 0 1" & vbLf & "outer loop" & vbLf &
            "vertex 0 0 0" & vbLf & "vertex 10 0 0" & vbLf & "vertex 0 10 5" & vbLf & "endloop" & vbLf & "endfacet" & vbLf
        Dim name As String = datei("stl", "solid t" & vbLf & String.Concat(Enumerable.Repeat(facet, 6)) & "endsolid t" & vbLf)
        stl = New c_stl
        stl.import(name)

        Assert.Equal(6, stl.original.Count)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub stl_binaer()
        Dim name As String = System.IO.Path.GetTempFileName()
        Using w As New System.IO.BinaryWriter(System.IO.File.Create(name))
            w.Write(New Byte(79) {})
            w.Write(2)
            For t As Integer = 0 To 1
                For k As Integer = 0 To 11
                    w.Write(CSng(If(k < 3, 0, k)))
                Next
                w.Write(CShort(0))
            Next
        End Using
        System.IO.File.Move(name, name & ".stl")
        stl = New c_stl
        stl.import(name & ".stl")

        Assert.Equal(2, stl.original.Count)
        System.IO.File.Delete(name & ".stl")
    End Sub

    <Fact>
    Public Sub projekt_speichern_und_oeffnen()
        fräsobjekte = New c_fraesobjekte
        dxf = New c_dxf
        dxf.reset()
        dxf.add_line(0, 0, 20, 0)
        dxf.add_line(20, 0, 20, 20)
        tools.open("")
        tk = New c_kontur
        tk.add(punkt_create(0, 0), False)
        tk.add(punkt_create(20, 0), False)
        fräsobjekte.new_fräsobjekt(enumerationen.kt.gravur)
        Dim name As String = System.IO.Path.GetTempFileName()
        projektdatei_speichern(name)

        dxf = New c_dxf
        fräsobjekte = New c_fraesobjekte
        Assert.True(projektdatei_öffnen(name, False))

        Assert.Equal(2, dxf.z_lines)
        Assert.Equal(1, fräsobjekte.items.Count)
        Assert.Equal(enumerationen.kt.gravur, fräsobjekte.items(0).typ)
        Assert.True(projekt_is_saved)
        Assert.Equal(name, projekt_aktuellerdateiname)
        System.IO.File.Delete(name)
    End Sub

    <Fact>
    Public Sub projekt_mit_falscher_version_wird_abgewiesen()
        Dim name As String = System.IO.Path.GetTempFileName()
        Dim w As New writefile(name)
        w.io(12345)
        w.close()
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
        stl = New c_stl
        stl.import(name)

        Assert.Equal(0, stl.original.Count)
        System.IO.File.Delete(name)
    End Sub

End Class
