Module Schriftfunktionen
    ''' <summary>
    ''' Creates a font of the given size, falling back to Arial when the requested one throws.
    ''' </summary>
    Public Function create_font(name As String, Optional größe As Double = 9) As Font
        Try
            create_font = New Font(name, größe)
        Catch ex As Exception
            create_font = New Font("Arial", größe)
        End Try
    End Function
End Module
