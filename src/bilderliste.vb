''' <summary>
''' Wraps a named resource in a readfile for reading, or returns Nothing when get_resource finds
''' none.
''' </summary>
Public Module bilderliste

    Public Function get_vectorimage(ByVal name As String) As readfile
        If get_resource(name) IsNot Nothing Then
            get_vectorimage = New readfile(get_resource(name))
        Else
            get_vectorimage = Nothing
        End If
    End Function

End Module
