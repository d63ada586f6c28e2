Option Strict On
Option Explicit On

Partial Public Module enumerationen

    ''' <summary>
    ''' An unassigned pm variable holds 0, which is none.
    ''' </summary>
    Public Enum pm
        none = 0
        konturpunkt = 1
        schnittpunkt = 2
        dreipunkt = 3
        messpunkt = 4
        ''' <summary>
        ''' Tags of the point buttons in the main window (same values as konturpunkt, schnittpunkt, dreipunkt).
        ''' </summary>
        auto = konturpunkt
        intersection = schnittpunkt
        center = dreipunkt
    End Enum

End Module
