''' <summary>
''' Layer record with a name and the aktiv and visible flags; the first constructor starts aktiv
''' equal to visible.
''' </summary>
Public Class layerstruct
    Public name As String
    Public aktiv As Boolean = True
    Public visible As Boolean = True
    Sub New(name As String, visible As Boolean)
        Me.name = name
        aktiv = visible
        Me.visible = visible
    End Sub
    Sub New(f As binaryfile)
        opensave(f)
    End Sub
    Sub opensave(f As binaryfile)
        f.io(name)
        f.io(aktiv)
        f.io(visible)
    End Sub
End Class
