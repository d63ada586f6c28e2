''' <summary>
''' Stores one bit per pixel, packing each 8 by 8 block into a UInt64 at bit (x And 7) + 8 * (y And
''' 7); x 10, y 3 sets bit 26 of block (1, 0), and getvalue returns 0 or 1.
''' </summary>
Public Class c_singlebit_bmp
    Dim bmp()() As UInt64
    Public lx, ly As Integer

    Sub New(lx As Integer, ly As Integer)
        Me.lx = lx
        Me.ly = ly
        redim_2d_uint64array(bmp, (lx >> 3) + 1, (ly >> 3) + 1)
    End Sub

    Public Sub setvalue(x As Integer, y As Integer)
        Dim xx As Integer = x >> 3
        Dim yy As Integer = y >> 3
        bmp(xx)(yy) = bmp(xx)(yy) Or (1UL << ((x And 7) + ((y And 7) << 3)))
    End Sub

    Public Function getvalue(x As Integer, y As Integer) As Integer
        Dim xx As Integer = x >> 3
        Dim yy As Integer = y >> 3
        Return bmp(xx)(yy) >> ((x And 7) + ((y And 7) << 3)) And 1UL
    End Function
End Class
