''' <summary>
''' Square grid of point buckets over a region, used to answer whether a new point lies near earlier
''' points. The constructor sizes the grid from the longer side of bereich, add files each point
''' into one cell, and abstand and get_closest search only the 3×3 cells around the query point.
''' get_closest and nah add the query point after the search, so each call compares against all
''' points seen before it.
''' </summary>
Public Class c_puma
    Sub New(ByVal lx As Integer, ByVal ly As Integer)
        Me.New(New minmax(punkt_create(0, 0, 0, 0), punkt_create(lx, ly, 0, 0)))
    End Sub
    Sub New(ByVal bereich As minmax)
        Me.bereich = bereich
        ' The grid is square, so the longer side of the region sets both axes.
        delta = larger(bereich.Delta.x, bereich.Delta.y, Double.MinValue, Double.MinValue)
        ' Roughly one cell per unit of length, capped at 500 per side; a region 120 wide gives 120
        ' cells of width 1, one 2000 wide gives 500 cells of width 4.
        size = limit(delta, 0, 500)
        ReDim matrix(size - 1, size - 1)
        raster = delta / size
        For ix As Integer = 0 To size - 1 Step 1
            For iy As Integer = 0 To size - 1 Step 1
                matrix(ix, iy) = New List(Of punktstruktur)
            Next
        Next
    End Sub
    Sub add(ByVal p As punktstruktur)
        matrix(x_seg(p.x), y_seg(p.y)).Add(p)
    End Sub
    Function x_seg(ByVal x As Double) As Integer
        ' Points outside the region are clamped into the edge cells; with min.x = 0, delta = 120
        ' and size = 120, x = 59.7 falls in cell 59.
        Return limit(Math.Floor((x - bereich.min.x) / delta * size), 0, size - 1)
    End Function
    Function y_seg(ByVal y As Double) As Integer
        Return limit(Math.Floor((y - bereich.min.y) / delta * size), 0, size - 1)
    End Function
    Function abstand(ByVal p As punktstruktur, Optional ByVal min As Double = 0) As Double
        Dim abst As Double = Double.MaxValue
        ' schnellabstand_2d is compared in squared form, so the threshold is squared here and the
        ' square root taken only on return.
        min *= min
        Dim x_ As Integer = x_seg(p.x)
        Dim y_ As Integer = y_seg(p.y)
        For ix As Integer = limit(x_ - 1, 0, size - 1) To limit(x_ + 1, 0, size - 1) Step 1
            For iy As Integer = limit(y_ - 1, 0, size - 1) To limit(y_ + 1, 0, size - 1) Step 1
                For Each r As punktstruktur In matrix(ix, iy)
                    iflower(schnellabstand_2d(r, p), abst)
                    ' Any point below the threshold is enough, so the search stops at the first
                    ' one instead of finding the true minimum.
                    If abst < min Then
                        Return Math.Sqrt(abst)
                    End If
                Next
            Next
        Next
        ' Gives the square root of Double.MaxValue when the neighbourhood cells hold no point;
        ' points beyond the adjacent cells are never seen.
        Return Math.Sqrt(abst)
    End Function
    Function get_closest(ByVal p As punktstruktur) As punktstruktur
        Dim lastabst As Double = Double.MaxValue
        Dim closest As punktstruktur
        Dim x_ As Integer = x_seg(p.x)
        Dim y_ As Integer = y_seg(p.y)
        For ix As Integer = limit(x_ - 1, 0, size - 1) To limit(x_ + 1, 0, size - 1) Step 1
            For iy As Integer = limit(y_ - 1, 0, size - 1) To limit(y_ + 1, 0, size - 1) Step 1
                For Each r As punktstruktur In matrix(ix, iy)
                    ' As used here, iflower lowers lastabst and returns True when the new distance
                    ' is smaller; closest stays unassigned if no cell nearby holds a point.
                    If iflower(schnellabstand_2d(r, p), lastabst) Then closest = r
                Next
            Next
        Next
        ' The point is added after the search so it is not found as its own nearest point.
        add(p)
        Return closest
    End Function
    Function nah(ByVal p As punktstruktur) As Boolean
        ' True when an earlier point in the neighbouring cells lies within 2 units; the search
        ' stops as soon as one closer than 2 is found.
        Dim n As Boolean = (abstand(p, 2) <= 2)
        add(p)
        Return n
    End Function
    Public bereich As minmax
    Public size As Integer = 0   'Message_Noinfo
    ''' <summary>
    ''' Only a placeholder; the constructor replaces it with a size × size array of empty lists.
    ''' </summary>
    Public matrix(size, size) As List(Of punktstruktur)
    Public raster, delta As Double
End Class
