' Numbers four text encodings, from ASCII as 0 to UTF32 as 3.
Option Strict On
Option Explicit On

Partial Public Module enumerationen

    Public Enum encoders
        ASCII = 0
        UTF7 = 1
        UTF8 = 2
        UTF32 = 3
    End Enum

End Module
