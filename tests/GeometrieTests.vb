Imports Xunit

''' <summary>
''' Die Geometrieregeln, auf denen die Werkzeugwege beruhen: Schnittpunkte, Kreismittelpunkt aus drei
''' Punkten, Winkel und Abstände, Versatz (Offset) von Punkten.
''' </summary>
Public Class GeometrieTests
    Private Const tol As Double = 0.000001

    ''' <summary>
    ''' Both coordinates are compared to six decimal places after rounding.
    ''' </summary>
    Private Shared Sub gleich(ByVal x As Double, ByVal y As Double, ByVal p As stuct_punkt.punktstruktur)
        Assert.Equal(x, p.x, 6)
        Assert.Equal(y, p.y, 6)
    End Sub

#Region "Schnittpunkte"
    <Fact>
    Public Sub Geraden_schneiden_sich_im_richtigen_Punkt()
        ' The diagonals of the square 0..4 cross at its centre (2, 2).
        Dim s = struct_linie.gerade_schnittpunkt(struct_linie.linie_create(0, 0, 4, 4), struct_linie.linie_create(0, 4, 4, 0))
        Assert.True(s.schnittpunkt)
        gleich(2, 2, s.punkt)
    End Sub

    <Fact>
    Public Sub Geraden_schneiden_sich_auch_ausserhalb_der_Strecken()
        ' gerade_schnittpunkt takes both as endless lines: the x-axis and x = 5 meet at (5, 0),
        ' which neither segment reaches.
        Dim s = struct_linie.gerade_schnittpunkt(struct_linie.linie_create(0, 0, 1, 0), struct_linie.linie_create(5, 1, 5, 2))
        Assert.True(s.schnittpunkt)
        gleich(5, 0, s.punkt)
    End Sub

    <Fact>
    Public Sub Strecken_schneiden_sich_nur_innerhalb()
        Dim a = struct_linie.linie_create(0, 0, 1, 0)
        ' linie_schnittpunkt needs the point on both segments: x = 5 lies past the end at x = 1,
        ' while x = 0.5 falls inside.
        Assert.False(struct_linie.linie_schnittpunkt(a, struct_linie.linie_create(5, 1, 5, -1)).schnittpunkt)
        Dim s = struct_linie.linie_schnittpunkt(a, struct_linie.linie_create(0.5, 1, 0.5, -1))
        Assert.True(s.schnittpunkt)
        gleich(0.5, 0, s.punkt)
    End Sub

    <Fact>
    Public Sub Parallele_Linien_haben_keinen_Schnittpunkt()
        ' Both lines have slope 1, so they never meet.
        Assert.False(struct_linie.gerade_schnittpunkt(struct_linie.linie_create(0, 0, 1, 1), struct_linie.linie_create(0, 1, 1, 2)).schnittpunkt)
    End Sub

    <Fact>
    Public Sub Lot_trifft_die_Linie_im_Fusspunkt()
        Dim l = struct_linie.linie_create(0, 0, 10, 0)
        ' The perpendicular through (3, 7) meets the x-axis at its foot (3, 0), which lies on the
        ' segment; (11, 0) is past its end at 10.
        Dim s = struct_linie.gerade_schnittpunkt(l, struct_linie.linie_senkrecht(l, stuct_punkt.punkt_create(3, 7)))
        gleich(3, 0, s.punkt)
        Assert.True(struct_linie.punkt_auf_linie(l, s.punkt))
        Assert.False(struct_linie.punkt_auf_linie(l, stuct_punkt.punkt_create(11, 0)))
    End Sub
#End Region

#Region "Kreismittelpunkt"
    <Fact>
    Public Sub Kreismittelpunkt_aus_drei_Punkten()
        ' Each point is 5 from (2, 3) along one axis: (7, 3) to the right, (2, 8) above and (−3,
        ' 3) to the left.
        Dim m = stuct_punkt.punkt_kreismittelpunkt(stuct_punkt.punkt_create(7, 3), stuct_punkt.punkt_create(2, 8), stuct_punkt.punkt_create(-3, 3))
        gleich(2, 3, m)
        Assert.Equal(5, m.r, 6)
    End Sub

    <Fact>
    Public Sub Kreismittelpunkt_von_Punkten_auf_einer_Geraden_gibt_es_nicht()
        Dim m = stuct_punkt.punkt_kreismittelpunkt(stuct_punkt.punkt_create(0, 0), stuct_punkt.punkt_create(1, 1), stuct_punkt.punkt_create(2, 2))
        ' For collinear points x comes back as NaN, not as an exception.
        Assert.True(Double.IsNaN(m.x))
    End Sub
#End Region

#Region "Winkel und Abstand"
    <Fact>
    Public Sub Linienwinkel_in_Grad_gegen_den_Uhrzeigersinn()
        Dim o = stuct_punkt.punkt_create(0, 0)
        Assert.Equal(0, mathematik.linienwinkel(o, stuct_punkt.punkt_create(5, 0)), 6)
        Assert.Equal(90, mathematik.linienwinkel(o, stuct_punkt.punkt_create(0, 5)), 6)
        ' The angle is signed, so straight down gives −90, not 270.
        Assert.Equal(-90, mathematik.linienwinkel(o, stuct_punkt.punkt_create(0, -5)), 6)
        Assert.Equal(135, mathematik.linienwinkel(o, stuct_punkt.punkt_create(-1, 1)), 6)
    End Sub

    <Fact>
    Public Sub Richtungsaenderung_positiv_bei_Rechtskurve()
        Dim a = stuct_punkt.punkt_create(0, 0), b = stuct_punkt.punkt_create(1, 0)
        ' Heading east, a turn down to (1, −1) is a right turn and gives +90; a turn up gives −90
        ' and straight on gives 0.
        Assert.Equal(90, stuct_punkt.punkt_linienwinkel(a, b, stuct_punkt.punkt_create(1, -1)), 6)
        Assert.Equal(-90, stuct_punkt.punkt_linienwinkel(a, b, stuct_punkt.punkt_create(1, 1)), 6)
        Assert.Equal(0, stuct_punkt.punkt_linienwinkel(a, b, stuct_punkt.punkt_create(2, 0)), 6)
    End Sub

    <Fact>
    Public Sub Winkelfunktionen_rechnen_in_Grad()
        Assert.Equal(0.5, mathematik.sin(30), 9)
        Assert.Equal(1, mathematik.tan(45), 9)
        ' acos returns its angle in degrees as well.
        Assert.Equal(60, mathematik.acos(0.5), 9)
    End Sub

    <Fact>
    Public Sub Abstaende_2d_und_3d()
        Dim a = stuct_punkt.punkt_create(1, 2, 3), b = stuct_punkt.punkt_create(4, 6, 15)
        ' The difference is (3, 4, 12): 5 in the plane, 13 in space as the root of 9 + 16 + 144,
        ' and Schnellabstand_2d gives the square 25 without taking the root.
        Assert.Equal(5, stuct_punkt.abstand_2d(a, b), 9)
        Assert.Equal(13, stuct_punkt.abstand_3d(a, b), 9)
        Assert.Equal(25, stuct_punkt.Schnellabstand_2d(a, b), 9)
    End Sub

    <Fact>
    Public Sub Punkt_in_Richtung_und_Abstand()
        gleich(1, 3, stuct_punkt.punkt_winkel_abstand(stuct_punkt.punkt_create(1, 1), 90, 2))
        ' The distance is absolute along p1 → p2, not a fraction: 4 gives (4, 0), and −2 goes
        ' behind the start to (−2, 0).
        gleich(4, 0, stuct_punkt.punkt_interpolate_position(stuct_punkt.punkt_create(0, 0), stuct_punkt.punkt_create(10, 0), 4))
        gleich(-2, 0, stuct_punkt.punkt_interpolate_position(stuct_punkt.punkt_create(0, 0), stuct_punkt.punkt_create(10, 0), -2))
    End Sub

    <Fact>
    Public Sub Drehung_um_Mittelpunkt_gegen_den_Uhrzeigersinn()
        Dim rm As New stuct_punkt.rotationsmatrix(90, stuct_punkt.punkt_create(1, 1))
        ' (2, 1) lies 1 to the right of (1, 1); a quarter turn counter-clockwise puts it 1 above
        ' the centre, at (1, 2).
        gleich(1, 2, rm.rotate(stuct_punkt.punkt_create(2, 1)))
    End Sub
#End Region

#Region "Offset"
    <Fact>
    Public Sub Zweipunktoffset_versetzt_senkrecht_um_den_Radius()
        Dim p1 = stuct_punkt.punkt_create(0, 0), p2 = stuct_punkt.punkt_create(10, 0)
        ' The offset sits at p1, 2 off the line: direction 1 gives (0, −2) below it, and −1 gives
        ' (0, 2) above it.
        gleich(0, -2, offsetberechnung.zweipunktoffset(p1, p2, 2, 1))
        gleich(0, 2, offsetberechnung.zweipunktoffset(p1, p2, 2, -1))
    End Sub

    <Fact>
    Public Sub Dreipunktoffset_liegt_auf_beiden_versetzten_Kanten()
        ' Weg (0,0) → (10,0) → (10,10), Linkskurve; richtung 1 = links der Laufrichtung = innen.
        Dim p = offsetberechnung.dreipunktoffset(stuct_punkt.punkt_create(0, 0), stuct_punkt.punkt_create(10, 0), stuct_punkt.punkt_create(10, 10), 2, 1)
        ' The inner corner lies 2 from both edges, at (10 − 2, 0 + 2) = (8, 2); the outer one for
        ' −1 lies at (12, −2).
        gleich(8, 2, p)
        p = offsetberechnung.dreipunktoffset(stuct_punkt.punkt_create(0, 0), stuct_punkt.punkt_create(10, 0), stuct_punkt.punkt_create(10, 10), 2, -1)
        gleich(12, -2, p)
    End Sub
#End Region

End Class
