''' <summary>
''' Erzeugt das CNC-Programm aus den Fräsobjekten (2D), dem Halftone-Bild oder dem STL-Modell.
''' Der Postprozessor des Hauptfensters (pp) wird vorher in gcode.setup übernommen, mit dem
''' g_code formatiert.
''' </summary>
Public Module programming

    Public nullpunkt_maschinentisch As Boolean = False     'Z-Nullpunkt auf dem Maschinentisch statt auf der Teileoberseite
    Public aktuellereihenfolge As Integer = 0              'Reihenfolge des gerade ausgegebenen Fräsobjekts
    Public dxf_ausgeblendet As Boolean = False             'Zeichnung in der Simulation nicht zeigen

    ''' <summary>
    ''' show_vorschau: danach Simulation zeigen. maschine: Programm in die Arbeitsdatei schreiben,
    ''' in die Steuerung laden und in den CNC-Modus wechseln. speichern: Dateinamen abfragen.
    ''' Ohne speichern und maschine geht das Programm nur in die Arbeitsdatei (Vorschau).
    ''' </summary>
    Public Sub programmieren(Optional ByVal show_vorschau As Boolean = False, Optional ByVal maschine As Boolean = False, Optional ByVal speichern As Boolean = False)
        pp_übernehmen()

        If modus = progmode.STL_FREI OrElse modus = progmode.STL_BLOCK Then
            stl.prog(dialog_3d_parameters.ud_depth_limit.value, dialog_3d_parameters.ud_shift_down.value)
            Exit Sub
        End If

        Dim dateiname As String = arbeitsprogramm()
        If speichern Then
            nagscreen(progs_created)
            If Not savefiledialog(filter.nc_programm, projekt_verzeichnis, projekt_namensvorschlag, "." & pp.dateiendung) Then Exit Sub
            dateiname = dlg_file_save.FileName
            progs_created += 1
        End If

        ' The machine takes the program without a simulation (which would keep the drawing unpainted).
        Dim bild As Boolean = modus = progmode.PIC
        gcode.programmieren(dateiname, show_vorschau AndAlso Not maschine)
        ' g_code ends a program without a preview in DXF mode; the picture stays shown, so its mode
        ' stays for the next program.
        If bild AndAlso modus = progmode.DXF Then modus = progmode.PIC

        If maschine Then
            controller.open(dateiname)
            mainwindow.modus_start(progmode.CNC)
        ElseIf show_vorschau Then
            mainwindow.modus_start(progmode.SIM)
            ' modus_start hides the dialogs of the previous mode, among them the preview g_code showed.
            dialog_vorschau.anzeigen()
        End If
    End Sub

    ''' <summary>
    ''' Datei für Vorschau und Maschine im Datenverzeichnis.
    ''' </summary>
    Public Function arbeitsprogramm() As String
        Return dir_daten & "\aktuelles_programm." & pp.dateiendung
    End Function

    ''' <summary>
    ''' Liest die Postprozessor-Felder des Hauptfensters in pp und gibt pp an gcode.setup weiter
    ''' (der V7-Postprozessor, mit dem g_code formatiert).
    ''' </summary>
    Public Sub pp_übernehmen()
        If mainwindow.Created Then pp.get_steuerelemente()
        pp_2_setup(pp, gcode.setup)
    End Sub

    ' The command word shares its order number with the first coordinate (1 = X): it gets its own
    ' output rank ahead of it, and the coordinates from that number on move one rank back.
    Private befehlsrang As Byte

    Public Sub pp_2_setup(ByVal quelle As c_postprozessor, ByVal setup As postprozessor)
        befehlsrang = quelle.cmd_order
        With setup
            .kreise_verwenden = quelle.use_arcs
            .kreise_relativ = quelle.arc_coordinates_relative
            .kreise_auflösung = CSng(quelle.circle_resolution)
            .nullpunkt_maschinentisch = nullpunkt_maschinentisch
            .cmd_reihenfolge = quelle.cmd_order
            .cmd_positionieren = quelle.cmd_g00
            .cmd_linear_fahren = quelle.cmd_g01
            .cmd_uhrzeigersinn = quelle.cmd_g02
            .cmd_gegen_uhrzeigersinn = quelle.cmd_g03
            .cmd_wiederholen = quelle.cmd_repeat
            .encoder = quelle.encoder
            .trennzeichen = quelle.delimiter
            .dezimalpunkt = quelle.decimal_point
            .zeilenende = quelle.line_end
            .zeichen_ersetzen = quelle.replace_chars
            .z_hoch_runter = quelle.z_hoch_runter
            .z_oben = quelle.z_oben
            .z_unten = quelle.z_unten
            .f_max = quelle.f_g00
            .n_start = quelle.n_startwert

            koordinate_2_setup(quelle.x, .x_name, .x_format, .x_reihenfolge, .x_skalierung, .x_ausgeben, .x_wiederholen)
            koordinate_2_setup(quelle.y, .y_name, .y_format, .y_reihenfolge, .y_skalierung, .y_ausgeben, .y_wiederholen)
            koordinate_2_setup(quelle.z, .z_name, .z_format, .z_reihenfolge, .z_skalierung, .z_ausgeben, .z_wiederholen)
            koordinate_2_setup(quelle.f, .f_name, .f_format, .f_reihenfolge, .f_skalierung, .f_ausgeben, .f_wiederholen)
            koordinate_2_setup(quelle.s, .s_name, .s_format, .s_reihenfolge, .s_skalierung, .s_ausgeben, .s_wiederholen)
            Dim ausgeben As Boolean
            koordinate_2_setup(quelle.i, .i_name, .i_format, .i_reihenfolge, .i_skalierung, ausgeben, .i_wiederholen)
            koordinate_2_setup(quelle.j, .j_name, .j_format, .j_reihenfolge, .j_skalierung, ausgeben, .j_wiederholen)
            koordinate_2_setup(quelle.n, .n_name, .n_format, Nothing, Nothing, .n_ausgeben, Nothing)
        End With
    End Sub

    Private Sub koordinate_2_setup(ByVal k As c_coordinateitem, ByRef name As String, ByRef format As String, ByRef reihenfolge As Byte, ByRef skalierung As Single, ByRef ausgeben As Boolean, ByRef wiederholen As Boolean)
        name = k.name
        format = k.format
        reihenfolge = CByte(If(k.order >= befehlsrang, k.order + 1, k.order))
        skalierung = CSng(k.scale)
        ausgeben = k.enable
        wiederholen = k.repeat
    End Sub

End Module
