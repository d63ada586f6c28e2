' Converts between machine coordinates and screen pixels using the shared SCR center, scroll
' offset and zoom, with y flipped because screen y grows downward. The screen2 functions invert
' the forward ones. The remaining checks measure visibility and click or paint distances in
' pixels.
Imports System.Drawing

Module umrechnungen
#Region "konvertiert Koordinaten der Werkzeugmaschine in die Koordinaten des Bildschirms"
    Public Function x2scr_s(ByVal x As Double) As Single
        ' Example: center.X 400, scroll.X 0, zoom 2 and x = 10 give 420.
        x2scr_s = SCR.center.X - SCR.scroll.X + x * SCR.zoom
    End Function
    Public Function x2scr_i(ByVal x As Double) As Integer
        ' The implicit Integer conversion rounds to the nearest pixel, with halves going to even.
        x2scr_i = SCR.center.X - SCR.scroll.X + x * SCR.zoom
    End Function

    Public Function y2scr_s(ByVal y As Double) As Single
        ' Subtracting maps larger machine y to rows higher up. With center.Y 300, zoom 2 and y =
        ' 10 the result is row 280.
        y2scr_s = SCR.center.Y - SCR.scroll.Y - y * SCR.zoom
    End Function
    Public Function y2scr_i(ByVal y As Double) As Integer
        y2scr_i = SCR.center.Y - SCR.scroll.Y - y * SCR.zoom
    End Function

    Public Function p2_scr_i(ByVal p As s_punkt) As Drawing.Point
        p2_scr_i = New Drawing.Point(x2scr_i(p.X), y2scr_i(p.Y))
    End Function
    Public Function p2_scr_s(ByVal p As s_punkt) As Drawing.PointF
        p2_scr_s = New Drawing.PointF(x2scr_s(p.X), y2scr_s(p.Y))
    End Function

    Public Function screen2p(ByVal punkt As s_punkt) As s_punkt
        screen2p = p_create(screen2x(punkt.X), screen2y(punkt.Y))
    End Function

    Public Function screen2x(ByVal x As Double) As Double
        ' Inverse of x2scr: pixel 420 with center 400, scroll 0 and zoom 2 gives x = 10.
        screen2x = (x - SCR.center.X + SCR.scroll.X) / SCR.zoom
    End Function
    Public Function screen2y(ByVal y As Double) As Double
        screen2y = (SCR.center.Y - SCR.scroll.Y - y) / SCR.zoom
    End Function

    Public Function maus_2_punkt(ByVal e As System.Windows.Forms.MouseEventArgs) As s_punkt
        ' In STL preview mode the raw pixel position is returned without conversion.
        If Globale_Variablen.modus = e_progmode.STL_PREVIEW Then
            maus_2_punkt = p_create(e.X, e.Y)
        Else
            maus_2_punkt = p_create(screen2x(e.X), screen2y(e.Y))
        End If
    End Function

    Public Function on_screen(ByVal p As s_punkt) As Boolean
        Dim point = p2_scr_i(p)
        ' Points exactly on the right or bottom edge still count as on screen.
        If point.X < 0 OrElse point.Y < 0 OrElse point.X > SCR.width OrElse point.Y > SCR.height Then
            Return False
        End If
        Return True
    End Function
    Public Function carve_onscreen(ByVal p As s_punkt) As Boolean
        Dim point = p2_scr_i(p)
        With SCR
            ' The margin is the point's radius in pixels, so a circle that only partly overlaps
            ' the screen still counts. Exit Function leaves the default False.
            Dim Abstand As Integer = p.R * SCR.zoom
            If (point.X < -Abstand OrElse point.X >= SCR.width + Abstand) OrElse (point.Y < -Abstand OrElse point.Y >= SCR.height + Abstand) Then Exit Function
        End With
        Return True
    End Function

    Public Function bildschirmabstand(ByVal abstand As Double) As Double
        Return abstand * SCR.zoom
    End Function
    Public Function bildschirmabstand(ByVal p1 As s_punkt, ByVal p2 As s_punkt) As Double
        Return bildschirmabstand(abstand_3d(p1, p2))
    End Function

    Public Function klick_gültig(ByVal p1 As s_punkt, ByVal p2 As s_punkt, Optional ByVal toleranz As Double = 20) As Boolean
        ' The distance is 3D, so a Z difference also counts against the default 20-pixel
        ' tolerance.
        Return bildschirmabstand(p1, p2) < toleranz
    End Function
    Public Function klick_gültig(ByVal abstand As Double, Optional ByVal toleranz As Double = 20) As Boolean
        Return bildschirmabstand(abstand) < toleranz
    End Function

    Public Function do_paint(ByVal p1 As s_punkt, ByVal p2 As s_punkt) As Boolean
        ' Segments shorter than two pixels on screen are skipped.
        Return abstand_3d(p1, p2) * SCR.zoom > 2 'zwei Pixel
    End Function


#End Region

End Module
