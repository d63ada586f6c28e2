''' <summary>
''' Builds a height table for a milling cutter on a grid with spacing Präzision, centred at index
''' mitte. Cells beyond Radius hold Single.MaxValue. Inside it, the height is zero on the flat part
''' and rises along a quarter circle of Kantenradius toward the rim. halbbreiten records the reach
''' in y for each column offset.
''' </summary>
Public Class stl_fräser

    Public bmp()() As Single, max As Integer, mitte As Integer, halbbreiten() As Integer
    Public Radius As Single, Kantenradius As Single, Präzision As Single
    Public Flach As Boolean


    Public Sub New(arbeitsgang As Arbeitsgang)

        Radius = arbeitsgang.berechnungsradius
        Kantenradius = arbeitsgang.kantenradius
        Präzision = arbeitsgang.Präzision

        If Kantenradius = 0 Then Flach = True Else Flach = False


        mitte = round(Radius / Präzision)
        max = mitte * 2

        ReDim_2D_SingleArray(bmp, max, max, 0)
        ReDim halbbreiten(mitte)

        Dim b As Single, x As Integer, y As Integer, ix As Single
        For x = 0 To max
            For y = 0 To max
                b = sqrt((x - mitte) ^ 2 + (y - mitte) ^ 2) * Präzision

                If b > Radius Then
                    bmp(x)(y) = Single.MaxValue
                Else
                    ' ix is how far the cell lies into the rounded edge zone. For example, Radius
                    ' 3, Kantenradius 1 and distance 2.5 give ix 0.5 and height 1 - sqrt(0.75) ≈
                    ' 0.134.
                    ix = b - (Radius - Kantenradius)
                    If ix > 0 Then
                        bmp(x)(y) = Kantenradius - sqrt(Kantenradius ^ 2 - ix ^ 2)
                    Else
                        bmp(x)(y) = 0
                    End If
                End If
            Next
        Next

        For x = 0 To mitte
            halbbreiten(x) = 0
            For y = mitte To max
                ' The last finite cell wins, so the value is the reach in y at column mitte+x.
                If bmp(mitte + x)(y) <> Single.MaxValue Then halbbreiten(x) = y - mitte
            Next
        Next

    End Sub

End Class
