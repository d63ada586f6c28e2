''' <summary>
''' Projektdateien (.e8): Versionskopf, Zeichnung (class_dxf.write/read) und Fräsobjekte mit Texten
''' (class_fräsobjekte.write/read). Dazu Name, Ordner und Zustand des aktuellen Projekts.
''' </summary>
Public Module projektdatei

    Public projekt_is_saved As Boolean = False              'hat das Projekt schon einen eigenen Dateinamen?
    Public projekt_aktuellerdateiname As String = ""        'Datei, unter der das Projekt zuletzt gespeichert/geöffnet wurde
    Public projectfileversion As Integer = c_version_projekt    'Version der zuletzt geöffneten Projektdatei
    Public projekt_namensvorschlag As String = ""           'Vorschlag für Projekt- und CNC-Dateinamen (ohne Endung)

    ''' <summary>
    ''' Ordner des aktuellen Projekts, sonst der Projektordner.
    ''' </summary>
    Public Function projekt_verzeichnis() As String
        If projekt_aktuellerdateiname <> "" Then Return dirname(projekt_aktuellerdateiname)
        Return dir_projects
    End Function

    ''' <summary>
    ''' Schreibt Version, Zeichnung und Fräsobjekte. Die Arbeitsdatei f_current_project gibt dem
    ''' Projekt keinen eigenen Namen.
    ''' </summary>
    Public Sub projektdatei_speichern(ByVal dateiname As String)
        Dim f As New writefile(dateiname)
        If f.invalid Then Exit Sub
        f.io(c_version_projekt)
        dxf.write(f)
        fräsobjekte.write(f)
        f.close()

        If dateiname <> f_current_project Then
            projekt_is_saved = True
            projekt_aktuellerdateiname = dateiname
            projekt_namensvorschlag = filename(dateiname)
        End If
    End Sub

    ''' <summary>
    ''' Liest eine Projektdatei ab c_version_projekt_min. Beim Einfügen kommen die Linien der
    ''' Zeichnung zur vorhandenen dazu und die Fräsobjekte werden angehängt.
    ''' </summary>
    Public Function projektdatei_öffnen(ByVal dateiname As String, Optional ByVal insert As Boolean = False) As Boolean
        Dim f As New readfile(dateiname)
        If f.invalid Then Return False
        Dim version As Integer = If(f.eof, 0, f.readint32)
        If version < c_version_projekt_min OrElse version > c_version_projekt Then
            f.close()
            hinweisbox("msg_file_error", strlist(dateiname, "", ""))
            Return False
        End If
        projectfileversion = version
        modus_start(progmode.DXF)

        If insert Then
            Dim zeichnung As New c_dxf
            zeichnung.read(f)
            For i As Integer = 0 To zeichnung.z_lines - 1
                dxf.add_line(zeichnung.lines(i).p1, zeichnung.lines(i).p2)
            Next
        Else
            dxf.read(f)
        End If
        fräsobjekte.read(f, version)
        f.close()

        If Not insert AndAlso dateiname <> f_current_project Then
            projekt_is_saved = True
            projekt_aktuellerdateiname = dateiname
        End If
        Return True
    End Function

    ''' <summary>
    ''' Dateiname ohne Ordner und ohne Endung ("c:\a\teil.dxf" → "teil").
    ''' </summary>
    Public Function filename(ByVal dateiname As String) As String
        Return System.IO.Path.GetFileNameWithoutExtension(dateiname.Replace("\", "/"))
    End Function

    ''' <summary>
    ''' Ordner einer Datei ohne abschließenden Trenner.
    ''' </summary>
    Public Function dirname(ByVal dateiname As String) As String
        Dim p As Integer = Math.Max(dateiname.LastIndexOf("\"), dateiname.LastIndexOf("/"))
        If p < 0 Then Return ""
        Return dateiname.Substring(0, p)
    End Function

End Module
