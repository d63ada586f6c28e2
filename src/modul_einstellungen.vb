Module modul_einstellungen
    Public pc As Integer

    Public steuerung As String = ""             'Name des gewählten Postprozessors
    Public gleichlauf As Boolean = True         'Fräsrichtung
    Public startstrategie As Integer = 0
    Public endstrategie As Integer = 0
    Public kreisauflösung As Double = 0.1       'größter Abstand der Geradenstücke eines Kreises in mm

    Public Function sicherheitshöhe() As Double
        Return mainwindow.ud_clearance_plane.value
    End Function

    ''' <summary>
    ''' Schreibt die Programmeinstellungen; einstellungen_laden liest sie in derselben Reihenfolge.
    ''' </summary>
    Public Sub einstellungen_speichern(ByVal dateiname As String)
        Dim w As New writefile(dateiname)
        If w.invalid Then Exit Sub
        einstellungen_opensave(Nothing, w)
        w.close()
    End Sub

    ''' <summary>
    ''' Liest die Einstellungen; False, wenn es die Datei nicht gibt oder sie nicht passt.
    ''' </summary>
    Public Function einstellungen_laden(ByVal dateiname As String) As Boolean
        If Not file_exists(dateiname) Then Return False
        Dim r As New readfile(dateiname)
        If r.invalid Then Return False
        einstellungen_laden = einstellungen_opensave(r, Nothing)
        r.close()
    End Function

    Private Function einstellungen_opensave(ByVal r As readfile, ByVal w As writefile) As Boolean
        If Not io_version(r, w, c_version_einstellungen, c_version_einstellungen) Then Return False
        io(r, w, steuerung)
        io(r, w, gleichlauf)
        io(r, w, startstrategie)
        io(r, w, endstrategie)
        io(r, w, kreisauflösung)
        ' The controller's port, position, feed, speed and keys.
        If w IsNot Nothing Then controller.write(w) Else controller.read(r)
        ' The chosen language and base language (lst_language, lst_baselanguage, dialog_preset).
        io(r, w, sprachcode)
        io(r, w, basissprachcode)
        If r IsNot Nothing Then
            If sprachcode <> "" Then sprache = New c_sprache(sprachcode)
            basissprache = New c_sprache(basissprachcode)
        End If
        Return True
    End Function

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
