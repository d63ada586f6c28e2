Option Strict On
Option Explicit On

Partial Public Module enumerationen

    ''' <summary>
    ''' Konturtyp von Elementen
    ''' </summary>
    Public Enum kt
        ''' <summary>
        ''' none is 0, the value of any unassigned kt variable or field.
        ''' </summary>
        none = 0
        teil = 1
        loch = 2
        gravur = 3
        bohrung = 4
        kreistasche = 5
        vcarve = 6
        halt = 7
        ende = 8
        ''' <summary>
        ''' Newer names of teil, loch and gravur (same values), and the thread contour.
        ''' </summary>
        outside = teil
        inside = loch
        engraving = gravur
        thread = 9
    End Enum

End Module
