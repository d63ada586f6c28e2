''' <summary>
''' Drawing helpers of the drawing area: every point is in drawing units (mm) and is turned into
''' screen pixels through scr (zoom, scroll, centre). Sizes given as "pixels" are not zoomed,
''' the *_zoomed variants take mm.
''' </summary>
Public Module modul_paint_funktionen

    Public font_9 As New Font("Arial", 9)
    Public font_9_bold As New Font("Arial", 9, FontStyle.Bold)
    Public font_9b As Font = font_9_bold
    Public Font_SBI As New Font("Arial", 9, FontStyle.Bold Or FontStyle.Italic)

    Public brush_callezablau As New SolidBrush(Color.FromArgb(0, 102, 204))
    Public brush_callezarot As New SolidBrush(Color.FromArgb(204, 0, 0))

    ''' <summary>
    ''' Connections and rapid moves: thin dashed grey.
    ''' </summary>
    Public verbindungspen As New Pen(Color.Gray, 1) With {.DashStyle = Drawing2D.DashStyle.Dash}
    Public redthickpen As New Pen(Color.Red, 3)
    Public rohmaterialpen As New Pen(Color.Green, 2)

    ''' <summary>
    ''' Asks the drawing area to paint again. With timeout the paint waits for the next idle
    ''' moment (Invalidate); without it the area is painted at once.
    ''' </summary>
    Public Sub neuzeichnen(Optional ByVal option_ As e_paintoptionen = e_paintoptionen.normal, Optional ByVal timeout As Boolean = False)
        If scr.suppress_paint Then Exit Sub
        mainwindow.Anzeige.Invalidate()
        If Not timeout Then mainwindow.Anzeige.Update()
    End Sub

    ''' <summary>
    ''' The overlay (point collector, cut point) lies on top of the drawing, so it is drawn with it.
    ''' </summary>
    Public Sub overlayzeichnen()
        neuzeichnen(e_paintoptionen.normal, True)
    End Sub

    ''' <summary>
    ''' Paints the drawing area for the current program mode (Anzeige.Paint).
    ''' </summary>
    Public Sub zeichnen(ByVal g As Graphics)
        If scr.suppress_paint Then Exit Sub
        Select Case m_modus.modus
            Case progmode.SIM
                paint_buffer_sim(g)
                paint_datails_sim(g)
            Case progmode.CNC
                controller.paint_prog(g)
                controller.paint(g)
            Case progmode.PIC
                If halftoner IsNot Nothing Then halftoner.paint(g)
            Case Else
                paint_rohmaterial(g)
                dxf.paint(g)
                For Each item As c_item In fräsobjekte.items
                    paint_item(g, item)
                    item.paint_räumkontur(g)
                Next
                fräsobjekte.paint_tempkontur(g)
                punktsammler.paint(g)
                abschneider.paint(g)
                If scr.measure Then paint_wegmessung(g)
        End Select
        paint_overlay(g)
    End Sub

    ''' <summary>
    ''' A toolpath in the drawing: the path of the tool centre as wide as the tool; drill holes,
    ''' circular pockets and threads as the circle they cut, v-carves with the radius of each point.
    ''' </summary>
    Private Sub paint_item(ByVal g As Graphics, ByVal item As c_item)
        If item.ausgeblendet Then Exit Sub
        Dim werkzeug As Double = tools.g(enumerationen.te.durchmesser, item.werkzeug)
        Dim stift As Pen = createpen(werkzeug, item)
        Select Case item.typ
            Case enumerationen.kt.bohrung, enumerationen.kt.kreistasche, enumerationen.kt.thread, enumerationen.kt.halt
                If item.typ = enumerationen.kt.kreistasche Then werkzeug = item.durchmesser
                ' A new thread item gets its thread right after it is made (and painted).
                If item.typ = enumerationen.kt.thread AndAlso item.gewinde IsNot Nothing Then werkzeug = item.gewinde.nenndurchmesser
                drawkreis_zoomed(g, New SolidBrush(stift.Color), item.original.first, werkzeug / 2)
            Case enumerationen.kt.vcarve
                item.original.paint(g, createpen(0, item), New SolidBrush(stift.Color))
            Case Else
                item.offset.paint(g, stift, Brushes.Transparent)
        End Select
    End Sub

    Public Function x2screen(ByVal x As Double) As Single
        Return x2scr_s(x)
    End Function

    Public Function y2screen(ByVal y As Double) As Single
        Return y2scr_s(y)
    End Function

    Public Function p2screen(ByVal p As s_punkt) As s_punkt
        Return punkt_create(x2scr_s(p.x), y2scr_s(p.y))
    End Function

    Public Function onscreen(ByVal p As s_punkt) As Boolean
        Return on_screen(p)
    End Function

    Public Sub drawline(ByVal g As Graphics, ByVal pen As Pen, ByVal l As struct_linie.linienstruktur)
        drawline(g, pen, l.p1, l.p2)
    End Sub

    Public Sub drawline(ByVal g As Graphics, ByVal pen As Pen, ByVal p1 As s_punkt, ByVal p2 As s_punkt)
        If Not do_paint(p1, p2) Then Exit Sub
        g.DrawLine(pen, x2scr_s(p1.x), y2scr_s(p1.y), x2scr_s(p2.x), y2scr_s(p2.y))
    End Sub

    ''' <summary>
    ''' Draws the line even when both ends fall on the same pixel.
    ''' </summary>
    Public Sub drawline_forced(ByVal g As Graphics, ByVal pen As Pen, ByVal l As struct_linie.linienstruktur)
        g.DrawLine(pen, x2scr_s(l.p1.x), y2scr_s(l.p1.y), x2scr_s(l.p2.x), y2scr_s(l.p2.y))
    End Sub

    Public Sub draw_line(ByVal g As Graphics, ByVal pen As Pen, ByVal l As s_linie)
        drawline(g, pen, l.p1, l.p2)
    End Sub

    ''' <summary>
    ''' A 3D line of the simulation, turned by the view's rotation before it is drawn.
    ''' </summary>
    Public Sub drawsimline(ByVal g As Graphics, ByVal pen As Pen, ByVal rm As stuct_punkt.rotationsmatrix, ByVal p1 As s_punkt, ByVal p2 As s_punkt)
        Dim r1 As s_punkt = rm.rotate(p1)
        Dim r2 As s_punkt = rm.rotate(p2)
        g.DrawLine(pen, x2scr_s(r1.x), y2scr_s(r1.y), x2scr_s(r2.x), y2scr_s(r2.y))
    End Sub

    ''' <summary>
    ''' Filled circle, radius in pixels.
    ''' </summary>
    Public Sub drawkreis(ByVal g As Graphics, ByVal b As Brush, ByVal p As s_punkt, ByVal r As Double)
        g.FillEllipse(b, CSng(x2scr_s(p.x) - r), CSng(y2scr_s(p.y) - r), CSng(2 * r), CSng(2 * r))
    End Sub

    ''' <summary>
    ''' Filled circle, radius in mm.
    ''' </summary>
    Public Sub drawkreis_zoomed(ByVal g As Graphics, ByVal b As Brush, ByVal p As s_punkt, ByVal r As Double)
        drawkreis(g, b, p, r * scr.zoom)
    End Sub

    ''' <summary>
    ''' Circle outline (hole), radius in pixels.
    ''' </summary>
    Public Sub drawloch(ByVal g As Graphics, ByVal pen As Pen, ByVal p As s_punkt, ByVal r As Double)
        g.DrawEllipse(pen, CSng(x2scr_s(p.x) - r), CSng(y2scr_s(p.y) - r), CSng(2 * r), CSng(2 * r))
    End Sub

    ''' <summary>
    ''' Circle outline (hole), radius in mm.
    ''' </summary>
    Public Sub drawloch_zoomed(ByVal g As Graphics, ByVal pen As Pen, ByVal p As s_punkt, ByVal r As Double)
        drawloch(g, pen, p, r * scr.zoom)
    End Sub

    ''' <summary>
    ''' A cross of the given size in pixels.
    ''' </summary>
    Public Sub drawkreuz(ByVal g As Graphics, ByVal pen As Pen, ByVal p As s_punkt, ByVal größe As Double)
        Dim x As Single = x2scr_s(p.x)
        Dim y As Single = y2scr_s(p.y)
        g.DrawLine(pen, CSng(x - größe), y, CSng(x + größe), y)
        g.DrawLine(pen, x, CSng(y - größe), x, CSng(y + größe))
    End Sub

    Public Sub drawrectangle(ByVal g As Graphics, ByVal pen As Pen, ByVal p1 As s_punkt, ByVal p2 As s_punkt)
        Dim x1 As Single = x2scr_s(p1.x), y1 As Single = y2scr_s(p1.y)
        Dim x2 As Single = x2scr_s(p2.x), y2 As Single = y2scr_s(p2.y)
        g.DrawRectangle(pen, Min(x1, x2), Min(y1, y2), Abs(x2 - x1), Abs(y2 - y1))
    End Sub

    ''' <summary>
    ''' Text at a point, shifted right by offset pixels (left for a negative offset) and centred in
    ''' height.
    ''' </summary>
    Public Sub drawstring(ByVal g As Graphics, ByVal f As Font, ByVal b As Brush, ByVal text As Object, ByVal p As s_punkt, ByVal offset As Double)
        Dim s As String = CStr(text)
        Dim size As SizeF = g.MeasureString(s, f)
        Dim x As Single = x2scr_s(p.x) + CSng(offset)
        If offset < 0 Then x -= size.Width
        g.DrawString(s, f, b, x, y2scr_s(p.y) - size.Height / 2)
    End Sub

    ''' <summary>
    ''' A circle or arc of a drawing: centre p, diameter d, angles sa to ea in degrees counter-
    ''' clockwise (DXF). The screen's y runs downwards, so the angles change sign.
    ''' </summary>
    Public Sub draw_dxf_bogen(ByVal g As Graphics, ByVal pen As Pen, ByVal ellipse As class_ellipse)
        Dim r As Single = CSng(ellipse.d / 2 * scr.zoom)
        If r < 0.5 Then Exit Sub
        Dim x As Single = x2scr_s(ellipse.p.x) - r
        Dim y As Single = y2scr_s(ellipse.p.y) - r
        If ellipse.vollkreis Then
            g.DrawEllipse(pen, x, y, 2 * r, 2 * r)
        Else
            Dim bogen As Double = ellipse.ea - ellipse.sa
            If bogen <= 0 Then bogen += 360
            g.DrawArc(pen, x, y, 2 * r, 2 * r, CSng(-ellipse.sa - bogen), CSng(bogen))
        End If
    End Sub

    ''' <summary>
    ''' Pen of a toolpath: as wide as the swept width at the current zoom, darker when selected.
    ''' </summary>
    Public Function createpen(ByVal breite As Double, ByVal item As c_item) As Pen
        Dim farbe As Color = iftrue(item.selected, Color.FromArgb(160, 0, 102, 204), Color.FromArgb(80, 0, 102, 204))
        Dim p As New Pen(farbe, CSng(Math.Max(1, breite * scr.zoom)))
        p.StartCap = Drawing2D.LineCap.Round
        p.EndCap = Drawing2D.LineCap.Round
        p.LineJoin = Drawing2D.LineJoin.Round
        Return p
    End Function

    ''' <summary>
    ''' Pen of a cutting move in the simulation: the deeper (z of zmax), the darker the blue.
    ''' </summary>
    Public Function createpen(ByVal z As Single, ByVal zmax As Single) As Pen
        Dim anteil As Double = 0
        If zmax <> 0 Then anteil = Min(1, Math.Max(0, z / zmax))
        Return New Pen(Color.FromArgb(CInt(200 - 200 * anteil), CInt(200 - 150 * anteil), 255), 1)
    End Function

    ''' <summary>
    ''' Measured distance (middle button held) in the drawing and the simulation: the line from the
    ''' mouse-down point to the mouse and its length.
    ''' </summary>
    Public Sub paint_wegmessung(ByVal g As Graphics)
        drawline(g, Pens.Black, maus.p1, maus.p2)
        drawstring(g, font_9_bold, Brushes.Black, Format(abstand_2d(maus.p1, maus.p2), "0.00"), maus.p2, 5)
    End Sub

    ''' <summary>
    ''' The work area (Ansicht › Arbeitsbereich): the raw material from the origin to
    ''' scr.rohmaterial, once it has a size.
    ''' </summary>
    Public Sub paint_rohmaterial(ByVal g As Graphics)
        If scr.rohmaterial.x <= 0 OrElse scr.rohmaterial.y <= 0 Then Exit Sub
        drawrectangle(g, rohmaterialpen, punkt_create(0.0#), scr.rohmaterial)
    End Sub

    ''' <summary>
    ''' Rectangle with rounded corners of radius r.
    ''' </summary>
    Public Function round_box(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal r As Single) As Drawing2D.GraphicsPath
        Dim pfad As New Drawing2D.GraphicsPath
        Dim d As Single = Math.Max(2 * r, 1)
        d = Min(d, Min(w, h))
        pfad.AddArc(x, y, d, d, 180, 90)
        pfad.AddArc(x + w - d, y, d, d, 270, 90)
        pfad.AddArc(x + w - d, y + h - d, d, d, 0, 90)
        pfad.AddArc(x, y + h - d, d, d, 90, 90)
        pfad.CloseFigure()
        Return pfad
    End Function

End Module
