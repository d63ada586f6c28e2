''' <summary>
''' Bildverfolgung (bytebitmap): Schriftumrisse, Ränder der STL-Ebenen, V-Carve-Prüfbild; dazu der
''' Textsatz von colortext (Renderer).
''' </summary>
Public Class BitmapTests

    Private Shared Function kreisbild() As bytebitmap
        Dim gb As New Bitmap(100, 100, Imaging.PixelFormat.Format24bppRgb)
        Using g As Graphics = Graphics.FromImage(gb)
            g.FillRectangle(Brushes.White, 0, 0, 100, 100)
            g.FillEllipse(Brushes.Black, 20, 20, 60, 60)
        End Using
        Return New bytebitmap(gb, False)
    End Function

    ''' <summary>
    ''' Block 20 × 20 Pixel (10..29) mit 128 in einem 40 × 40-Bild; bm2 = 0 überall, 2 im Block.
    ''' </summary>
    Private Shared Function blockbild(ByRef bm2()() As Single) As bytebitmap
        Dim b As New bytebitmap(40, 40, 5)
        ReDim bm2(40)
        For x = 0 To 40
            ReDim bm2(x)(40)
        Next
        For x = 10 To 29
            For y = 10 To 29
                b.bmp(x)(y) = 128
                bm2(x)(y) = 2
            Next
        Next
        Return b
    End Function

    <Fact>
    Public Sub Gefuellter_Kreis_gibt_eine_geschlossene_Kontur_seiner_Groesse()
        Dim b As bytebitmap = kreisbild()
        ' The 60-pixel circle from kreisbild should trace to exactly one contour whose bounding
        ' box spans about 60 pixels in each direction; the range 57 to 61 allows for the edge
        ' pixels, and first and last points within 0.5 show that the contour closes.
        Dim k As List(Of class_konturen) = b.trace(b.get_räumrandpixelliste(), 0)
        Assert.Equal(1, k.Count)
        Dim mnx As Double = Double.MaxValue, mxx As Double = Double.MinValue
        Dim mny As Double = Double.MaxValue, mxy As Double = Double.MinValue
        For i = 0 To k(0).count - 1
            mnx = Math.Min(mnx, k(0).punkte(i).x) : mxx = Math.Max(mxx, k(0).punkte(i).x)
            mny = Math.Min(mny, k(0).punkte(i).y) : mxy = Math.Max(mxy, k(0).punkte(i).y)
        Next
        Assert.InRange(mxx - mnx, 57, 61)
        Assert.InRange(mxy - mny, 57, 61)
        Assert.True(stuct_punkt.abstand_2d(k(0).first, k(0).last) < 0.5)
    End Sub

    <Fact>
    Public Sub Randpixel_des_Blocks_zum_Schruppen_und_Schlichten()
        Dim bm2()() As Single = Nothing
        Dim b As bytebitmap = blockbild(bm2)
        ' Only the block's edge pixels count: 4 sides of 20 pixels minus the 4 corners counted
        ' twice gives 20 × 4 − 4 = 76.
        Assert.Equal(76, b.get_schrupprandpixelliste().Count)
        Assert.Equal(76, b.get_schlichtrandpixelliste(bm2).Count)
        ' Links vom Block kein Modell: dort gibt es nichts zu schlichten.
        For y = 0 To 40
            bm2(9)(y) = Single.MinValue
        Next
        ' With no model left of the block, 76 − 58 = 18 left-edge pixels drop out of the finishing
        ' list.
        Assert.Equal(58, b.get_schlichtrandpixelliste(bm2).Count)
        ' The roughing list takes no height grid, so the missing model on the left leaves it at
        ' 76.
        Assert.Equal(76, b.get_schrupprandpixelliste().Count)
    End Sub

    <Fact>
    Public Sub Schruppen_raeumt_den_Block_ring_um_ring()
        Dim bm2()() As Single = Nothing
        Dim b As bytebitmap = blockbild(bm2)
        ' stl.rohkonturen is shared state that trace fills, so it is emptied before and after the
        ' test to keep other tests' contours out of the count.
        stl.rohkonturen.Clear()
        Dim ringe As Integer = 0
        ' Each pass marks the current edge, traces it at height 1.5, then strips a 3-pixel ring.
        ' The loop ends when no edge pixels remain.
        Do
            Dim l = b.get_schrupprandpixelliste()
            If l.Count = 0 Then Exit Do
            b.markiere_rand(l)
            b.trace(bm2, l, 1.5, 0.1, False, 0)
            b.entferne_rand(l, 3)
            ringe += 1
        Loop
        ' Ringe bei 0, 3, 6, 9 Pixeln; der letzte (2 × 2) ist zu klein für eine Kontur.
        Assert.Equal(4, ringe)
        Assert.Equal(3, stl.rohkonturen.Count)
        Dim k As class_konturen = stl.rohkonturen(0)
        ' (Pixel - rand) * Präzision: Pixel 10 wird 0.5 mm.
        Assert.Equal(0.5, k.first.x, 3)
        Assert.Equal(0.5, k.first.y, 3)
        Assert.Equal(1.5, k.first.z, 3)
        ' The first ring runs through pixel centres 10 to 29, so each side is 19 pixels × 0.1 =
        ' 1.9, and four sides give 7.6.
        Assert.Equal(7.6, k.länge, 1)
        ' The second ring starts 3 pixels further in, at pixel 13: (13 − 5) × 0.1 = 0.8.
        Assert.Equal(0.8, stl.rohkonturen(1).first.x, 3)
        stl.rohkonturen.Clear()
    End Sub

    <Fact>
    Public Sub Schlichtkontur_liegt_auf_der_Fraeserhoehe()
        Dim bm2()() As Single = Nothing
        Dim b As bytebitmap = blockbild(bm2)
        stl.rohkonturen.Clear()
        Dim l = b.get_schlichtrandpixelliste(bm2)
        b.markiere_rand(l)
        b.trace(bm2, l, 1, 0.1, True, 0)
        Assert.Equal(1, stl.rohkonturen.Count)
        ' The finishing contour takes its height from bm2, which holds 2 inside the block, rather
        ' than from the 1 passed to trace.
        Assert.Equal(2, stl.rohkonturen(0).first.z, 3)
        ' Nicht länger als der Durchmesser: entfällt.
        stl.rohkonturen.Clear()
        b = blockbild(bm2)
        l = b.get_schlichtrandpixelliste(bm2)
        b.markiere_rand(l)
        ' Here the last argument is 10, a length the block's contour does not exceed, so trace
        ' adds no contour.
        b.trace(bm2, l, 1, 0.1, True, 10)
        Assert.Equal(0, stl.rohkonturen.Count)
    End Sub

    <Fact>
    Public Sub VCarve_Pruefbild_und_Linienbild()
        Dim b As New bytebitmap(50, 50, 0)
        For x = 10 To 39
            For y = 10 To 39
                ' A 30 × 30 part square (pixels 10 to 39) on an empty 50 × 50 image is what
                ' inside, verbindbar and abgedeckt test against.
                b.bmp(x)(y) = CByte(farbe_teil)
            Next
        Next
        Assert.True(b.inside(stuct_punkt.punkt_create(20, 20)))
        Assert.False(b.inside(stuct_punkt.punkt_create(5, 5)))
        Assert.True(b.verbindbar(stuct_punkt.punkt_create(20, 20), stuct_punkt.punkt_create(35, 30)))
        ' A line from (20, 20) to (45, 20) leaves the part square at x = 40, so it cannot be
        ' connected.
        Assert.False(b.verbindbar(stuct_punkt.punkt_create(20, 20), stuct_punkt.punkt_create(45, 20)))
        Assert.False(b.abgedeckt(stuct_punkt.punkt_create(25, 25)))
        ' A circle of radius 5 painted in farbe_carve around (25, 25) is what makes that point
        ' count as covered.
        b.fillkreis(stuct_punkt.punkt_create(25, 25), 5, CByte(farbe_carve))
        Assert.True(b.abgedeckt(stuct_punkt.punkt_create(25, 25)))

        Dim linien As New bytebitmap(50, 50, 0)
        linien.drawline(stuct_punkt.punkt_create(5, 5), stuct_punkt.punkt_create(40, 20))
        ' (40, 21) lies one pixel from the end (40, 20) of the drawn line, while (10, 30) is far
        ' from it.
        Assert.True(linien.doppelkontur_gründlich(stuct_punkt.punkt_create(40, 21)))
        Assert.False(linien.doppelkontur_gründlich(stuct_punkt.punkt_create(10, 30)))
    End Sub

    <Fact>
    Public Sub Renderer_bricht_den_Text_in_die_Breite_um()
        Using bild As New Bitmap(10, 10), g As Graphics = Graphics.FromImage(bild)
            Dim text As String = "eins zwei drei vier fünf sechs sieben acht" & vbNewLine & "neun" & vbNewLine
            Dim breit = Renderer.render(g, Brushes.White, 1000, 0, text, True, 0, 0, 1)
            Dim schmal = Renderer.render(g, Brushes.White, 100, 0, text, True, 0, 0, 1)
            ' The width returned for the narrow layout equals the width it was given.
            Assert.Equal(100.0, schmal.x)
            ' Zwei Zeilen breit, mehr schmal; der letzte Zeilenumbruch gibt keine Zeile.
            Assert.Equal(2 * font_9.GetHeight(g), breit.y, 2)
            Assert.True(schmal.y > breit.y)
            Dim zeilenhöhe As Double = font_9.GetHeight(g)
            ' The narrow height is a whole number of lines: the remainder against one line height
            ' is 0 to two places.
            Assert.Equal(0.0, Math.IEEERemainder(schmal.y, zeilenhöhe), 2)
        End Using
    End Sub

End Class
