''' <summary>
''' Shows progress in an info box at most once per clock second, with param2 shown as a percentage,
''' then processes pending UI events.
''' </summary>
Public Module update3d

    Public ag_info As String = ""


    Dim lastud3d As Integer = 0
    Public Sub ud3d(id As String, Optional param1 As String = "", Optional param2 As Single = 0)
        If Not lastud3d = Now.Second Then
            lastud3d = Now.Second
            infobox(id, strlist(param1, Format(param2 * 100, "0.00"), ag_info))
            Application.DoEvents()
        End If
    End Sub
End Module
