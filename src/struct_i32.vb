Public Module struct_i32

    ''' <summary>
    ''' 32-Bit-Wert, der zugleich als Int32, UInt32 und als vier Bytes gelesen wird (b0 = niedrigstes Byte).
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Explicit)>
    Public Structure i32
        <System.Runtime.InteropServices.FieldOffset(0)> Public s32 As Int32
        <System.Runtime.InteropServices.FieldOffset(0)> Public cj As UInt32
        <System.Runtime.InteropServices.FieldOffset(0)> Public b0 As Byte
        <System.Runtime.InteropServices.FieldOffset(1)> Public b1 As Byte
        <System.Runtime.InteropServices.FieldOffset(2)> Public b2 As Byte
        <System.Runtime.InteropServices.FieldOffset(3)> Public b3 As Byte

        ''' <summary>Bits 0 bis 7.</summary>
        Public ReadOnly Property B08 As Byte
            Get
                Return b0
            End Get
        End Property
        Public ReadOnly Property B16 As Byte
            Get
                Return b1
            End Get
        End Property
        Public ReadOnly Property B24 As Byte
            Get
                Return b2
            End Get
        End Property
        ''' <summary>Bits 24 bis 31.</summary>
        Public ReadOnly Property B32 As Byte
            Get
                Return b3
            End Get
        End Property
    End Structure

    Public Function i32_create(ByVal v As UInt32) As i32
        i32_create.cj = v
    End Function

    ''' <summary>
    ''' Gerundet auf eine ganze Zahl; negative Werte im Zweierkomplement.
    ''' </summary>
    Public Function i32_create(ByVal v As Double) As i32
        i32_create.s32 = CInt(v)
    End Function

End Module
