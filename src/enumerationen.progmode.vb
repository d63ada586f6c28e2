' Numbers nine program modes: DXF is 0, the five STL modes take 1 to 5, then SIM, CNC and PIC.
Option Strict On
Option Explicit On

Partial Public Module enumerationen

    Public Enum progmode
        DXF = 0
        STL_FREI = 1
        STL_BLOCK = 2
        STL_PREVIEW = 3
        STL_ZERO = 4
        STL_MASK = 5
        SIM = 6
        CNC = 7
        PIC = 8
    End Enum

End Module
