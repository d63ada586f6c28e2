''' <summary>
''' Pairs von and nach from an array; nach defaults to empty.
''' </summary>
Public Class c_replace
    Public von As String = "", nach As String = ""
    Sub New(s() As String)
        von = s(0)
        If UBound(s) > 0 Then
            nach = s(1)
        Else
            nach = ""
        End If
    End Sub
End Class
