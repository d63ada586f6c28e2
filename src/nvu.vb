''' <summary>
''' Two small records, a named value with a unit and a keyed entry with boolean, string and number
''' slots; each is built directly or from a readfile, and loads or saves by handing itself, reader
''' and writer to io_wrapper.io_class.
''' </summary>
Public Class c_nvu ' a named value with a unit
    Public name As String = ""
    Public value As Double = 0
    Public unit As e_unit = e_unit.without
    Public Sub New(ByVal name As String, ByVal value As Double, ByVal unit As e_unit)
        Me.name = name
        Me.value = value
        Me.unit = unit
    End Sub
    Public Sub New(ByVal r As readfile)
        ' Passes Nothing as the writer, so only the reader is given.
        opensave(r, Nothing)
    End Sub
    Public Sub opensave(r As readfile, w As writefile)
        io_wrapper.io_class(r, w, Me)
    End Sub
End Class

Public Class c_dictitem
    Public key As String = ""
    Public b As Boolean = False
    Public s As String = ""
    Public v As Double = -1

    Public Sub New(ByVal key As String)
        Me.key = key
    End Sub
    Public Sub New(ByVal r As readfile)
        ' Same pattern as c_nvu: a reader and no writer.
        opensave(r, Nothing)
    End Sub
    Public Sub opensave(r As readfile, w As writefile)
        io_wrapper.io_class(r, w, Me)
    End Sub
End Class
