Public Module struct_linie

    ''' <summary>
    ''' Linie von p1 nach p2. ellipse ist der Index in dxf.ellipsen (-1 = keine), block -1 = kein Block.
    ''' Dateireihenfolge: p1, p2, objekt, layer, int_tag, ellipse, paint, aktiv, visible.
    ''' </summary>
    Public Structure linienstruktur
        Public p1 As punktstruktur
        Public p2 As punktstruktur
        Public objekt As Integer
        Public layer As Integer
        Public int_tag As Integer
        Public ellipse As Integer
        Public block As Integer
        Public paint As Boolean
        Public aktiv As Boolean
        Public visible As Boolean
        Public used As Boolean
        Public markiert As Boolean
        Public selected As Boolean
    End Structure

    Public Structure s_linie
        Public p1 As s_punkt
        Public p2 As s_punkt

        Public Shared Widening Operator CType(ByVal l As s_linie) As linienstruktur
            Return linie_create(l.p1, l.p2)
        End Operator

        Public Shared Widening Operator CType(ByVal l As linienstruktur) As s_linie
            Dim r As s_linie
            r.p1 = l.p1
            r.p2 = l.p2
            Return r
        End Operator
    End Structure

    ''' <summary>
    ''' schnittpunkt: ob sich die Linien (bzw. Geraden) schneiden; punkt: der Schnittpunkt.
    ''' </summary>
    Public Structure schnittpunktinfo
        Public schnittpunkt As Boolean
        Public punkt As punktstruktur
        Public linie1 As linienstruktur
        Public linie2 As linienstruktur
    End Structure

    Public Structure s_schnittpunkt
        Public punkt As s_punkt
        Public schnittpunkt As Boolean
    End Structure

    ''' <summary>
    ''' Sammlung von Linien; abstand gibt den kleinsten Abstand eines Punkts zu allen Linien.
    ''' </summary>
    Public Class linematrix
        Private bereich As minmax
        Private linien As New List(Of linienstruktur)

        Public Sub New(ByVal bereich As minmax)
            Me.bereich = bereich
        End Sub

        Public Sub add(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur)
            linien.Add(linie_create(p1, p2))
        End Sub

        Public Sub add(ByVal kontur As class_konturen)
            For i As Integer = 1 To kontur.count - 1
                add(kontur.punkte(i - 1), kontur.punkte(i))
            Next
        End Sub

        ''' <summary>
        ''' Kleinster 2D-Abstand von p zu den Linien; Double.MaxValue ohne Linien. radius ist der
        ''' Suchradius der Aufrufer, das Ergebnis ist immer der echte kleinste Abstand.
        ''' </summary>
        Public Function abstand(ByVal p As punktstruktur, ByVal radius As Double) As Double
            abstand = Double.MaxValue
            For Each l In linien
                iflower(geometriefunktionen.abstand_punkt_linie(l, p), abstand)
            Next
        End Function
    End Class

#Region "erzeugen"
    Public Function linie_create(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As linienstruktur
        linie_create.p1 = p1
        linie_create.p2 = p2
        linie_create.ellipse = -1
        linie_create.block = -1
    End Function
    Public Function linie_create(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As linienstruktur
        Return linie_create(punkt_create(x1, y1), punkt_create(x2, y2))
    End Function
#End Region

#Region "Schnittpunkte"
    ''' <summary>
    ''' Schnittpunkt der unendlichen Geraden durch l1 und l2; schnittpunkt = False, wenn sie parallel sind.
    ''' </summary>
    Public Function gerade_schnittpunkt(ByVal l1 As linienstruktur, ByVal l2 As linienstruktur) As schnittpunktinfo
        Dim t, u As Double
        gerade_schnittpunkt.linie1 = l1
        gerade_schnittpunkt.linie2 = l2
        gerade_schnittpunkt.schnittpunkt = parameter_schnitt(l1, l2, t, u)
        If gerade_schnittpunkt.schnittpunkt Then gerade_schnittpunkt.punkt = punkt_interpolate_prozentual(l1.p1, l1.p2, t)
    End Function

    ''' <summary>
    ''' Schnittpunkt der Strecken l1 und l2 (Endpunkte eingeschlossen).
    ''' </summary>
    Public Function linie_schnittpunkt(ByVal l1 As linienstruktur, ByVal l2 As linienstruktur) As schnittpunktinfo
        Dim t, u As Double
        Const eps As Double = 0.000000001
        linie_schnittpunkt.linie1 = l1
        linie_schnittpunkt.linie2 = l2
        If parameter_schnitt(l1, l2, t, u) Then
            linie_schnittpunkt.punkt = punkt_interpolate_prozentual(l1.p1, l1.p2, t)
            linie_schnittpunkt.schnittpunkt = t >= -eps AndAlso t <= 1 + eps AndAlso u >= -eps AndAlso u <= 1 + eps
        End If
    End Function

    ''' <summary>
    ''' Löst p1 + t·(p2 - p1) = q1 + u·(q2 - q1) in x, y. False bei parallelen Linien.
    ''' </summary>
    Private Function parameter_schnitt(ByVal l1 As linienstruktur, ByVal l2 As linienstruktur, ByRef t As Double, ByRef u As Double) As Boolean
        Dim dx1 = l1.p2.x - l1.p1.x, dy1 = l1.p2.y - l1.p1.y
        Dim dx2 = l2.p2.x - l2.p1.x, dy2 = l2.p2.y - l2.p1.y
        Dim nenner = dx1 * dy2 - dy1 * dx2
        If nenner = 0 Then Return False
        Dim ex = l2.p1.x - l1.p1.x, ey = l2.p1.y - l1.p1.y
        t = (ex * dy2 - ey * dx2) / nenner
        u = (ex * dy1 - ey * dx1) / nenner
        Return True
    End Function

    ''' <summary>
    ''' Lot von p auf die Gerade durch l: von p zum Lotfußpunkt. Liegt p auf der Geraden, zeigt die
    ''' Linie eine Einheit senkrecht von p weg.
    ''' </summary>
    Public Function linie_senkrecht(ByVal l As linienstruktur, ByVal p As punktstruktur) As linienstruktur
        Dim dx = l.p2.x - l.p1.x, dy = l.p2.y - l.p1.y
        Dim q = dx * dx + dy * dy
        Dim fuß As punktstruktur = l.p1
        If q > 0 Then fuß = punkt_interpolate_prozentual(l.p1, l.p2, ((p.x - l.p1.x) * dx + (p.y - l.p1.y) * dy) / q)
        fuß.z = p.z
        If punkt_vergleich_xy(fuß, p, 0.000000001) Then fuß = punkt_create(p.x - dy / Math.Sqrt(q), p.y + dx / Math.Sqrt(q), p.z)
        Return linie_create(p, fuß)
    End Function

    Public Function l_senkrecht(ByVal l As s_linie, ByVal p As s_punkt) As s_linie
        Return linie_senkrecht(l, p)
    End Function

    Public Function g_schnitt(ByVal l1 As s_linie, ByVal l2 As s_linie) As s_schnittpunkt
        Dim r = gerade_schnittpunkt(l1, l2)
        g_schnitt.punkt = r.punkt
        g_schnitt.schnittpunkt = r.schnittpunkt
    End Function
#End Region

#Region "Eigenschaften"
    ''' <summary>
    ''' True, wenn p höchstens toleranz von der Strecke l entfernt ist.
    ''' </summary>
    Public Function punkt_auf_linie(ByVal l As linienstruktur, ByVal p As punktstruktur, Optional ByVal toleranz As Double = 0.0001) As Boolean
        Dim dx = l.p2.x - l.p1.x, dy = l.p2.y - l.p1.y
        Dim q = dx * dx + dy * dy
        Dim t As Double = 0
        If q > 0 Then t = limit2(((p.x - l.p1.x) * dx + (p.y - l.p1.y) * dy) / q, 0, 1)
        Return abstand_2d(punkt_interpolate_prozentual(l.p1, l.p2, t), p) <= toleranz
    End Function

    Public Function linie_länge(ByVal l As linienstruktur) As Double
        Return abstand_2d(l.p1, l.p2)
    End Function

    Public Function linie_mittelpunkt(ByVal l As linienstruktur) As punktstruktur
        Return punkt_mittelpunkt(l.p1, l.p2)
    End Function

    ''' <summary>
    ''' Verlängert die Linie an beiden Enden um länge.
    ''' </summary>
    Public Function linie_erweitern(ByVal l As linienstruktur, ByVal länge As Double) As linienstruktur
        Dim d = abstand_3d(l.p1, l.p2)
        linie_erweitern = l
        If d = 0 Then Return l
        linie_erweitern.p1 = punkt_interpolate_position(l.p1, l.p2, -länge)
        linie_erweitern.p2 = punkt_interpolate_position(l.p2, l.p1, -länge)
    End Function

    ''' <summary>
    ''' Gleich, wenn beide Endpunkte übereinstimmen, in gleicher oder umgekehrter Richtung.
    ''' </summary>
    Public Function linie_vergleich(ByVal l1 As linienstruktur, ByVal l2 As linienstruktur, ByVal toleranz As Double) As Boolean
        Return (punkt_vergleich(l1.p1, l2.p1, toleranz) AndAlso punkt_vergleich(l1.p2, l2.p2, toleranz)) OrElse
               (punkt_vergleich(l1.p1, l2.p2, toleranz) AndAlso punkt_vergleich(l1.p2, l2.p1, toleranz))
    End Function

    Public Sub linie_shift_me_xy(ByRef l As linienstruktur, ByVal shift As punktstruktur)
        punkt_plus_me_xy(l.p1, shift)
        punkt_plus_me_xy(l.p2, shift)
    End Sub
#End Region

End Module
