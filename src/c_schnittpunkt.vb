''' <summary>
''' Pairs a point with a position value, both set once in the constructor.
''' </summary>
Public Class c_schnittpunkt
    Public punkt As punktstruktur
    Public position As Double
    Sub New(punkt As punktstruktur, position As Double)
        Me.punkt = punkt
        Me.position = position
    End Sub
End Class
