''' <summary>
''' Holds the current program mode, starting in DXF mode.
''' </summary>
Module m_modus
        Public modus As progmode = progmode.DXF
End Module
