''' <summary>
''' Height profile of one quarter of the cutter on a grid of precision cells.
''' </summary>
Public Class c_fräser
    'Fräsdurchmesser radius Matrix
    'halbbreiten zeigt den äußersten Punkt innerhalb des Fräserradius an
    'flach -> Fräser ist flach, wenn er keinen Eckenradius hat und kein Gravierfräser ist
    Public lr As Integer '--> RadiusLength
    Public bmp()() As Single
    Public halbbreiten() As Integer
    Public flach As Boolean

    Public Sub New(ag As c_arbeitsgang)
        ' Radius in cells; 3.2 mm at 0.1 gives 32, with indices 0 to lr.
        lr = ag.r_calc / ag.precision
        redim_2d_singlearray(bmp, lr, lr)
        ReDim halbbreiten(lr)

        flach = ag.r_edge = 0 AndAlso Not ag.gravierfräser

        Dim rmaxx As Double = tools.r2z_faktor(ag.tool) 'r2z_max
        Dim l, z As Double
        For x = 0 To lr
            For y = 0 To lr
                l = vektorlänge(x, y, 0) * ag.precision
                z = l - (ag.r_calc - ag.r_edge) 'Abstand über den Beginn des Eckenradius hinaus

                If ag.gravierfräser Then
                    ' Engraving cutter: the height rises linearly with distance from the axis.
                    bmp(x)(y) = l / rmaxx

                Else
                    If z > 0 Then
                        'lokale Z-Koordinate des Fräsers auf dem Eckenradius (Pythagoras)
                        bmp(x)(y) = ag.r_edge - Math.Sqrt(ag.r_edge * ag.r_edge - z * z)
                    Else
                        'flacher Bereich des Fräsers
                        bmp(x)(y) = 0
                    End If
                End If
                ' This overrides any height computed above, so cells outside the radius are always
                ' MaxValue.
                If l > ag.r_calc Then bmp(x)(y) = Single.MaxValue 'Außerhalb des Fräserradius
            Next
        Next

        For x = 0 To lr
            ' Stays 0 when only the first cell of the row is inside.
            halbbreiten(x) = 0                  'Halbbreite in Zeile x
            For y = 0 To lr
                If bmp(x)(y) <> Single.MaxValue Then
                    halbbreiten(x) = y
                End If
            Next
        Next
    End Sub
End Class
