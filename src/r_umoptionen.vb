' Declares two enums outside any module: räumoptionen numbered 0 to 4 and räumverfahren 0 to 1.
Option Strict On
Option Explicit On

Public Enum räumoptionen
    streng = 0
    schnell = 1
    von_aussen = 2
    von_innen = 3
    fräserschonend = 4
End Enum

Public Enum räumverfahren
    linear = 0
    konturfolgend = 1
End Enum
