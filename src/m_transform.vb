''' <summary>
''' Shares transform state and the current selection mode, which starts at none, across modules,
''' with no access control or locking.
''' </summary>
Public Module m_transform
    Public Enum e_selektionsmodus As Byte
        none = 0
        toolpath = 1
        drawing = 2
    End Enum

    Public transform_id As String = ""
    Public transform_active As Boolean = False
    Public transform_center As stuct_punkt.punktstruktur
    Public transform_base As minmax


    Public modus_selektion As e_selektionsmodus = e_selektionsmodus.none
End Module
