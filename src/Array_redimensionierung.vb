''' <summary>
''' Reallocates one-dimensional and jagged 2D/3D arrays to given upper bounds through the ByRef
''' parameter. Each max is an inclusive upper bound, so max = 3 gives four slots. ReDim without
''' Preserve discards old contents, leaving numeric elements at zero and List elements at Nothing.
''' The 3D version builds each slice with the 2D Int32 routine.
''' </summary>
Module Array_redimensionierung

    Public Sub redim_doublearray(ByRef a() As Double, max As Integer, Optional init As Double = 0)
        ReDim a(max)
        ' ReDim has already zeroed every slot, so the fill loop only runs for a nonzero init; for
        ' example, init 2.5 with max 2 gives {2.5, 2.5, 2.5}.
        If init <> 0 Then
            For i = 0 To max
                a(i) = init
            Next
        End If
    End Sub

    Public Sub redim_2d_doublearray(ByRef a()() As Double, max1 As Integer, max2 As Integer, Optional init As Double = 0)
        ' With max1 = -1 the outer array is empty and the loop below does not run.
        ReDim a(max1)
        For i As Integer = 0 To max1
            ' Every row gets the same length max2 + 1, so the jagged array acts as a rectangular
            ' max1+1 by max2+1 grid.
            ReDim a(i)(max2)
        Next
        If init <> 0 Then
            For i As Integer = 0 To max1
                For ii As Integer = 0 To max2
                    a(i)(ii) = init
                Next
            Next
        End If
    End Sub

    Public Sub redim_2d_singlearray(ByRef a()() As Single, max1 As Integer, max2 As Integer, Optional init As Single = 0)
        ReDim a(max1)
        For i As Integer = 0 To max1
            ReDim a(i)(max2)
        Next
        If init <> 0 Then
            For i As Integer = 0 To max1
                For ii As Integer = 0 To max2
                    a(i)(ii) = init
                Next
            Next
        End If
    End Sub

    Public Sub redim_2d_bytearray(ByRef a()() As Byte, max1 As Integer, max2 As Integer)
        ReDim a(max1)
        For i As Integer = 0 To max1
            ReDim a(i)(max2)
        Next
    End Sub

    Public Sub redim_2d_int32array(ByRef a()() As Int32, max1 As Integer, max2 As Integer)
        ReDim a(max1)
        For i As Integer = 0 To max1
            ReDim a(i)(max2)
        Next
    End Sub

    Public Sub redim_3d_int32array(ByRef a()()() As Int32, max1 As Integer, max2 As Integer, max3 As Integer)
        ReDim a(max1)
        For i As Integer = 0 To max1
            ' Passes each outer slot ByRef, so the 2D routine assigns the new row array directly
            ' into a(i).
            redim_2d_int32array(a(i), max2, max3)
        Next
    End Sub

    Public Sub redim_2d_int64array(ByRef a()() As Int64, max1 As Integer, max2 As Integer)
        ReDim a(max1)
        For i As Long = 0 To max1
            ReDim a(i)(max2)
        Next
    End Sub

    Public Sub redim_2d_uint64array(ByRef a()() As UInt64, max1 As Integer, max2 As Integer)
        ReDim a(max1)
        For i As UInt64 = 0 To max1
            ReDim a(i)(max2)
        Next
    End Sub

    Public Sub redim_2d_intlistarray(ByRef a()() As List(Of Integer), max1 As Integer, max2 As Integer)
        ReDim a(max1)
        For i As Integer = 0 To max1
            ' Only the array slots are created; every List stays Nothing until the caller creates
            ' it.
            ReDim a(i)(max2)
        Next
    End Sub

    Public Function b_check(a() As Double, i As Integer) As Double
        ' The Boolean result is converted to Double, which gives -1 when i lies within
        ' 0..UBound(a) and 0 otherwise, so callers should test for nonzero rather than for 1.
        Return i >= 0 AndAlso Not i > UBound(a)
    End Function


End Module
