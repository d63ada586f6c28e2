''' <summary>
''' Two parameterless shared events: calling drop or Locationchange notifies every handler
''' subscribed to the matching event.
''' </summary>
Public Class drop_event
    Public Shared Event drop_event()
    Public Shared Sub drop()
        RaiseEvent drop_event()
    End Sub
End Class
Public Class Locationchange_Events
    Public Shared Event Locationchange_Event()
    Public Shared Sub Locationchange()
        RaiseEvent Locationchange_Event()
    End Sub
End Class
