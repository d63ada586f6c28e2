''' <summary>
''' Holds one shared counter, bmp_counter, starting at zero.
''' </summary>
Module m_bytebitmap
    Public bmp_counter As Integer = 0
End Module
