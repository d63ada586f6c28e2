''' <summary>
''' Die Zeichnungsansicht zeigt, was das Hauptfenster für sie setzt: die Außenkontur um einen Kreis,
''' den Arbeitsbereich, das Ausblenden eines Layers und die Messung mit der mittleren Taste.
''' </summary>
Public Class AnsichtTests
    Implements IDisposable

    Private fenster As mainwindow

    Public Sub Dispose() Implements IDisposable.Dispose
        If fenster IsNot Nothing Then dialoge_schliessen(Sub() fenster.Close())
    End Sub

    ''' <summary>
    ''' Die dunkelste Farbe der Ansicht um den Zeichnungspunkt, einen Bildpunkt in jede Richtung.
    ''' </summary>
    Private Function farbe(ByVal x As Double, ByVal y As Double) As Color
        Using bild As New Bitmap(fenster.Anzeige.Width, fenster.Anzeige.Height)
            fenster.Anzeige.DrawToBitmap(bild, New Rectangle(0, 0, bild.Width, bild.Height))
            Dim px As Integer = CInt(x2screen(x)), py As Integer = CInt(y2screen(y))
            Return (From dx In {-1, 0, 1} From dy In {-1, 0, 1} Select bild.GetPixel(px + dx, py + dy)).OrderBy(Function(c) c.GetBrightness).First
        End Using
    End Function

    Private Function weiß(ByVal x As Double, ByVal y As Double) As Boolean
        Return farbe(x, y).ToArgb = Color.White.ToArgb
    End Function

    ''' <summary>Die Maus am Zeichnungspunkt: art ist OnMouseMove, OnMouseDown oder OnMouseUp.</summary>
    Private Sub maus(ByVal art As String, ByVal taste As MouseButtons, ByVal x As Double, ByVal y As Double)
        aufrufen(fenster.Anzeige, art, New MouseEventArgs(taste, 1, CInt(x2screen(x)), CInt(y2screen(y)), 0))
    End Sub

    Private Sub eingeben(ByVal u As updown, ByVal text As String)
        u.mouse_down(MouseButtons.Left)
        u.textbox.Text = text
        u.read_textbox()
    End Sub

    <Fact>
    Public Sub Ansicht_zeigt_Kreisbahn_Arbeitsbereich_Layer_und_Messung()
        fenster = starten()
        ' Ein Rechteck auf RAHMEN, ein Kreis und eine offene Polylinie auf KREISE.
        Dim name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ansicht_" & Guid.NewGuid.ToString("N") & ".dxf")
        System.IO.File.WriteAllText(name, String.Join(vbLf, {"0", "SECTION", "2", "ENTITIES",
            "0", "LWPOLYLINE", "8", "RAHMEN", "90", "4", "70", "1", "10", "0", "20", "0", "10", "100", "20", "0", "10", "100", "20", "60", "10", "0", "20", "60",
            "0", "CIRCLE", "8", "KREISE", "10", "30", "20", "30", "40", "10",
            "0", "LWPOLYLINE", "8", "KREISE", "90", "3", "70", "0", "10", "60", "20", "15", "10", "75", "20", "45", "10", "90", "20", "15",
            "0", "ENDSEC", "0", "EOF"}))
        dialoge_schliessen(Sub() fenster.mnu_open.PerformClick(), datei_im_dialog(name, "Open"))
        System.IO.File.Delete(name)
        Dim bis As Date = Now.AddSeconds(10)
        While fenster.blockiert AndAlso Now < bis
            Application.DoEvents()
        End While

        ' Die Außenkontur um den Kreis (Fräser 3 mm: Mitte 1,5 mm außen) ist zu sehen.
        Assert.True(weiß(41.5, 30))
        klicken(fenster.btn_outside)
        ' Die Bewegung zählt nur von einem anderen Punkt aus (ein Test davor kann hier geendet haben).
        maus("OnMouseMove", MouseButtons.None, 45, 30)
        maus("OnMouseMove", MouseButtons.None, 40, 30)
        maus("OnMouseDown", MouseButtons.Left, 40, 30)
        maus("OnMouseUp", MouseButtons.Left, 40, 30)
        Dim c As Color = farbe(41.5, 30)
        Assert.True(c.B > c.R + 40, c.ToString)

        ' Arbeitsbereich 150 × 100, dann 60 × 100: sein Rand läuft dann bei x = 60.
        dialoge_schliessen(Sub() fenster.mnu_work_area.PerformClick())
        Dim bereich As dialog_workarea = CType(standardinstanz("dialog_workarea"), dialog_workarea)
        eingeben(bereich.ud_material_x, "150")
        eingeben(bereich.ud_material_y, "100")
        Assert.True(weiß(60, 35))
        eingeben(bereich.ud_material_x, "60")
        c = farbe(60, 35)
        Assert.True(c.G > c.R + 40 AndAlso c.G > c.B + 40, c.ToString)
        bereich.ok()

        ' RAHMEN gelöscht: die obere Rechteckkante fehlt, bis der Layer wieder gesetzt ist.
        dialoge_schliessen(Sub() fenster.mnu_layer_list.PerformClick())
        Dim layer As dialog_layers = CType(standardinstanz("dialog_layers"), dialog_layers)
        layer.lst_layers.set_index(dxf.layers.FindIndex(Function(l) l.name = "RAHMEN"))
        Assert.Equal(Color.Black.ToArgb, farbe(50, 60).ToArgb)
        aufrufen(layer.chk_layer_visible, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.True(weiß(50, 60))
        aufrufen(layer.chk_layer_visible, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(Color.Black.ToArgb, farbe(50, 60).ToArgb)
        klicken(layer.btn_ok)

        ' Die mittlere Taste gezogen zeigt die gemessene Linie, bis sie losgelassen wird.
        Assert.True(weiß(80, 8))
        maus("OnMouseDown", MouseButtons.Middle, 65, 8)
        maus("OnMouseMove", MouseButtons.Middle, 95, 8)
        Assert.Equal(Color.Black.ToArgb, farbe(80, 8).ToArgb)
        maus("OnMouseUp", MouseButtons.Middle, 95, 8)
        Assert.True(weiß(80, 8))
    End Sub

    ''' <summary>Der Tipp des Knopfs Außen nimmt der Zeichnung den Tastaturfokus nicht (Strg+A, Entf, Esc kommen an).</summary>
    <Fact>
    Public Sub Tipp_laesst_den_Fokus_in_der_Zeichnung()
        fenster = starten()
        tip_hide()
        fenster.Anzeige.Focus()
        Assert.True(fenster.Anzeige.Focused)
        aufrufen(fenster.btn_outside, "OnMouseEnter", EventArgs.Empty)
        Assert.True(CType(standardinstanz("dialog_tip"), Form).Visible)
        Assert.True(fenster.Anzeige.Focused)
        aufrufen(fenster.btn_outside, "OnMouseLeave", EventArgs.Empty)
        Assert.True(fenster.Anzeige.Focused)
    End Sub

End Class
