''' <summary>
''' A tool of the tool list as the newer callers use it: the tool_item_class values plus a guid that
''' toolpaths and threads keep as their reference, and the values only the newer list has.
''' </summary>
Public Class c_toolitem
    Inherits tool_item_class

    Public guid As String = System.Guid.NewGuid.ToString
    Public edge_radius As Single = 0
    Public loop_width As Single = 50
    Public loop_oscillation As Single = 0.05F

    Sub New()
    End Sub

    ''' <summary>
    ''' Reads one tool as save writes it (thread lists carry tools this way).
    ''' </summary>
    Sub New(ByVal r As readfile)
        Me.New(r, 8000)
    End Sub

    ''' <summary>
    ''' Lists older than 8000 hold no guid, so those tools keep the new one.
    ''' </summary>
    Sub New(ByVal r As readfile, ByVal version As Integer)
        open(r, version)
        If version >= 8000 Then
            r.io(guid)
            r.io(edge_radius)
            r.io(loop_width)
            r.io(loop_oscillation)
        End If
    End Sub

    Public Shadows Sub save(ByVal w As writefile)
        MyBase.save(w)
        w.io(guid)
        w.io(edge_radius)
        w.io(loop_width)
        w.io(loop_oscillation)
    End Sub

    ''' <summary>
    ''' A copy under a new guid: the tool list appends it as the new tool.
    ''' </summary>
    Public Function add() As c_toolitem
        Dim t As c_toolitem = CType(MemberwiseClone(), c_toolitem)
        t.guid = System.Guid.NewGuid.ToString
        Return t
    End Function
End Class
