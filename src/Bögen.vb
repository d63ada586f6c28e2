''' <summary>
''' Arcs as chains of points: the drawing, the manual contour and the G-code arcs step along them.
''' </summary>
Public Module Bögen

    ''' <summary>
    ''' The angle step (degrees) made to divide the sweep from startwinkel to endwinkel
    ''' (counterclockwise; equal angles are a full turn) into equal steps no larger than schritt:
    ''' 0 to 90 degrees in steps of 7 becomes 13 steps of 6.92.
    ''' </summary>
    Public Function schrittweite(ByVal startwinkel As Double, ByVal endwinkel As Double, ByVal schritt As Double) As Double
        If schritt <= 0 Then Return schritt
        Dim bogen As Double = endwinkel - startwinkel
        While bogen <= 0
            bogen += 360
        End While
        Return bogen / Math.Ceiling(bogen / schritt - 0.000001)
    End Function

    ''' <summary>
    ''' The points of the arc from p1 to p2 about mitte, counterclockwise (mathematically positive)
    ''' when mathematisch_positiv is set, each chord about auflösung long. p1 = p2 gives a full circle.
    ''' </summary>
    Public Function bogen(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal mitte As punktstruktur,
                          ByVal mathematisch_positiv As Boolean, ByVal auflösung As Double) As List(Of punktstruktur)
        Dim liste As New List(Of punktstruktur)
        Dim r As Double = abstand_2d(mitte, p1)
        Dim a1 As Double = Math.Atan2(p1.y - mitte.y, p1.x - mitte.x)
        Dim a2 As Double = Math.Atan2(p2.y - mitte.y, p2.x - mitte.x)
        Dim winkel As Double = a2 - a1
        If mathematisch_positiv Then
            If winkel <= 0 Then winkel += 2 * Math.PI
        Else
            If winkel >= 0 Then winkel -= 2 * Math.PI
        End If
        Dim n As Integer = 1
        If r > 0 AndAlso auflösung > 0 Then n = CInt(Math.Max(1, Math.Ceiling(Math.Abs(winkel) * r / auflösung)))
        liste.Add(p1)
        For i As Integer = 1 To n - 1
            Dim a As Double = a1 + winkel * i / n
            liste.Add(punkt_create(mitte.x + r * Math.Cos(a), mitte.y + r * Math.Sin(a), p1.z + (p2.z - p1.z) * i / n))
        Next
        liste.Add(p2)
        Return liste
    End Function

    ''' <summary>
    ''' True when the turn from a to b about mitte runs clockwise.
    ''' </summary>
    Public Function drehrichtung_uhrzeigersinn(ByVal mitte As punktstruktur, ByVal a As punktstruktur, ByVal b As punktstruktur) As Boolean
        Return (a.x - mitte.x) * (b.y - mitte.y) - (a.y - mitte.y) * (b.x - mitte.x) < 0
    End Function

End Module
