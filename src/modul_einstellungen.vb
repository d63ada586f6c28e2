Module modul_einstellungen
    Public pc As Integer

    ''' <summary>
    ''' The ID is created once, stored through the VB registry settings, and reused on every later
    ''' call.
    ''' </summary>
    Public Function SID() As String
        SID = GetSetting("Calleza", "Setup", "SID")
        If SID = "" Then
            SID = make_guid
            SaveSetting("Calleza", "Setup", "SID", SID)
        End If
    End Function

End Module
