''' <summary>
''' Collects distance and index pairs and sorts them in place by ascending distance, so the items
''' can be walked from nearest to farthest while each keeps the index it was added with. Equal
''' distances compare as 0, so their order after sorting is not fixed.
''' </summary>
Public Class abstandsortierer

    Public items As New List(Of sortitem)

    Public Class sortitem
        Public index As Integer
        Public abstand As Double

        Public Sub New(ByVal abstand As Double, ByVal index As Integer)
            Me.index = index
            Me.abstand = abstand
        End Sub
    End Class

    Public Sub add(ByVal abstand As Double, ByVal index As Integer)
        items.Add(New sortitem(abstand, index))
    End Sub

    Public Sub sort()
        items.Sort(AddressOf Compare)
    End Sub

    Private Function Compare(ByVal x As sortitem, ByVal y As sortitem) As Integer
        If x.abstand > y.abstand Then
            Compare = 1
        ElseIf x.abstand < y.abstand Then
            Compare = -1
        ElseIf x.abstand = y.abstand Then
            Compare = 0
        End If
    End Function

End Class
