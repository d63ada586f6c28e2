Option Strict On
Option Explicit On

Partial Public Module enumerationen

    ''' <summary>
    ''' In welche Reihenfolge die GCode Zeilen gebracht werden
    ''' </summary>
    Public Enum reihenfolge
        ''' <summary>
        ''' Von Start aufsteigend
        ''' </summary>
        von_start = 0
        ''' <summary>
        ''' Von Ende absteigend
        ''' </summary>
        von_ende = 1
        ''' <summary>
        ''' An Start aufsteigend
        ''' </summary>
        an_start = 2
        ''' <summary>
        ''' An Ende absteigend
        ''' </summary>
        an_ende = 3
        ''' <summary>
        ''' Optimale Reihenfolge wird automatisch ermittelt
        ''' </summary>
        automatik = 4
    End Enum

    ''' <summary>
    ''' Marker for automatic order, depth and tab height (the value class_items starts with).
    ''' </summary>
    Public Const automatik As Integer = 100000000

End Module
