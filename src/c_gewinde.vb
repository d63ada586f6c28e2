''' <summary>
''' Ein Gewinde der Gewindeliste (m_gewinde): Nenndurchmesser, Kernloch und die vier Arbeitsgänge
''' Bohrung, Zapfen, Fase und Gewinde, jeder mit Werkzeug (guid) und Maßen.
''' </summary>
Public Class c_gewinde
    Public name As String = ""
    Public nenndurchmesser As Double
    Public kernloch_bohrer As Double
    Public external As Boolean
    Public lefthand As Boolean

    Public hole As Boolean
    Public hole_tool As String = ""
    Public hole_diameter As Double
    Public hole_depth As Double

    Public pin As Boolean
    Public pin_tool As String = ""
    Public pin_diameter As Double
    Public pin_depth As Double

    Public chamfer As Boolean
    Public chamfer_tool As String = ""
    Public chamfer_width As Double
    Public chamfer_dpp As Double

    Public thread As Boolean
    Public thread_tool As String = ""
    Public thread_height_internal As Double
    Public thread_height_external As Double
    Public thread_pitch As Double
    Public thread_depth As Double

    Public Sub New()
    End Sub

    Public Sub New(ByVal r As readfile)
        opensave(r, Nothing)
    End Sub

    ''' <summary>
    ''' Liest aus r oder schreibt nach w, in der Reihenfolge der Felder oben.
    ''' </summary>
    Public Sub opensave(ByVal r As readfile, ByVal w As writefile)
        io(r, w, name)
        io(r, w, nenndurchmesser)
        io(r, w, kernloch_bohrer)
        io(r, w, external)
        io(r, w, lefthand)
        io(r, w, hole)
        io(r, w, hole_tool)
        io(r, w, hole_diameter)
        io(r, w, hole_depth)
        io(r, w, pin)
        io(r, w, pin_tool)
        io(r, w, pin_diameter)
        io(r, w, pin_depth)
        io(r, w, chamfer)
        io(r, w, chamfer_tool)
        io(r, w, chamfer_width)
        io(r, w, chamfer_dpp)
        io(r, w, thread)
        io(r, w, thread_tool)
        io(r, w, thread_height_internal)
        io(r, w, thread_height_external)
        io(r, w, thread_pitch)
        io(r, w, thread_depth)
    End Sub
End Class
