''' <summary>
''' Last values the user entered in a control or a query (global standards), kept per name in the
''' program's registry settings so that the next start offers them again.
''' </summary>
Public Class c_standards
    Const bereich As String = "Standards"

    Public Function get_key(ByVal name As String, ByVal standard As Single) As Single
        Dim s As String = GetSetting("Calleza", bereich, name, "")
        If s = "" Then Return standard
        Return CSng(Val(s))
    End Function

    Public Sub set_key(ByVal name As String, ByVal wert As Single)
        SaveSetting("Calleza", bereich, name, Str(wert))
    End Sub

    Public Function get_boolkey(ByVal name As String, ByVal standard As Boolean) As Boolean
        Dim s As String = GetSetting("Calleza", bereich, name, "")
        If s = "" Then Return standard
        Return s = "1"
    End Function

    Public Sub set_boolkey(ByVal name As String, ByVal wert As Boolean)
        SaveSetting("Calleza", bereich, name, IIf(wert, "1", "0"))
    End Sub
End Class
