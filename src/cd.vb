''' <summary>
''' Dateien und Startordner der Dateidialoge im Datenverzeichnis; init_verzeichnisse setzt sie.
''' </summary>
Public Module cd
    Public f_e As String = ""                   'Einstellungen
    Public f_t As String = ""                   'Werkzeugliste
    Public f_ts As String = ""                  'Standard-Werkzeugliste
    Public f_pp As String = ""                  'Postprozessor
    Public f_l As String = ""                   'Lizenz
    Public f_th As String = ""                  'Gewindeliste
    Public f_current_project As String = ""     'Projekt, solange es keinen eigenen Namen hat

    Public dir_projects As String = ""
    Public dir_tools As String = ""
    Public dir_postprocessors As String = ""
    Public dir_cnc_presets As String = ""

    'Datenverzeichnis zum Öffnen im Explorer (Alt+F3)
    Public d_d As String = ""
End Module
