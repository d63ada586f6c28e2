Public Module mathematik

#Region "Winkel (Grad)"
    ''' <summary>
    ''' Richtung von p1 nach p2 in Grad, -180 bis 180, 0 = +x, gegen den Uhrzeigersinn positiv.
    ''' </summary>
    Public Function linienwinkel(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As Double
        Return Math.Atan2(p2.y - p1.y, p2.x - p1.x) * 180 / PI
    End Function

    Public Function sin(ByVal winkel As Double) As Double
        Return Math.Sin(winkel * PI / 180)
    End Function
    Public Function cos(ByVal winkel As Double) As Double
        Return Math.Cos(winkel * PI / 180)
    End Function
    Public Function tan(ByVal winkel As Double) As Double
        Return Math.Tan(winkel * PI / 180)
    End Function
    Public Function acos(ByVal wert As Double) As Double
        Return Math.Acos(wert) * 180 / PI
    End Function

    ''' <summary>
    ''' Winkel nach Spiegeln an der y-Achse (x wird negiert), 0 bis 360.
    ''' </summary>
    Public Sub mirror_angle_v(ByRef winkel As Double)
        winkel = winkel_normieren(180 - winkel)
    End Sub
    ''' <summary>
    ''' Winkel nach Spiegeln an der x-Achse (y wird negiert), 0 bis 360.
    ''' </summary>
    Public Sub mirror_angle_h(ByRef winkel As Double)
        winkel = winkel_normieren(-winkel)
    End Sub
    Private Function winkel_normieren(ByVal winkel As Double) As Double
        winkel = winkel Mod 360
        If winkel < 0 Then winkel += 360
        Return winkel
    End Function

    ''' <summary>
    ''' Bogenmaß in Grad.
    ''' </summary>
    Public Function btg(ByVal bogenmaß As Double) As Double
        Return bogenmaß * 180 / PI
    End Function

    Public Function umfang(ByVal r As Double) As Double
        Return 2 * PI * r
    End Function

    ''' <summary>
    ''' Halbe Breite jeder Zeile eines Kreises mit Radius r: sinacos(i) = Int(Sqrt(r² - i²)).
    ''' </summary>
    Public Sub create_sinacos(ByVal r As Integer)
        ReDim geometrietabellen.sinacos(r)
        For i As Integer = 0 To r
            geometrietabellen.sinacos(i) = Int(Math.Sqrt(r * r - i * i))
        Next
        geometrietabellen.last_sinacos = r
    End Sub
#End Region

#Region "System.Math, wie qualifiziert aufgerufen"
    Public Function abs(ByVal v As Double) As Double
        Return Math.Abs(v)
    End Function
    Public Function abs(ByVal v As Single) As Single
        Return Math.Abs(v)
    End Function
    Public Function abs(ByVal v As Integer) As Integer
        Return Math.Abs(v)
    End Function
    Public Function abs(ByVal v As Long) As Long
        Return Math.Abs(v)
    End Function
    Public Function sqrt(ByVal v As Double) As Double
        Return Math.Sqrt(v)
    End Function
    Public Function round(ByVal v As Double) As Double
        Return Math.Round(v)
    End Function
    Public Function round(ByVal v As Double, ByVal stellen As Integer) As Double
        Return Math.Round(v, stellen)
    End Function
    Public Function ceiling(ByVal v As Double) As Double
        Return Math.Ceiling(v)
    End Function
#End Region

#Region "Grenzen"
    ''' <summary>
    ''' Begrenzt wert auf min..max, setzt ihn und gibt ihn zurück.
    ''' </summary>
    Public Function limit(ByRef wert As Double, ByVal min As Double, ByVal max As Double) As Double
        If wert < min Then wert = min
        If wert > max Then wert = max
        Return wert
    End Function
    ''' <summary>
    ''' Wie limit, ohne den Wert des Aufrufers zu ändern.
    ''' </summary>
    Public Function limit2(ByVal wert As Double, ByVal min As Double, Optional ByVal max As Double = Double.MaxValue) As Double
        Return limit(wert, min, max)
    End Function
    Public Sub limit_me(ByRef wert As Double, ByVal min As Double, ByVal max As Double)
        limit(wert, min, max)
    End Sub
    ''' <summary>
    ''' Setzt wert auf minimum, wenn er kleiner ist.
    ''' </summary>
    Public Sub min_me(ByRef wert As Double, ByVal minimum As Double)
        If wert < minimum Then wert = minimum
    End Sub
    ''' <summary>
    ''' Obergrenze: wert wird höchstens maximum; gibt den begrenzten Wert zurück.
    ''' </summary>
    Public Function max(ByRef wert As Double, ByVal maximum As Double) As Double
        If wert > maximum Then wert = maximum
        Return wert
    End Function
    ''' <summary>
    ''' wert, höchstens aber maximum.
    ''' </summary>
    Public Function max2(ByVal wert As Double, ByVal maximum As Double) As Double
        Return max(wert, maximum)
    End Function

    ''' <summary>
    ''' Übernimmt wert in ziel, wenn er größer ist; True, wenn übernommen.
    ''' </summary>
    Public Function iflarger(ByVal wert As Double, ByRef ziel As Double) As Boolean
        If wert > ziel Then
            ziel = wert
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Übernimmt wert in ziel, wenn er kleiner ist; True, wenn übernommen.
    ''' </summary>
    Public Function iflower(ByVal wert As Double, ByRef ziel As Double) As Boolean
        If wert < ziel Then
            ziel = wert
            Return True
        End If
        Return False
    End Function

    Public Function larger(ByVal a As Double, ByVal b As Double, Optional ByVal c As Double = Double.MinValue, Optional ByVal d As Double = Double.MinValue) As Double
        Return Math.Max(Math.Max(a, b), Math.Max(c, d))
    End Function
    Public Function smaller(ByVal a As Double, ByVal b As Double, Optional ByVal c As Double = Double.MaxValue, Optional ByVal d As Double = Double.MaxValue) As Double
        Return Math.Min(Math.Min(a, b), Math.Min(c, d))
    End Function

    Public Function inrange(ByVal wert As Double, ByVal min As Double, ByVal max As Double) As Boolean
        Return wert >= min AndAlso wert <= max
    End Function
    Public Function in_range(ByVal wert As Double, ByVal min As Double, ByVal max As Double) As Boolean
        Return inrange(wert, min, max)
    End Function

    ''' <summary>
    ''' Betrag von wert, begrenzt auf min..max (Werkzeugwerte sind nie negativ).
    ''' </summary>
    Public Function zahl_positiv(ByVal wert As Double, ByVal min As Double, Optional ByVal max As Double = Double.MaxValue) As Double
        Return limit2(Math.Abs(wert), min, max)
    End Function

    ''' <summary>
    ''' Zählt im Kreis: über max hinaus geht es bei min weiter, unter min bei max.
    ''' </summary>
    Public Function int_loop(ByVal wert As Integer, ByVal min As Integer, ByVal max As Integer) As Integer
        If wert > max Then Return min
        If wert < min Then Return max
        Return wert
    End Function

    Public Sub swap(Of T)(ByRef a As T, ByRef b As T)
        Dim h As T = a
        a = b
        b = h
    End Sub
#End Region

#Region "Bits"
    <System.Runtime.CompilerServices.Extension>
    Public Function bitset(ByVal wert As Long, ByVal bit As Integer) As Boolean
        Return (wert >> bit And 1) = 1
    End Function
    <System.Runtime.CompilerServices.Extension>
    Public Function bitset(ByVal wert As Byte, ByVal bit As Integer) As Boolean
        Return (wert >> bit And 1) = 1
    End Function
    Public Sub set_bit(ByRef wert As Byte, ByVal bit As Integer)
        wert = wert Or CByte(1 << bit)
    End Sub
#End Region

    ''' <summary>
    ''' The place of wert between min and max, scaled to 0..skala (rpm to a PWM value).
    ''' </summary>
    Public Function prozent(ByVal wert As Double, ByVal min As Double, ByVal max As Double, ByVal skala As Double) As Double
        If max = min Then Return 0
        Return (wert - min) / (max - min) * skala
    End Function

End Module

Public Module offsetberechnung
    ''' <summary>
    ''' p1 um radius senkrecht zur Richtung p1 → p2 versetzt: richtung 1 nach rechts, -1 nach links.
    ''' </summary>
    Public Function zweipunktoffset(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal radius As Double, ByVal richtung As Double) As punktstruktur
        Dim l = abstand_2d(p1, p2)
        zweipunktoffset = p1
        If l = 0 Then Return p1
        zweipunktoffset.x = p1.x + (p2.y - p1.y) / l * radius * richtung
        zweipunktoffset.y = p1.y - (p2.x - p1.x) / l * radius * richtung
    End Function

    ''' <summary>
    ''' Eckpunkt der um radius versetzten Strecken p1 → p2 und p2 → p3 (Gehrung): richtung 1 links
    ''' der Laufrichtung, -1 rechts.
    ''' </summary>
    Public Function dreipunktoffset(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal p3 As punktstruktur, ByVal radius As Double, ByVal richtung As Double) As punktstruktur
        Dim a = zweipunktoffset(p2, p1, 1, richtung)
        Dim b = zweipunktoffset(p2, p3, 1, -richtung)
        Dim n1x = a.x - p2.x, n1y = a.y - p2.y
        Dim n2x = b.x - p2.x, n2y = b.y - p2.y
        Dim k = 1 + n1x * n2x + n1y * n2y
        dreipunktoffset = p2
        If k < 0.000000001 Then
            dreipunktoffset.x = p2.x + n1x * radius
            dreipunktoffset.y = p2.y + n1y * radius
        Else
            dreipunktoffset.x = p2.x + (n1x + n2x) * radius / k
            dreipunktoffset.y = p2.y + (n1y + n2y) * radius / k
        End If
    End Function
End Module

''' <summary>
''' Wird von mainwindow.Einstellungen_Transformation importiert; enthält nichts, was dort gebraucht wird.
''' </summary>
Public Module koord
End Module

''' <summary>
''' Tabellen für byteBitmap: sinacos(i) = halbe Zeilenbreite eines Kreises mit Radius last_sinacos
''' (gefüllt von create_sinacos).
''' </summary>
Public Module geometrietabellen
    Public sinacos() As Integer = {0}
    Public last_sinacos As Integer = -1
End Module
