Module Events

    ''' <summary>
    ''' Tells every control showing a value in a unit that the units changed.
    ''' </summary>
    Public Sub Unit_Change()
        Unit_Change_Events.Unit_Change()
    End Sub

    ''' <summary>
    ''' Shared events: one raise reaches every subscriber in all instances.
    ''' </summary>
    Public Class Unit_Change_Events
        Public Shared Event Unit_Change_Event()

        Public Shared Sub Unit_Change()
            RaiseEvent Unit_Change_Event()
        End Sub
    End Class

    Public Class Translation_Events
        Public Shared Event Translation_Event()

        ''' <summary>
        ''' Every control handling Translation_Event reloads its text.
        ''' </summary>
        Public Shared Sub Translate()
            RaiseEvent Translation_Event()
        End Sub

        ''' <summary>
        ''' Only the controls inside bereich (and its menus' items) reload their text, so texts the
        ''' code set elsewhere stay.
        ''' </summary>
        Public Shared Sub Translate(ByVal bereich As Control)
            If Translation_EventEvent Is Nothing Then Exit Sub
            For Each d As [Delegate] In Translation_EventEvent.GetInvocationList
                Dim ziel As Object = d.Target
                If TypeOf ziel Is ToolStripItem Then
                    Dim item As ToolStripItem = DirectCast(ziel, ToolStripItem)
                    While item.OwnerItem IsNot Nothing : item = item.OwnerItem : End While
                    ziel = item.Owner
                End If
                If TypeOf ziel Is Control AndAlso (ziel Is bereich OrElse bereich.Contains(DirectCast(ziel, Control))) Then d.DynamicInvoke()
            Next
        End Sub
    End Class
End Module
