''' <summary>
''' CNC-Programm: für eine kleine Zeichnung (ein Quadrat und ein Kreis) schreibt die Kette
''' g_code.programmieren → class_fräsobjekte.programmieren → prog_* → g00/g01/g23 die erwarteten
''' Fahrbefehle im Format des Postprozessors; ein anderer Postprozessor ändert die Ausgabe so, wie
''' seine Einstellungen sagen.
''' </summary>
Public Class ProgrammTests

    Private Sub zeichnung()
        dxf = New c_dxf
        dxf.reset()
        dxf.add_line(0, 0, 20, 0)
        dxf.add_line(20, 0, 20, 20)
        dxf.add_line(20, 20, 0, 20)
        dxf.add_line(0, 20, 0, 0)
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

End Class
