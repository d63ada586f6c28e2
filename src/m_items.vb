''' <summary>
''' Globale Hilfen der Items für die Arbeitsmodi des Hauptfensters.
''' </summary>
Public Module m_items
    ''' <summary>
    ''' Index des Items, dessen Anfahrpunkt im Modus lead_in gerade gesetzt wird (Schritt 0 wählt es, Schritt 1 setzt den Punkt).
    ''' </summary>
    Public anfahrpunktobjekt As Integer = -1

    ''' <summary>
    ''' Nur geschlossene Konturen (Teile und Löcher) können Insel oder Inselbasis sein.
    ''' </summary>
    Public Function check_insel_möglich(ByVal index As Integer) As Boolean
        With fräsobjekte.items(index)
            Return .typ = kt.teil OrElse .typ = kt.loch
        End With
    End Function

    ''' <summary>
    ''' V-Carve: solange in Schritt 1 die Carve-Kontur offen ist, folgt die Darstellung der Maus.
    ''' </summary>
    Public Sub carve_mausmove()
        If arbeitsmodus = am.carve AndAlso arbeitsschritt = 1 Then neuzeichnen()
    End Sub
End Module
