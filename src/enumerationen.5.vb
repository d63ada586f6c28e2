Option Strict On
Option Explicit On

Partial Public Module enumerationen

    ''' <summary>
    ''' DXF is 0, so an unset progmode reads as DXF.
    ''' </summary>
    Public Enum progmode
        DXF = 0
        STL = 1
        SIM = 2
        CNC = 3
        PIC = 4
    End Enum

End Module
