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
    End Class
End Module
