''' <summary>
''' Point math for the program's geometry: two interchangeable point structures, rotation classes,
''' constructors, distances, angles, arithmetic, interpolation, the circle through three points,
''' comparison and text output. The s_punkt helpers (p_…, l_…) lean on the widening conversions:
''' each passes its s_punkt values to the matching punktstruktur function and converts the result
''' back, so both forms give the same numbers. punkt_plus, punkt_minus, punkt_divide, punkt_multiply
''' and punkt_multiply_xy keep r from the first or only point. Interpolation, min/max,
''' punkt_multiply_xyzr and punkt_mirror_scale change it.
''' </summary>
Public Module stuct_punkt

    ''' <summary>
    ''' Punkt mit x, y, z. r ist je nach Verwendung der Bulge (DXF) oder ein Radius.
    ''' </summary>
    Public Structure punktstruktur
        Public x As Double
        Public y As Double
        Public z As Double
        Public r As Double
    End Structure

    ''' <summary>
    ''' Dieselben Daten unter dem neueren Namen; Werte gehen in beide Richtungen über.
    ''' </summary>
    Public Structure s_punkt
        Public X As Double
        Public Y As Double
        Public Z As Double
        Public R As Double

        ''' <summary>
        ''' Both conversions are Widening, so they apply implicitly. This lets an s_punkt be passed
        ''' where a punktstruktur is expected and back, copying all four fields.
        ''' </summary>
        Public Shared Widening Operator CType(ByVal p As s_punkt) As punktstruktur
            Return punkt_create(p.X, p.Y, p.Z, p.R)
        End Operator

        Public Shared Widening Operator CType(ByVal p As punktstruktur) As s_punkt
            Return p_create(p.x, p.y, p.z, p.r)
        End Operator
    End Structure

    ''' <summary>
    ''' Drehung um einen Mittelpunkt, Winkel in Grad, positiv gegen den Uhrzeigersinn.
    ''' Der 3D-Fall dreht nacheinander um x, y und z.
    ''' </summary>
    Public Class rotationsmatrix
        ''' <summary>
        ''' Combined 3×3 rotation matrix, built once in the constructor and applied to offsets from
        ''' mittelpunkt.
        ''' </summary>
        Private m(2, 2) As Double
        Private mittelpunkt As punktstruktur

        ''' <summary>
        ''' Rotates only about z. For example, winkel 90 about the origin turns (1, 0, 0) into about
        ''' (0, 1, 0), because cos 90° is only nearly 0 in floating point.
        ''' </summary>
        Public Sub New(ByVal winkel As Double, ByVal mittelpunkt As punktstruktur)
            Me.New(0, 0, winkel, mittelpunkt)
        End Sub

        ''' <summary>
        ''' Drehwinkel um x, y und z aus rotation.x, .y, .z.
        ''' </summary>
        Public Sub New(ByVal rotation As punktstruktur, ByVal mittelpunkt As punktstruktur)
            Me.New(rotation.x, rotation.y, rotation.z, mittelpunkt)
        End Sub

        Public Sub New(ByVal rx As Double, ByVal ry As Double, ByVal rz As Double, ByVal mittelpunkt As punktstruktur)
            Me.mittelpunkt = mittelpunkt
            ' Angles come in degrees and are converted to radians for Math.Cos and Math.Sin.
            Dim a = rx * PI / 180, b = ry * PI / 180, c = rz * PI / 180
            Dim ca = Math.Cos(a), sa = Math.Sin(a), cb = Math.Cos(b), sb = Math.Sin(b), cc = Math.Cos(c), sc = Math.Sin(c)
            ' Rz * Ry * Rx
            m(0, 0) = cc * cb : m(0, 1) = cc * sb * sa - sc * ca : m(0, 2) = cc * sb * ca + sc * sa
            m(1, 0) = sc * cb : m(1, 1) = sc * sb * sa + cc * ca : m(1, 2) = sc * sb * ca - cc * sa
            ' With rx = ry = 0 this row is (0, 0, 1), so a pure z rotation leaves z unchanged.
            m(2, 0) = -sb : m(2, 1) = cb * sa : m(2, 2) = cb * ca
        End Sub

        Public Function rotate(ByVal p As punktstruktur) As punktstruktur
            ' The point is moved so that mittelpunkt is the origin, multiplied by m, then moved
            ' back. r passes through unchanged because the result starts as a copy of p.
            Dim dx = p.x - mittelpunkt.x, dy = p.y - mittelpunkt.y, dz = p.z - mittelpunkt.z
            rotate = p
            rotate.x = mittelpunkt.x + m(0, 0) * dx + m(0, 1) * dy + m(0, 2) * dz
            rotate.y = mittelpunkt.y + m(1, 0) * dx + m(1, 1) * dy + m(1, 2) * dz
            rotate.z = mittelpunkt.z + m(2, 0) * dx + m(2, 1) * dy + m(2, 2) * dz
        End Function
    End Class

    ''' <summary>
    ''' 2D-Drehung für s_punkt, Winkel in Grad, positiv gegen den Uhrzeigersinn.
    ''' </summary>
    Public Class rm_2d
        Public winkel As Double
        Private mitte As s_punkt
        ''' <summary>
        ''' cos and sin are computed only in New, so assigning winkel afterwards does not change
        ''' what rotate does.
        ''' </summary>
        Private c, s As Double

        Public Sub New(ByVal winkel As Double, ByVal mitte As s_punkt)
            Me.winkel = winkel
            Me.mitte = mitte
            c = Math.Cos(winkel * PI / 180)
            s = Math.Sin(winkel * PI / 180)
        End Sub

        ''' <summary>
        ''' xy_only lässt z und r unverändert (Aufrufer übergeben immer True).
        ''' </summary>
        Public Function rotate(ByVal p As s_punkt, ByVal xy_only As Boolean) As s_punkt
            ' z and r come through from p because the result starts as a copy of it. Only X and Y
            ' are rotated about mitte.
            Dim dx = p.X - mitte.X, dy = p.Y - mitte.Y
            rotate = p
            rotate.X = mitte.X + c * dx - s * dy
            rotate.Y = mitte.Y + s * dx + c * dy
        End Function
    End Class

#Region "erzeugen"
    ''' <summary>
    ''' The empty body returns the default structure, with all four fields 0.
    ''' </summary>
    Public Function punkt_create() As punktstruktur
    End Function
    ''' <summary>
    ''' All three coordinates get v and r is 0, so punkt_create(2) gives (2, 2, 2, 0).
    ''' </summary>
    Public Function punkt_create(ByVal v As Double) As punktstruktur
        Return punkt_create(v, v, v, 0)
    End Function
    Public Function punkt_create(ByVal x As Double, ByVal y As Double) As punktstruktur
        Return punkt_create(x, y, 0, 0)
    End Function
    Public Function punkt_create(ByVal x As Double, ByVal y As Double, ByVal z As Double) As punktstruktur
        Return punkt_create(x, y, z, 0)
    End Function
    ''' <summary>
    ''' Every other punkt_create overload ends here.
    ''' </summary>
    Public Function punkt_create(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal r As Double) As punktstruktur
        punkt_create.x = x
        punkt_create.y = y
        punkt_create.z = z
        punkt_create.r = r
    End Function

    Public Function p_create(ByVal v As Double) As s_punkt
        Return p_create(v, v, v, 0)
    End Function
    Public Function p_create(ByVal x As Double, ByVal y As Double) As s_punkt
        Return p_create(x, y, 0, 0)
    End Function
    Public Function p_create(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal r As Double) As s_punkt
        p_create.X = x
        p_create.Y = y
        p_create.Z = z
        p_create.R = r
    End Function
#End Region

#Region "Abstände"
    Public Function abstand_2d(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As Double
        ' Ignores z and r: the square root of the squared xy distance.
        Return Math.Sqrt(Schnellabstand_2d(p1, p2))
    End Function
    ''' <summary>
    ''' Länge einer Linie.
    ''' </summary>
    Public Function abstand_2d(ByVal l As struct_linie.linienstruktur) As Double
        Return abstand_2d(l.p1, l.p2)
    End Function
    ''' <summary>
    ''' Uses x, y and z but not r.
    ''' </summary>
    Public Function abstand_3d(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As Double
        Return vektorlänge(p2.x - p1.x, p2.y - p1.y, p2.z - p1.z)
    End Function
    ''' <summary>
    ''' Quadrat des 2D-Abstands, zum Vergleichen ohne Wurzel.
    ''' </summary>
    Public Function Schnellabstand_2d(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As Double
        ' VB's ^ works on Double, so large coordinates do not overflow an integer here.
        Return (p2.x - p1.x) ^ 2 + (p2.y - p1.y) ^ 2
    End Function

    Public Function vektorlänge(ByVal p As punktstruktur) As Double
        Return vektorlänge(p.x, p.y, p.z)
    End Function
    Public Function vektorlänge(ByVal x As Double, ByVal y As Double) As Double
        Return Math.Sqrt(x * x + y * y)
    End Function
    Public Function vektorlänge(ByVal x As Double, ByVal y As Double, ByVal z As Double) As Double
        Return Math.Sqrt(x * x + y * y + z * z)
    End Function

    Public Function einheitsvektor(ByVal p As punktstruktur) As punktstruktur
        Dim l = vektorlänge(p)
        ' A zero vector is returned unchanged instead of dividing by 0. Otherwise (3, 4, 0)
        ' becomes (0.6, 0.8, 0) and keeps its r.
        If l = 0 Then Return p
        Return punkt_create(p.x / l, p.y / l, p.z / l, p.r)
    End Function
#End Region

#Region "Winkel"
    ''' <summary>
    ''' Richtungsänderung in p2 beim Weg p1 → p2 → p3, in Grad von -180 bis 180.
    ''' 0 = geradeaus, positiv = Rechtskurve (im Uhrzeigersinn).
    ''' </summary>
    Public Function punkt_linienwinkel(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal p3 As punktstruktur) As Double
        Dim w = linienwinkel(p1, p2) - linienwinkel(p2, p3)
        ' Each loop shifts w by a full turn until it lies in (-180, 180]. For example, 340 becomes
        ' -20 and -180 becomes 180.
        Do While w > 180 : w -= 360 : Loop
        Do While w <= -180 : w += 360 : Loop
        Return w
    End Function

    ''' <summary>
    ''' Punkt im Abstand abstand von p in Richtung winkel (Grad, 0 = +x, gegen den Uhrzeigersinn).
    ''' Er übernimmt z, aber keinen Radius: die V-Carve-Suche (find_mitte) misst ihn neu.
    ''' </summary>
    Public Function punkt_winkel_abstand(ByVal p As punktstruktur, ByVal winkel As Double, ByVal abstand As Double) As punktstruktur
        ' Starting from a copy of p keeps z. r is then cleared.
        punkt_winkel_abstand = p
        punkt_winkel_abstand.r = 0
        ' Example: from (1, 1) with winkel 90 and abstand 2, the result is about (1, 3).
        punkt_winkel_abstand.x = p.x + Math.Cos(winkel * PI / 180) * abstand
        punkt_winkel_abstand.y = p.y + Math.Sin(winkel * PI / 180) * abstand
    End Function
#End Region

#Region "Rechnen"
    Public Function punkt_plus(ByVal a As punktstruktur, ByVal b As punktstruktur) As punktstruktur
        ' r is taken from a alone; b.r does not enter the sum.
        Return punkt_create(a.x + b.x, a.y + b.y, a.z + b.z, a.r)
    End Function
    Public Function punkt_plus(ByVal p As punktstruktur, ByVal x As Double, ByVal y As Double, ByVal z As Double) As punktstruktur
        Return punkt_create(p.x + x, p.y + y, p.z + z, p.r)
    End Function
    Public Function p_plus(ByVal a As s_punkt, ByVal b As s_punkt) As s_punkt
        Return punkt_plus(a, b)
    End Function
    Public Function p_plus(ByVal p As s_punkt, ByVal x As Double, ByVal y As Double, ByVal z As Double) As s_punkt
        Return punkt_plus(p, x, y, z)
    End Function

    Public Function punkt_minus(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As punktstruktur
        ' r comes from p1, not from the difference.
        Return punkt_create(p1.x - p2.x, p1.y - p2.y, p1.z - p2.z, p1.r)
    End Function
    Public Function p_minus(ByVal p1 As s_punkt, ByVal p2 As s_punkt) As s_punkt
        Return punkt_minus(p1, p2)
    End Function

    Public Function punkt_divide(ByVal p As punktstruktur, ByVal d As Double) As punktstruktur
        ' Dividing by d = 0 throws no exception for Double; it gives infinities, or NaN for a zero
        ' component.
        Return punkt_create(p.x / d, p.y / d, p.z / d, p.r)
    End Function
    Public Function p_divide(ByVal p As s_punkt, ByVal d As Double) As s_punkt
        Return punkt_divide(p, d)
    End Function

    Public Function punkt_multiply(ByVal p As punktstruktur, ByVal f As Double) As punktstruktur
        Return punkt_create(p.x * f, p.y * f, p.z * f, p.r)
    End Function
    Public Function punkt_multiply(ByVal p As punktstruktur, ByVal fx As Double, ByVal fy As Double) As punktstruktur
        ' Scales only x and y; z and r are kept.
        Return punkt_create(p.x * fx, p.y * fy, p.z, p.r)
    End Function
    ''' <summary>
    ''' Komponentenweise: jede Achse mit ihrem eigenen Faktor aus vgl.
    ''' </summary>
    Public Function punkt_multiply(ByVal p As punktstruktur, ByVal vgl As punktstruktur) As punktstruktur
        Return punkt_create(p.x * vgl.x, p.y * vgl.y, p.z * vgl.z, p.r)
    End Function
    Public Function punkt_multiply_xy(ByVal p As punktstruktur, ByVal f As Double) As punktstruktur
        Return punkt_create(p.x * f, p.y * f, p.z, p.r)
    End Function
    Public Function punkt_multiply_xyzr(ByVal p As punktstruktur, ByVal f As Double) As punktstruktur
        Return punkt_create(p.x * f, p.y * f, p.z * f, p.r * f)
    End Function

    Public Function punkt_lowervalues(ByVal a As punktstruktur, ByVal b As punktstruktur) As punktstruktur
        ' Works per component, including r, so the result can mix values from both points: (1, 5)
        ' and (3, 2) give (1, 2).
        Return punkt_create(Math.Min(a.x, b.x), Math.Min(a.y, b.y), Math.Min(a.z, b.z), Math.Min(a.r, b.r))
    End Function
    Public Function punkt_uppervalues(ByVal a As punktstruktur, ByVal b As punktstruktur) As punktstruktur
        Return punkt_create(Math.Max(a.x, b.x), Math.Max(a.y, b.y), Math.Max(a.z, b.z), Math.Max(a.r, b.r))
    End Function

    ''' <summary>
    ''' Spiegelt/skaliert p um mitte mit den Faktoren x und y (-1 spiegelt); der Radius (V-Carve)
    ''' wächst mit x, wie der Durchmesser einer Ellipse in class_dxf.mirror_scale.
    ''' </summary>
    Public Function punkt_mirror_scale(ByVal p As punktstruktur, ByVal mitte As punktstruktur, ByVal x As Double, ByVal y As Double) As punktstruktur
        ' z is kept from p; only x and y move relative to mitte.
        punkt_mirror_scale = p
        punkt_mirror_scale.x = mitte.x + (p.x - mitte.x) * x
        punkt_mirror_scale.y = mitte.y + (p.y - mitte.y) * y
        ' Math.Abs keeps a mirrored radius positive. For example, x = -2 turns r 0.5 into 1.
        punkt_mirror_scale.r = p.r * Math.Abs(x)
    End Function

    Public Sub punkt_plus_me_xy(ByRef p As punktstruktur, ByVal shift As punktstruktur)
        ' Changes the caller's point in place through ByRef. z and r stay untouched;
        ' punkt_plus_xy_me below does the same.
        p.x += shift.x
        p.y += shift.y
    End Sub
    Public Sub punkt_plus_xy_me(ByRef p As punktstruktur, ByVal shift As punktstruktur)
        p.x += shift.x
        p.y += shift.y
    End Sub
#End Region

#Region "Mitte und Interpolation"
    Public Function punkt_mittelpunkt(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As punktstruktur
        Return punkt_interpolate_prozentual(p1, p2, 0.5)
    End Function
    Public Function p_center(ByVal p1 As s_punkt, ByVal p2 As s_punkt) As s_punkt
        Return punkt_mittelpunkt(p1, p2)
    End Function

    ''' <summary>
    ''' anteil 0 gibt p1, 1 gibt p2.
    ''' </summary>
    Public Function punkt_interpolate_prozentual(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal anteil As Double) As punktstruktur
        ' r is interpolated as well. An anteil outside 0 to 1 extrapolates beyond p1 or p2.
        Return punkt_create(p1.x + (p2.x - p1.x) * anteil, p1.y + (p2.y - p1.y) * anteil, p1.z + (p2.z - p1.z) * anteil, p1.r + (p2.r - p1.r) * anteil)
    End Function

    ''' <summary>
    ''' Punkt im Abstand strecke von p1 auf dem Weg nach p2 (3D); negative Werte liegen vor p1.
    ''' </summary>
    Public Function punkt_interpolate_position(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal strecke As Double) As punktstruktur
        Dim l = abstand_3d(p1, p2)
        ' For two equal points p1 is returned, which avoids a division by zero. Otherwise strecke
        ' is turned into a fraction: from (0, 0, 0) to (3, 4, 0), l is 5, so strecke 10 gives
        ' anteil 2 and the point (6, 8, 0).
        If l = 0 Then Return p1
        Return punkt_interpolate_prozentual(p1, p2, strecke / l)
    End Function

    ''' <summary>
    ''' Mittelpunkt des Kreises durch drei Punkte; r = Radius. Liegen die Punkte auf einer Geraden,
    ''' sind x, y und r NaN.
    ''' </summary>
    Public Function punkt_kreismittelpunkt(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal p3 As punktstruktur) As punktstruktur
        ' d is twice the xy cross product of the three points. It is exactly 0 only when they are
        ' collinear, so nearly collinear points pass and give a very large r.
        Dim d = 2 * (p1.x * (p2.y - p3.y) + p2.x * (p3.y - p1.y) + p3.x * (p1.y - p2.y))
        Dim q1 = p1.x ^ 2 + p1.y ^ 2, q2 = p2.x ^ 2 + p2.y ^ 2, q3 = p3.x ^ 2 + p3.y ^ 2
        If d = 0 Then Return punkt_create(Double.NaN, Double.NaN, p2.z, Double.NaN)
        ' Circumcentre from the squared lengths q1 to q3. For (1, 0), (0, 1) and (-1, 0): d = 4,
        ' and all q are 1, giving the centre (0, 0) and r = 1.
        punkt_kreismittelpunkt.x = (q1 * (p2.y - p3.y) + q2 * (p3.y - p1.y) + q3 * (p1.y - p2.y)) / d
        punkt_kreismittelpunkt.y = (q1 * (p3.x - p2.x) + q2 * (p1.x - p3.x) + q3 * (p2.x - p1.x)) / d
        ' The formula works only in xy, so z is taken from the middle point and r is measured to
        ' p1 in 2D.
        punkt_kreismittelpunkt.z = p2.z
        punkt_kreismittelpunkt.r = abstand_2d(punkt_kreismittelpunkt, p1)
    End Function
    Public Function p_kreismitte(ByVal p1 As s_punkt, ByVal p2 As s_punkt, ByVal p3 As s_punkt) As s_punkt
        Return punkt_kreismittelpunkt(p1, p2, p3)
    End Function
#End Region

#Region "Vergleich und Ausgabe"
    ''' <summary>
    ''' Gleich, wenn x, y und z je um weniger als toleranz abweichen.
    ''' </summary>
    Public Function punkt_vergleich(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, Optional ByVal toleranz As Double = 0.0001) As Boolean
        ' The test uses a strict less-than, so a difference of exactly toleranz counts as unequal.
        ' r is never compared.
        Return Math.Abs(p1.x - p2.x) < toleranz AndAlso Math.Abs(p1.y - p2.y) < toleranz AndAlso Math.Abs(p1.z - p2.z) < toleranz
    End Function
    ''' <summary>
    ''' Compares only x and y, so points differing in z still match.
    ''' </summary>
    Public Function punkt_vergleich_xy(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, Optional ByVal toleranz As Double = 0.0001) As Boolean
        Return Math.Abs(p1.x - p2.x) < toleranz AndAlso Math.Abs(p1.y - p2.y) < toleranz
    End Function

    Public Function punkt_print(ByVal p As punktstruktur) As String
        ' Four decimals. ToString uses the current culture, so the decimal separator can be a
        ' comma.
        Return "x=" & p.x.ToString("0.0000") & " y=" & p.y.ToString("0.0000") & " z=" & p.z.ToString("0.0000") & " r=" & p.r.ToString("0.0000")
    End Function
    Public Sub punkt_debug(ByVal p As punktstruktur, ByVal text As String)
        ' Debug.Print writes only in builds where DEBUG is defined.
        Debug.Print(text & " " & punkt_print(p))
    End Sub
#End Region

End Module
