''' <summary>
''' Holds one replacement pair from a split string array; with one element, nach stays empty.
''' </summary>
Public Class c_replaceitem
    Public von As String = ""
    Public nach As String = ""

    Public Sub New(ByVal s() As String)
        von = s(0)
        If UBound(s) > 0 Then
            nach = s(1)
        Else
            nach = ""
        End If
    End Sub

End Class
