''' <summary>
''' Builds a height map of a cutter tip on a grid spaced by the operation's precision, plus the
''' half-width of its footprint for each column right of the centre.
''' </summary>
Public Class c_stl_fräser
    Public radius As Double
    Public flach As Boolean
    Public mitte As Integer
    Public bmp As Single()()
    Public halbbreiten As Integer()
    Sub New(ag As c_arbeitsgang)
        radius = ag.berechnungsradius
        flach = (ag.kantenradius = 0)
        mitte = Math.Round(radius / ag.precision)

        Dim l As Integer = mitte * 2
        redim_2d_singlearray(bmp, l, l)
        ReDim halbbreiten(mitte)

        For x = 0 To l
            For y = 0 To l
                Dim abstand As Double = Math.Sqrt((x - mitte) * (x - mitte) + (y - mitte) * (y - mitte)) * ag.precision
                Dim dl As Double = abstand - (radius - ag.kantenradius)
                ' Radius 3, edge radius 1, precision 1: distance 3 gives dl 1 and height 1,
                ' distance 2 gives 0; cells beyond the radius become Single.MaxValue.
                If dl > 0 Then bmp(x)(y) = ag.kantenradius - Math.Sqrt(ag.kantenradius * ag.kantenradius - dl * dl) Else bmp(x)(y) = 0
                If abstand > radius Then bmp(x)(y) = Single.MaxValue
            Next
        Next

        For i = 0 To mitte
            halbbreiten(i) = 0
            For k = mitte To l
                If bmp(mitte + i)(k) <> Single.MaxValue Then halbbreiten(i) = k - mitte
            Next
        Next

    End Sub
End Class
