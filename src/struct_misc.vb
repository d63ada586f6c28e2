''' <summary>
''' Helper types for chaining lines and for the simulation: candidates for the next line with
''' distance, search direction and angle, nearest line and index results, object index ranges,
''' selection rectangles and integer point pairs. The candidate classes start with index −1 and a
''' very large distance, so a search can keep the best candidate by comparing distances, and index
''' −1 marks that none was found.
''' </summary>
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
            ' The angle is measured from tk.last to the new point, so it depends on the state of
            ' tk when the candidate is created.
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
    ''' <summary>
    ''' Simulationspunkt: pos ist die bis hierher aufsummierte Weglänge, länge die des letzten Schritts.
    ''' </summary>
    Public Structure simpunktstruktur
        Public p As punktstruktur
        Public positionieren As Boolean
        Public länge As Double
        Public pos As Double
    End Structure
    ''' <summary>
    ''' Fortsetzungskandidat beim Verketten: punkt ist der nächste Punkt, gegenpunkt das andere Ende
    ''' der Linie index, suchrichtung ±1.
    ''' </summary>
    Public Class nearestindexclass
        Public punkt As punktstruktur
        Public gegenpunkt As punktstruktur
        Public index As Integer = -1
        ''' <summary>
        ''' Single.MaxValue, widened to Double, is the sentinel here, where c_fortsetzung uses
        ''' Double.MaxValue.
        ''' </summary>
        Public abstand As Double = Single.MaxValue
        Public suchrichtung As Double
        Public linienwinkel As Double
        Public gültig As Boolean
        Public pfeilende As punktstruktur
    End Class
    Public Structure objektstruct
        Public startindex As Integer
        Public endindex As Integer
    End Structure
    Public Structure bereichsstruktur
        Public p1 As punktstruktur
        Public p2 As punktstruktur

        ''' <summary>
        ''' Lets a c_maus be used directly where a rectangle is expected, by copying its two corner
        ''' points.
        ''' </summary>
        Public Shared Widening Operator CType(ByVal m As c_maus) As bereichsstruktur
            Dim b As bereichsstruktur
            b.p1 = m.p1
            b.p2 = m.p2
            Return b
        End Operator
    End Structure
    Public Structure xyint
        Public x As Integer
        Public y As Integer
    End Structure
    Public Function xyint_create(ByVal x As Integer, ByVal y As Integer) As xyint
        ' Assigning to the function name sets the returned structure; no explicit Return is
        ' needed.
        xyint_create.x = x
        xyint_create.y = y
    End Function
End Module
