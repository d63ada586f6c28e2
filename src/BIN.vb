''' <summary>
''' Bit helpers for unsigned 32-bit values: set, clear, test and map bits, build a 16-bit value from
''' two bytes, parse and print binary strings, and pull single bytes out through struct_i32. The
''' write helpers take u ByRef, so they change the caller's variable and also return the new value.
''' Masks come from 2 ^ bit, so bit is expected in 0..31.
''' </summary>
Public Class BIN
    Public Shared Function Bit_Write(ByRef u As UInt32, ByVal bit As Byte, ByVal setzen As Boolean) As UInt32
        If setzen = True Then
            ' Example: u = 5 (101b) with bit 1 set gives 7.
            u = u Or 2 ^ (bit)
        Else
            ' The clear mask is all ones minus the bit's weight. For bit 2 the mask is
            ' ...11111011, so 5 becomes 1.
            u = u And (4294967295 - 2 ^ (bit))
        End If

        Bit_Write = u
    End Function
    Public Shared Function Bit_Set_Conditional(ByRef u As UInt32, ByVal bit As Byte, ByVal condition As Boolean) As UInt32
        If condition Then
            u = u Or 2 ^ (bit)
        End If

        Bit_Set_Conditional = u
    End Function
    Public Shared Function Clear_Bit_Conditional(ByRef u As UInt32, ByVal bit As Byte, ByVal condition As Boolean) As UInt32
        If condition Then
            u = u And (4294967295 - 2 ^ (bit))
        End If

        Clear_Bit_Conditional = u
    End Function
    Public Shared Function Set_Bit(ByRef u As UInt32, ByVal bit As Byte) As UInt32

        u = u Or 2 ^ (bit)

        Set_Bit = u
    End Function
    Public Shared Function Clear_Bit(ByRef u As UInt32, ByVal bit As Byte) As UInt32

        u = u And (4294967295 - 2 ^ (bit))

        Clear_Bit = u
    End Function

    Public Shared Function Bit_set(ByVal u As UInt32, ByVal bit As Byte) As Boolean
        ' Any nonzero AND result converts to True.
        Return u And 2 ^ (bit)
    End Function
    Public Shared Function Bit_cleared(ByVal u As UInt32, ByVal bit As Byte) As Boolean
        Return Not CBool(u And 2 ^ (bit))
    End Function

    ''' <summary>
    ''' Returns the constant at the index of the first listed bit that is cleared, so Konstanten
    ''' must be at least as long as Bits. An empty Bits array returns Standard. Example: u = 0110b,
    ''' Bits {1, 0}, Konstanten {10, 20}: bit 1 is set and bit 0 is cleared, so the result is 20.
    ''' </summary>
    Public Shared Function Cleared_Bit_2_Const(ByVal u As UInt32, ByVal Bits() As Byte, ByVal Konstanten() As Integer, Optional ByVal Standard As Integer = 0) As Integer
        For i As Integer = 0 To UBound(Bits)
            If Bit_cleared(u, Bits(i)) Then
                Cleared_Bit_2_Const = Konstanten(i)
                Exit Function
            End If
        Next
        Cleared_Bit_2_Const = Standard
    End Function

    Public Shared Function Create_U16(ByVal BH As Byte, ByVal BL As Byte) As UInt32
        ' The product is Integer arithmetic, so it does not overflow a Byte. BH = 18 and BL = 52
        ' give 4660.
        Create_U16 = BH * 256 + BL
    End Function

    Public Shared Function B_from_str(ByVal s As String) As Byte
        If s.Length <> 8 Then dp("Binärzahl ungleich 8 Bits:", s)

        ' Reads from the rightmost character, giving character n from the end the weight 2^n.
        For n As Integer = 0 To mathematik.max(s.Length, 8) - 1
            B_from_str += S2I(s(s.Length - n - 1), 0) * 2 ^ n
        Next
    End Function

    Public Shared Function V2S(ByVal i As UInt32) As String
        ' Example: 5 becomes "00000000 00000000 00000000 00000101".
        V2S = Convert.ToString(i, 2).PadLeft(32, "0"c)
        ' Spaces are inserted from the highest position down, so each insert leaves the lower
        ' positions where they were.
        For Each n In {24, 16, 8}
            V2S = V2S.Insert(n, " ")
        Next
    End Function
    Public Shared Function V2S(ByVal b As Byte) As String
        V2S = Convert.ToString(b, 2).PadLeft(8, "0"c)
    End Function

    Public Shared Function B32(ByVal i As UInt32) As Byte
        Return struct_i32.i32_create(i).B32
    End Function
    Public Shared Function B24(ByVal i As UInt32) As Byte
        Return struct_i32.i32_create(i).B24
    End Function
    Public Shared Function B16(ByVal i As UInt32) As Byte
        Return struct_i32.i32_create(i).B16
    End Function
    Public Shared Function B08(ByVal i As UInt32) As Byte
        Return struct_i32.i32_create(i).B08
    End Function

End Class
