''' <summary>
''' Holds every setting of a CNC output postprocessor: text blocks, command words, number
''' formatting, Z up/down commands and formatting items for the axes and the F, S and N words.
''' opensave serves both loading and saving, so its single fixed order of fields is the file layout.
''' gs_steuerelemente likewise copies the same settings either into or out of the mainwindow
''' controls. Loading goes through open, which reads the file, applies Calleza units or the mm lock,
''' recalculates units and then fills the controls. save first pulls the controls back so unsaved
''' edits are written, and replacelist is only rebuilt when get_steuerelemente runs.
''' </summary>
Public Class c_postprozessor
    Public dateiendung As String = "nc"                                         'Zeichen hinter dem Punkt
    Public txt_start As String = "", txt_end As String = "", txt_object As String = "", txt_tool_change As String = ""     'Textbausteine für Postprozessor
    Public txt_laser_on As String = "", txt_laser_off As String = ""            'zusätzliche Textbausteine für Laser
    Public use_arcs As Boolean = True                                           'Kreisbögen erlauben oder in kleine Geradenstücke aufteilen
    Public arc_coordinates_relative As Boolean = True                           'Koordinaten relativ 
    Public circle_resolution As Double = 0.1                                    'Kreisdarstellung: Größtmöglicher Abstand der Geradenstücke untereinander in mm
    Public cmd_order As Byte = 1                                                'Reihenfolge der Ausgabe
    Public cmd_g00 As String = "G00", cmd_g01 As String = "G01", cmd_g02 As String = "G02", cmd_g03 As String = "G03"   'Befehle für Fahrt-/Bearbeitungsbefehle
    Public cmd_repeat As Boolean = True
    Public encoder As encoders = encoders.ASCII                                 'Kodierung
    Public delimiter As String = " "                                            'Trennzeichen
    Public decimal_point As String = "."                                        'Dezimalpunkt
    Public line_end As String = ""                                              'Zeilenende
    Public replace_chars As String = ""                                         'Zeichen ersetzen

    '3D-Parameter
    Public z_hoch_runter As Boolean = False
    Public z_oben As String = "", z_unten As String = ""                        'Befehl für Hochfahren, Bohrer anschalten, usw.
    Public f_g00 As String = ""                                                 'F-Wort beim Eilgang dazuschreiben
    Public n_startwert As Integer = 1                                           'Startwert der Zeilennummern

    Public lock_units As Boolean = False                                        'Einheiten zwingend auf mm stellen

    Public x As New c_coordinateitem, y As New c_coordinateitem, z As New c_coordinateitem
    Public i As New c_coordinateitem, j As New c_coordinateitem
    Public f As New c_coordinateitem, s As New c_coordinateitem, n As New c_coordinateitem

    ''' <summary>
    ''' Reads when r is set and writes when r is Nothing, as the axis lines below show. If
    ''' io_version rejects the version, nothing is read and every field keeps its value. Because one
    ''' list of calls is both the writer and the parser, a new setting must go into this single
    ''' list, which changes the layout for both directions at once.
    ''' </summary>
    Public Sub opensave(r As readfile, w As writefile)
        If io_version(r, w, 8200, 8200) Then
            ' The two unit values are stored in the global einheiten, not in this object, so
            ' loading a postprocessor also changes the program's CNC length and feed units.
            io_byte(r, w, einheiten.length_cnc)                            'in nächsten Versionen ohne
            io_byte(r, w, einheiten.feed_cnc)                              'diese Sachen
            io(r, w, dateiendung)
            io(r, w, txt_start)
            io(r, w, txt_end)
            io(r, w, txt_object)
            io(r, w, txt_tool_change)
            io(r, w, txt_laser_on)
            io(r, w, txt_laser_off)
            io(r, w, use_arcs)
            io(r, w, arc_coordinates_relative)
            io(r, w, circle_resolution)
            io(r, w, cmd_order)
            io(r, w, cmd_g00)
            io(r, w, cmd_g01)
            io(r, w, cmd_g02)
            io(r, w, cmd_g03)
            io(r, w, cmd_repeat)
            io_int32(r, w, encoder)
            io(r, w, delimiter)
            io(r, w, decimal_point)
            io(r, w, line_end)
            io(r, w, replace_chars)
            io(r, w, z_hoch_runter)
            io(r, w, z_oben)
            io(r, w, z_unten)
            io(r, w, f_g00)
            io(r, w, n_startwert)
            io(r, w, lock_units)

            ' On reading, each item is replaced by a new instance built from the stream rather
            ' than filled in place, so a reference to the old item taken before loading keeps the
            ' old values.
            If r Is Nothing Then x.opensave(Nothing, w) Else x = New c_coordinateitem(r) 'Achsenauflösung der NC-Ausgabe
            If r Is Nothing Then y.opensave(Nothing, w) Else y = New c_coordinateitem(r)
            If r Is Nothing Then z.opensave(Nothing, w) Else z = New c_coordinateitem(r)
            If r Is Nothing Then i.opensave(Nothing, w) Else i = New c_coordinateitem(r)
            If r Is Nothing Then j.opensave(Nothing, w) Else j = New c_coordinateitem(r)
            If r Is Nothing Then f.opensave(Nothing, w) Else f = New c_coordinateitem(r)
            If r Is Nothing Then s.opensave(Nothing, w) Else s = New c_coordinateitem(r)
            If r Is Nothing Then n.opensave(Nothing, w) Else n = New c_coordinateitem(r)

        End If
    End Sub

    '************* Repacelist
    Public replacelist As List(Of c_replaceitem)

    Private Sub init_replacelist()
        replacelist = New List(Of c_replaceitem)
        ' Reads the text of pp rather than of this instance. Each line holding a '|' is split at
        ' every '|' and handed to c_replaceitem, so 'ä|ae' gives two parts; lines without one are
        ' dropped.
        For Each s As String In split_lines(pp.replace_chars)
            If s.Contains("|") Then
                replacelist.Add(New c_replaceitem(s.Split("|")))
            End If
        Next
    End Sub
    '**********************************************
    Public Sub preset(name As String, tag As String)
        ' tag is both the controller name stored in steuerung and the name of the embedded
        ' resource holding the preset bytes. After loading, a preset that steuerung_2d reports as
        ' 2D shows a notice with the translated name.
        steuerung = tag
        open(New readfile(CType(My.Resources.ResourceManager.GetObject(tag), Byte())), False)
        If steuerung_2d() Then hinweisbox("msg_controller_restricted", strlist(name), True)
    End Sub

    Public Sub open(dateiname As String)
        ' A missing file is ignored and the current settings stay unchanged.
        If file_exists(dateiname) Then open(New readfile(dateiname), False)
    End Sub
    Public Sub open(r As readfile, calleza As Boolean)
        If Not r.invalid Then
            opensave(r, Nothing)
            If calleza Then 'Calleza-Parameter dem Controller in den Einheiten anpassen
                steuerung = "Calleza"
                einheiten.length_cnc = einheiten.length_calleza
                einheiten.feed_cnc = einheiten.feed_calleza
            End If
            ' Z inversion is not stored as its own field; it is read back from the sign of the z
            ' item's scale.
            mainwindow.chk_z_invert.checked = (z.scale < 0)
            ' Runs after the Calleza units are applied, so lock_units overrides both the file and
            ' the program units.
            If lock_units Then einheiten.length_cnc = einheit.mm
            ' With lock_units the controller unit list is disabled, so the mm set above cannot be
            ' changed in the interface.
            mainwindow.lst_length_unit_controller.Enabled = Not lock_units
            ' Units are recalculated and the general settings refreshed before set_steuerelemente
            ' copies the loaded fields into the controls.
            Unit_Change()
            mainwindow.set_einstellungen()
            set_steuerelemente()
            r.close()
        End If
    End Sub

    'Standard-Postprozessoren
    Public Sub open_calleza_pp()
        ' German resource on German systems, English otherwise; both are loaded as Calleza
        ' presets.
        If computer_deutsch() Then
            pp.open(New readfile(My.Resources.pp_Calleza_de), True)
        Else
            pp.open(New readfile(My.Resources.pp_Calleza_en), True)
        End If
    End Sub
    Public Sub open_default_pp()
        If computer_deutsch() Then
            pp.open(New readfile(My.Resources.pp_Default_de), False)
        Else
            pp.open(New readfile(My.Resources.pp_Default_en), False)
        End If
    End Sub

    ''' <summary>
    ''' get_steuerelemente runs first so the values currently in the controls, not older field
    ''' values, are written; it also rebuilds replacelist. An invalid target file writes nothing.
    ''' </summary>
    Public Sub save(dateiname As String)
        get_steuerelemente()
        Dim w As New writefile(dateiname)
        If Not w.invalid Then
            opensave(Nothing, w)
            w.close()
        End If
    End Sub

    '******************************
    Public Sub get_steuerelemente()
        gs_steuerelemente(True)
        init_replacelist()
    End Sub
    Public Sub set_steuerelemente()
        gs_steuerelemente(False)
    End Sub

    ''' <summary>
    ''' get_me True copies each control into its field and False copies each field into its control;
    ''' the axis items handle their own controls, identified by their letter.
    ''' </summary>
    Public Sub gs_steuerelemente(get_me As Boolean)
        If get_me Then x.get_steuerelemente("x") Else x.set_steuerelemente("x")
        If get_me Then y.get_steuerelemente("y") Else y.set_steuerelemente("y")
        If get_me Then z.get_steuerelemente("z") Else z.set_steuerelemente("z")
        If get_me Then i.get_steuerelemente("i") Else i.set_steuerelemente("i")
        If get_me Then j.get_steuerelemente("j") Else j.set_steuerelemente("j")
        If get_me Then f.get_steuerelemente("f") Else f.set_steuerelemente("f")
        If get_me Then s.get_steuerelemente("s") Else s.set_steuerelemente("s")
        If get_me Then n.get_steuerelemente("n") Else n.set_steuerelemente("n")

        With mainwindow
            gs_control(.edt_cnc_extension, dateiendung, get_me)
            gs_control(.edt_program_start, txt_start, get_me)
            gs_control(.edt_program_end, txt_end, get_me)
            gs_control(.edt_operation_start, txt_object, get_me)
            gs_control(.edt_tool_change, txt_tool_change, get_me)
            gs_control(.edt_laser_on, txt_laser_on, get_me)
            gs_control(.edt_laser_off, txt_laser_off, get_me)
            gs_control(.chk_use_arcs, use_arcs, get_me)
            gs_control(.chk_ij_relative, arc_coordinates_relative, get_me)
            gs_control(.ud_cmd_order, cmd_order, get_me)
            gs_control(.edt_cmd_g00, cmd_g00, get_me)
            gs_control(.edt_cmd_g01, cmd_g01, get_me)
            gs_control(.edt_cmd_g02, cmd_g02, get_me)
            gs_control(.edt_cmd_g03, cmd_g03, get_me)
            gs_control(.chk_cmd_repeat, cmd_repeat, get_me)
            gs_control(.lst_file_encoding, encoder, get_me)
            gs_control(.edt_delimiter, delimiter, get_me)
            gs_control(.edt_decimal_point, decimal_point, get_me)
            gs_control(.edt_line_end, line_end, get_me)
            gs_control(.edt_char_replace, replace_chars, get_me)
            gs_control(.chk_up_down_z, z_hoch_runter, get_me)
            gs_control(.edt_up_z, z_oben, get_me)
            gs_control(.edt_down_z, z_unten, get_me)
            gs_control(.edt_f_g00, f_g00, get_me)
            gs_control(.ud_start_value_n, n_startwert, get_me)

        End With
    End Sub

    ''' <summary>
    ''' Returns False only when the z item is enabled and z_hoch_runter is off; z disabled gives
    ''' True, and z enabled with z_hoch_runter on also gives True.
    ''' </summary>
    Public Function steuerung_2d() As Boolean
        Return Not (z.enable AndAlso z_hoch_runter = False)
    End Function

End Class
