Friend Module _0_konstanten_dateiversionen
    'Dateiversion der Projektdateien, beim Lesen abfragen, beim Schreiben setzen
    Public Const c_version_projekt_min As Integer = 5002   ' min. zu konvertierende Version
    Public Const c_version_projekt As Integer = 7602

    Public Const c_version_einstellungen As Integer = 7619
    Public Const c_version_werkzeugtabelle As Integer = 7600
    Public Const c_version_postprozessor As Integer = 6000
    Public Const c_version_sprache As Integer = 1000
    Public Const c_version_lizenz As Integer = 1000
    'Programmversion (Titel, G-Code-Kopf <build>): 7.619 gehört zu den Dateiversionen 7619
    Public Const c_build As Double = 7.619

    'alle Einstellungen wollen wir im Datenverzeichnis haben
    'im Datenverzeichnis sollen die verschiedenen Datenformate unabhängig laufen, deshalb ein Unterordner Calleza/V7
    'Pfade, die in CalleZa benutzt werden, sammeln wir in dieser Datei
    Public Const c_einstellungsverzeichnis_global As String = "\Calleza"         'Unterordner von commonApplicationData
    Public Const c_einstellungsverzeichnis_version As String = "\V7"             'ich finde die Übersichtlichkeit wichtiger als die Kompatibilität...
    Public Const c_verzeichnis_schriften As String = "\fontcache\"
    Public Const f_sprachen As String = "\sprachen.dat"
    Public Const f_einstellungen As String = "\setup.dat"
    Public Const f_lizenz As String = "\lizenz.dat"
    Public Const f_postprozessor As String = "\postprozessor.pp"
    Public Const f_werkzeuge As String = "\werkzeugliste.dat"
    Public Const f_werkzeuge_standard As String = "\werkzeugliste_standard.dat"
    Public Const f_gewinde As String = "\gewinde.dat"
    Public Const f_aktuelles_projekt As String = "\aktuelles_projekt.e8"
    Public dir_exec As String = ""
    Public dir_appdata As String = ""
    Public dir_daten As String = ""
    Public dir_schriften As String = ""
    Public Sub init_verzeichnisse()
        Try
            dir_exec = System.Windows.Forms.Application.StartupPath
            dir_appdata = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            dir_daten = check_verzeichnis(dir_appdata & c_einstellungsverzeichnis_global)
            ' Must run after the line above, because it appends to that result and nests the
            ' version folder under the global one, giving <common data>\Calleza\V7.
            dir_daten = check_verzeichnis(dir_daten & c_einstellungsverzeichnis_version)
            ' This folder path keeps a trailing backslash, unlike dir_daten, so file names
            ' appended to it must not start with one.
            dir_schriften = check_verzeichnis(dir_daten & c_verzeichnis_schriften)
            f_e = dir_daten & f_einstellungen
            f_t = dir_daten & f_werkzeuge
            f_ts = dir_daten & f_werkzeuge_standard
            f_pp = dir_daten & f_postprozessor
            f_l = dir_daten & f_lizenz
            f_th = dir_daten & f_gewinde
            f_current_project = dir_daten & f_aktuelles_projekt
            d_d = dir_daten
            dir_tools = dir_daten
            dir_postprocessors = dir_daten
            dir_cnc_presets = dir_daten
            dir_projects = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Catch ex As Exception
            ' The exception is not rethrown. Folders set before the failing step keep their paths
            ' and the rest stay "".
            dialoge.hinweisbox("hw_ordnerzugriff", Stringfunktionen.strlist(dir_appdata, "", ""))
        End Try
    End Sub

    'stellt sicher, dass für das eingetragene Verzeichnis ein entsprechender Ordnerbaum existiert
    Function check_verzeichnis(ByVal verzeichnis As String) As String
        ' CreateDirectory also builds any missing parent folders. The path comes back unchanged so
        ' calls can be chained.
        If Not System.IO.Directory.Exists(verzeichnis) Then
            System.IO.Directory.CreateDirectory(verzeichnis)
        End If
        check_verzeichnis = verzeichnis
    End Function

End Module
