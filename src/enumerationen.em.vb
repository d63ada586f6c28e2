' Numbers five modes, from none as 0 to abschneiden as 4.
Option Strict On
Option Explicit On

Partial Public Module enumerationen

    Public Enum em
        none = 0
        auto = 1
        konturfolgen = 2
        add_punkte = 3
        abschneiden = 4
    End Enum

End Module
