''' <summary>
''' Base of eventinfo. Handlers may take the event information as einfo; the changed events pass an
''' eventinfo.
''' </summary>
Public Class einfo
End Class
