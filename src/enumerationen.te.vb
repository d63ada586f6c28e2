' Gives fifteen names the consecutive numbers 0 to 14.
Option Strict On
Option Explicit On

Partial Public Module enumerationen

    Public Enum te
        nummer = 0
        name = 1
        durchmesser = 2
        zustellung = 3
        lvorschub = 4
        zvorschub = 5
        drehzahl = 6
        eintauchwinkel = 7
        spitzenwinkel = 8
        räumzustellung = 9
        floop = 10
        suchen = 11
        löschen = 12
        ende = 13
        ''' <summary>
        ''' radius comes after ende, so ende is not the highest value here.
        ''' </summary>
        radius = 14
    End Enum

End Module
