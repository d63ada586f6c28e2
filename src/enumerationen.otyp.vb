Option Strict On
Option Explicit On

Partial Public Module enumerationen

    ''' <summary>
    ''' Offsettyp
    ''' </summary>
    Public Enum otyp
        ''' <summary>
        ''' Kein Offset
        ''' </summary>
        none = 0
        ''' <summary>
        ''' Kein Offset
        ''' </summary>
        ohne = 1
        ''' <summary>
        ''' 1/2 Fräserdurchmesser nach links
        ''' </summary>
        links = 2
        ''' <summary>
        ''' 1/2 Fräserdurchmesser nach rechts
        ''' </summary>
        rechts = 3
    End Enum

End Module
