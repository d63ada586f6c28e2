' Holds a punktstruktur with a Single abstand and two Integer indices, nearestsegment and
' nearestpoint; Dim fields in a Structure are Public.
Option Strict On
Option Explicit On

Public Module items

    Public Structure anfahrinfostruktur
        Dim punkt As stuct_punkt.punktstruktur
        Dim abstand As Single
        Dim nearestsegment As Integer
        Dim nearestpoint As Integer
    End Structure
End Module
