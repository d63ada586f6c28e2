''' <summary>
''' Distance helpers for a point and a line segment, plus a point offset from a chord by a bulge
''' factor.
''' </summary>
Module geometriefunktionen

    Public Function abstand_punkt_linie(ByVal linie As struct_linie.s_linie, ByVal punkt As s_punkt) As Double
        Return Math.Sqrt(schnellabstand_punkt_linie(linie, punkt))
    End Function

    ''' <summary>
    ''' Drops a perpendicular from the point to the line. If its foot lies on the segment, that
    ''' squared distance is used; otherwise the squared distance to the nearer endpoint is used.
    ''' </summary>
    Public Function schnellabstand_punkt_linie(ByVal linie As struct_linie.s_linie, ByVal punkt As s_punkt) As Double
        'Schnellabstand Punkt zur Linie berechnen

        Dim schnittpunkt As s_schnittpunkt = g_schnitt(linie, l_senkrecht(linie, punkt))
        If punkt_auf_linie(linie, schnittpunkt.punkt) Then
            Return Schnellabstand_2d(punkt, schnittpunkt.punkt)
        End If

        Return smaller(Schnellabstand_2d(linie.p1, punkt), Schnellabstand_2d(linie.p2, punkt))
    End Function

    Public Function bulgepunkt(ByVal p1 As s_punkt, ByVal p2 As s_punkt, ByVal bulge As Double) As s_punkt
        Dim dx = (p2.X - p1.X) / 2 * bulge
        Dim dy = (p2.Y - p1.Y) / 2 * bulge
        Dim pM = p_center(p1, p2)
        ' The half chord, scaled by bulge, is turned by -90° and added to the midpoint. Example:
        ' p1 (0,0), p2 (2,0), bulge 1 gives (1,-1).
        Return p_create(pM.X + dy, pM.Y - dx)
    End Function

End Module
