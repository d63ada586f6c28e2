' Numbers the three stl_strategie values x, y and z as 0, 1 and 2.
Option Strict On
Option Explicit On

Public Module stl_Strategien

    Public Enum stl_strategie
        x = 0
        y = 1
        z = 2
    End Enum

End Module
