Public Module struct_misc
    Class c_fortsetzung
        Sub New()   'Message_Noinfo
        End Sub
        Sub New(ByVal punkt As punktstruktur, ByVal gegenpunkt As punktstruktur, ByVal index As Integer, ByVal abstand As Double, ByVal richtung As Double)
            Me.punkt = punkt
            Me.gegenpunkt = gegenpunkt
            Me.index = index
            Me.abstand = abstand
            suchrichtung = richtung
            liwi = linienwinkel(tk.last, punkt)
        End Sub
        Public punkt As punktstruktur
        Public gegenpunkt As punktstruktur
        Public index As Integer = -1
        Public abstand As Double = Double.MaxValue
        Public suchrichtung As Double
        Public liwi As Double
    End Class
    Public Structure nearest_line_structure
        Public abstand As Double
        Public index As Integer 'Message_Noinfo
        Public linie As linienstruktur
    End Structure
    Public Structure nearestindexstruct
        Public index As Integer
        Public punkt As punktstruktur
    End Structure
End Module
