Option Strict On
Option Explicit On

Partial Public Module enumerationen

    ''' <summary>
    ''' In welche Richtung eingemessen werden soll
    ''' </summary>
    Public Enum einmessmodus
        ''' <summary>
        ''' Gar nicht einmessen
        ''' </summary>
        keiner = 0
        ''' <summary>
        ''' Kreismitte einmessen
        ''' </summary>
        kreismitte = 1
        ''' <summary>
        ''' Kante in X Richtung einmessen
        ''' </summary>
        schräg_x = 2
        ''' <summary>
        ''' Kante in Y Richtung einmessen
        ''' </summary>
        schräg_y = 3
        ''' <summary>
        ''' Rechteckmitte in X Richtung einmessen
        ''' </summary>
        blockmitte_x = 4
        ''' <summary>
        ''' Rechteckmitte in Y Richtung einmessen
        ''' </summary>
        blockmitte_y = 5
    End Enum

End Module
