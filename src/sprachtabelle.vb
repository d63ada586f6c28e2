Public Module modul_übersetzungstabelle

    ''' <summary>
    ''' Holds 10001 integers, indices 0 to 10000.
    ''' </summary>
    Public übersetzungstabelle(10000) As Integer ' Speichert die Übersetzungstabelle

End Module
