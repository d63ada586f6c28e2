''' <summary>
''' Holds the shared c_schrift instance and maps a requested font name to a usable font family name.
''' </summary>
Public Module m_schrift

    Public schrift As New c_schrift

    Public Function check_font(ByVal s As String) As String 'Message_Noinfo
        For Each familie As FontFamily In FontFamily.Families
            If familie.Name.ToLower = s.ToLower Then Return familie.Name
        Next
        ' Reached only when no installed family matches; this one name is returned in its proper
        ' spelling even if not installed, any other gives Arial.
        Select Case s.ToLower
            Case "calleza cad"
                Return "Calleza CAD"
        End Select
        Return "Arial"
    End Function

End Module
