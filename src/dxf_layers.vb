''' <summary>
''' A drawing layer with name, colour index and two flags, saved and restored through one opensave
''' that handles both directions. The readfile constructor rebuilds a layer by reading the four
''' fields in the same order they are written.
''' </summary>
Public Module dxf_layers
    Class layerstruct
        Sub New(ByVal name As String, ByVal colorindex As Integer, ByVal visible As Boolean)
            Me.name = name
            Me.colorindex = colorindex
            ' aktiv and visible start equal; after that they are stored and changed separately.
            aktiv = visible
            Me.visible = visible
        End Sub
        Sub New(ByVal r As readfile)
            opensave(r, Nothing)
        End Sub
        Sub opensave(ByVal r As readfile, ByVal w As writefile)
            io(r, w, name)
            io(r, w, colorindex)
            io(r, w, aktiv)
            io(r, w, visible)
        End Sub
        Public name As String
        Public colorindex As Integer
        Public aktiv As Boolean = True
        Public visible As Boolean = True
    End Class
End Module
