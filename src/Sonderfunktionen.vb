Module Sonderfunktionen
    Sub schlafen(Optional ByVal zeit As Integer = 10)
        Application.DoEvents()
        System.Threading.Thread.Sleep(zeit)
    End Sub

    Sub redim_2d_doublearray(ByRef a As Double()(), ByVal max1 As Integer, ByVal max2 As Integer, Optional ByVal init As Double = 0)
        ReDim a(max1)
        For i As Integer = 0 To max1 Step 1
            ReDim a(i)(max2)
        Next
        If init <> 0 Then
            For ix As Integer = 0 To max1 Step 1
                For iy As Integer = 0 To max2 Step 1
                    a(ix)(iy) = init
                Next
            Next
        End If
    End Sub
    Sub redim_2d_singlearray(ByRef a As Single()(), ByVal max1 As Integer, ByVal max2 As Integer, Optional ByVal init As Single = 0)
        ReDim a(max1)
        For i As Integer = 0 To max1 Step 1
            ReDim a(i)(max2)
        Next
        If init <> 0 Then
            For ix As Integer = 0 To max1 Step 1
                For iy As Integer = 0 To max2 Step 1
                    a(ix)(iy) = init
                Next
            Next
        End If
    End Sub
    Sub redim_2d_bytearray(ByRef a As Byte()(), ByVal max1 As Integer, ByVal max2 As Integer)
        ReDim a(max1)
        For i As Integer = 0 To max1 Step 1
            ReDim a(i)(max2)
        Next
    End Sub
    Sub redim_2d_intlistarray(ByRef a As List(Of Integer)()(), ByVal max1 As Integer, ByVal max2 As Integer)
        ReDim a(max1)
        For i As Integer = 0 To max1 Step 1
            ReDim a(i)(max2)
        Next
    End Sub

End Module
