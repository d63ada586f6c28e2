''' <summary>
''' Holds the postprocessor settings that shape the CNC output, and moves them between a settings
''' store, preset texts from the resources and the settings dialog. os_settings is the single place
''' where the stored keys are read or written, and the constructor, open, save and preset all go
''' through it. open adjusts the shared CNC units in Einstellungen after reading. readwrite_pp
''' copies the same fields to and from the dialog controls. A second class copies a bitmap's raw
''' pixel bytes into an array and builds a new bitmap from them.
''' </summary>
Public Class c_pp
    Public endung As String
    Public use_arcs As Boolean
    Public IJ_rel As Boolean
    Public txt_start As String
    Public txt_end As String
    Public txt_object As String
    Public txt_tool_change As String
    Public txt_laser_on As String
    Public txt_laser_off As String

    ''' <summary>
    ''' Each of these eight coordinate objects stores its own settings through os and binds its own
    ''' dialog controls through readwrite_controls, so the same list appears in both os_settings and
    ''' readwrite_pp.
    ''' </summary>
    Public x, y, z, i, j, f, s, n As c_coordinate
    Public z_hoch_runter As Boolean
    Public z_oben As String
    Public z_unten As String

    Public f_g00 As String
    Public f_g00z As String
    Public n_startwert As Integer
    ''' <summary>
    ''' Four command strings, indexed 0 to 3 as rapid, linear, clockwise arc and counterclockwise
    ''' arc, both in os_settings and in the edt_cmd_g00 to edt_cmd_g03 controls.
    ''' </summary>
    Public cmds As String()
    Public cmd_order As Byte
    Public cmd_repeat As Boolean
    Public encoder As e_encoder
    Public delimiter As String
    Public decimal_point As String
    Public line_end As String
    Public replace_chars As String

    Public lock_units As Boolean
    Public Limitations_message As Boolean
    Public Replacelist As List(Of Tuple(Of String, String))

    ''' <summary>
    ''' One routine serves both directions: read fills the fields from the store, and otherwise the
    ''' same calls send the fields out and Save writes them. The key strings are what link saved
    ''' data back to fields, so renaming one stops older settings from loading into it.
    ''' </summary>
    Public Sub os_settings(ByVal name As String, ByVal read As Boolean, Optional ByVal preset As String = "")
        Dim setting As New c_setting(name, read, preset)

        If setting.IO_Typ("Postprocessor settings") Then
            'Einheiten
            setting.IO_D("Length unit CNC", Einstellungen.length_cnc)
            setting.IO_D("Feed unit CNC", Einstellungen.feed_cnc)

            setting.IO_S("File extension", endung)
            setting.IO_B("Use arcs", use_arcs)
            setting.IO_B("I/J relative", IJ_rel)
            setting.IO_S("Program start text", txt_start)
            setting.IO_S("Program end text", txt_end)
            setting.IO_S("Operation start text", txt_object)
            setting.IO_S("Tool change text", txt_tool_change)
            setting.IO_S("Start cut text", txt_laser_on)
            setting.IO_S("End cut text", txt_laser_off)

            ' Each coordinate stores its own block of keys through the same setting object,
            ' between the cut texts and the Z settings.
            For Each obj In {x, y, z, i, j, f, s, n}
                obj.os(setting)
            Next

            setting.IO_B("Plot axis Z", z_hoch_runter)
            setting.IO_S("Up Z", z_oben)
            setting.IO_S("Down Z", z_unten)
            setting.IO_S("Rapid feed XY", f_g00)
            setting.IO_S("Rapid feed Z", f_g00z)
            setting.IO_D("Initial value N", n_startwert)

            setting.IO_S("Command rapid move", cmds(0))
            setting.IO_S("Command linear move", cmds(1))
            setting.IO_S("Command clockwise arc", cmds(2))
            setting.IO_S("Command counterclockwise arc", cmds(3))

            setting.IO_D("Command order", cmd_order)
            setting.IO_B("Command repear", cmd_repeat)
            setting.IO_D("Encoder", encoder)
            setting.IO_S("Delimiter", delimiter)
            setting.IO_S("Decimal point", decimal_point)
            setting.IO_S("Line end", line_end)

            setting.IO_S("Character replacements", replace_chars)

            setting.IO_B("Lock units", lock_units)
            setting.IO_B("Limitations message", Limitations_message)

            If Not read Then setting.Save()
        End If

    End Sub

    ''' <summary>
    ''' The defaults are set before anything is read, so a file that does not exist leaves every
    ''' field at these values.
    ''' </summary>
    Sub New(ByVal dateiname As String)
        'Standardwerte
        Me.endung = "nc"
        Me.use_arcs = True
        Me.IJ_rel = True
        Me.txt_start = ""
        Me.txt_end = ""
        Me.txt_object = ""
        Me.txt_tool_change = ""
        Me.txt_laser_on = ""
        Me.txt_laser_off = ""
        Me.x = New c_coordinate("x")
        Me.y = New c_coordinate("y")
        Me.z = New c_coordinate("z")
        Me.i = New c_coordinate("i")
        Me.j = New c_coordinate("j")
        Me.f = New c_coordinate("f")
        Me.s = New c_coordinate("s")
        Me.n = New c_coordinate("n")
        Me.z_hoch_runter = False
        Me.z_oben = ""
        Me.z_unten = ""
        Me.f_g00 = ""
        Me.f_g00z = ""
        Me.n_startwert = 1
        ' New String(3) creates four elements, indices 0 to 3, which matches the four command keys
        ' and the loop in readwrite_pp.
        Me.cmds = New String(3) {}
        Me.cmd_order = 1
        Me.cmd_repeat = True
        Me.encoder = e_encoder.ASCII
        Me.delimiter = " "
        Me.decimal_point = "."
        Me.line_end = ""
        Me.replace_chars = ""
        Me.lock_units = False
        Me.Limitations_message = True
        ' Only an existing file is read. Otherwise the object keeps its defaults and nothing is
        ' written.
        If m_io.File_Exists(dateiname) Then Me.os_settings(dateiname, True)
    End Sub

    ''' <summary>
    ''' An empty file name is passed together with preset text by the resource-based callers, so the
    ''' settings come from that text.
    ''' </summary>
    Public Sub open(ByVal datei As String, ByVal preset As String, ByVal calleza As Boolean)
        Me.os_settings(datei, True, preset)
        ' Calleza presets take the CNC units from the program's own units.
        If calleza Then
            Einstellungen.steuerung = "Calleza"
            Einstellungen.length_cnc = Einstellungen.length_calleza
            Einstellungen.feed_cnc = Einstellungen.feed_calleza
        End If
        ' This runs after the Calleza branch, so a locked preset always ends with mm as its CNC
        ' length unit.
        If Me.lock_units Then
            Einstellungen.length_cnc = e_unit.mm
        End If
    End Sub
    ''' <summary>
    ''' Goes through the same key list as reading, so a saved file can be opened again with open or
    ''' the constructor.
    ''' </summary>
    Public Sub save(ByVal dateiname As String)
        Me.os_settings(dateiname, False)
    End Sub

    Public Sub open_calleza_pp()
        ' The German or English preset resource is chosen by the computer language; either one is
        ' then read with the Calleza unit handling turned on.
        If Sprachfunktionen.computer_deutsch Then
            open("", My.Resources.pp_Calleza_de, True)
        Else
            open("", My.Resources.pp_Calleza_en, True)
        End If
    End Sub

    Public Sub open_default_pp()
        ' Same choice of resource as open_calleza_pp, but without the Calleza unit handling.
        If Sprachfunktionen.computer_deutsch Then
            open("", My.Resources.pp_Default_de, False)
        Else
            open("", My.Resources.pp_Default_en, False)
        End If
    End Sub

    ''' <summary>
    ''' The read flag is passed unchanged to every helper, so one call moves every value in the same
    ''' direction between the fields and dialog_postprozessoreinstellungen.
    ''' </summary>
    Public Sub readwrite_pp(ByVal read As Boolean)
        'Öffnen / Speichern:
        For Each obj In {x, y, z, i, j, f, s, n}
            obj.readwrite_controls(read)
        Next

        For index As Integer = 0 To 3
            ' The control name is built from the index, so "edt_cmd_g0" & 2 names edt_cmd_g02,
            ' which is bound to cmds(2).
            Steuerelementfunktionen.rw_text(dialog_postprozessoreinstellungen, "edt_cmd_g0" & index, Me.cmds(index), read)
        Next

        With dialog_postprozessoreinstellungen

            ' The units are bound through the controls' tags as integers. They are global values
            ' in Einstellungen, not fields of this class.
            Steuerelementfunktionen.rw_tag_int(.lst_length_unit_cnc, Einstellungen.length_cnc, read)
            Steuerelementfunktionen.rw_tag_int(.lst_feed_unit_cnc, Einstellungen.feed_cnc, read)

            Steuerelementfunktionen.rw_text(.edt_cnc_extension, Me.endung, read)

            Steuerelementfunktionen.rw_text(.edt_program_start, Me.txt_start, read)
            Steuerelementfunktionen.rw_text(.edt_program_end, Me.txt_end, read)
            Steuerelementfunktionen.rw_text(.edt_operation_start, Me.txt_object, read)
            Steuerelementfunktionen.rw_text(.edt_tool_change, Me.txt_tool_change, read)
            Steuerelementfunktionen.rw_text(.edt_laser_on, Me.txt_laser_on, read)
            Steuerelementfunktionen.rw_text(.edt_laser_off, Me.txt_laser_off, read)


            Steuerelementfunktionen.rw_checked(.chk_use_arcs, Me.use_arcs, read)
            Steuerelementfunktionen.rw_checked(.chk_ij_relative, Me.IJ_rel, read)
            Steuerelementfunktionen.rw_value(.ud_cmd_order, Me.cmd_order, read)
            Steuerelementfunktionen.rw_checked(.chk_cmd_repeat, Me.cmd_repeat, read)
            Steuerelementfunktionen.rw_index(.lst_file_encoding, Me.encoder, read)
            Steuerelementfunktionen.rw_text(.edt_delimiter, Me.delimiter, read)
            Steuerelementfunktionen.rw_text(.edt_decimal_point, Me.decimal_point, read)
            Steuerelementfunktionen.rw_text(.edt_line_end, Me.line_end, read)

            Steuerelementfunktionen.rw_text(.edt_char_replace, Me.replace_chars, read)

            Steuerelementfunktionen.rw_checked(.chk_up_down_z, Me.z_hoch_runter, read)
            Steuerelementfunktionen.rw_text(.edt_up_z, Me.z_oben, read)
            Steuerelementfunktionen.rw_text(.edt_down_z, Me.z_unten, read)
            Steuerelementfunktionen.rw_text(.edt_f_g00, Me.f_g00, read)
            Steuerelementfunktionen.rw_text(.edt_f_g00z, Me.f_g00z, read)
            Steuerelementfunktionen.rw_value(.ud_start_value_n, Me.n_startwert, read)

        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch out of replace_chars, one entry per CRLF-separated line. It
    ''' therefore has to be called again whenever replace_chars changes, for example after loading a
    ''' preset.
    ''' </summary>
    Sub Init_Replace_List()
        Replacelist = New List(Of Tuple(Of String, String))
        For Each entry As String In Stringfunktionen.Split_Str(replace_chars, vbCrLf)
            ' Lines without a "|" are dropped, so an empty replace_chars produces an empty list
            ' rather than leaving Replacelist as Nothing.
            If entry.Contains("|") Then
                Replacelist.Add(New Tuple(Of String, String)(Stringfunktionen.bis(entry, CChar("|")), Stringfunktionen.ab(entry, CChar("|"))))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The tag is both the controller name and the resource key of the preset text. Only the name
    ''' "Calleza" turns on the Calleza unit handling.
    ''' </summary>
    Public Sub preset(ByVal name As String, ByVal tag As String)
        Einstellungen.steuerung = tag
        ' The comparison name = "Calleza" decides the unit handling; the tag only picks the
        ' resource text.
        open("", My.Resources.ResourceManager.GetString(tag), name = "Calleza")
        ' Whether the warning is shown depends on the Limitations_message flag of the global
        ' Globale_Variablen.pp instance, not on this instance's flag.
        If Me.steuerung_2d AndAlso Globale_Variablen.pp.Limitations_message Then
            Dialog.Hinweis("msg_controller_restricted", Stringfunktionen.strlist(name), True)
        End If
    End Sub

    Function steuerung_2d() As Boolean
        ' Returns False only when the Z axis is enabled and z_hoch_runter is off. For example,
        ' z.enable True with z_hoch_runter True gives True, and z.enable False gives True whatever
        ' the flag is.
        Return If(Me.z.enable AndAlso Not Me.z_hoch_runter, False, True)
    End Function
End Class

Public Class c_bitmapkonverter
    Public stride As Integer
    Public size As Integer
    Public array As Byte()
    Public lx As Integer
    Public ly As Integer
    Public format As System.Drawing.Imaging.PixelFormat

    Sub New(ByVal b As Bitmap)
        Me.lx = b.Width
        Me.ly = b.Height
        Me.format = b.PixelFormat
        ' A read-only lock of the whole image in its own pixel format, so the bytes are copied
        ' without any format conversion.
        Dim d As System.Drawing.Imaging.BitmapData = b.LockBits(New Rectangle(0, 0, Me.lx, Me.ly), System.Drawing.Imaging.ImageLockMode.ReadOnly, Me.format)
        Me.stride = d.Stride
        ' The byte count uses the stride and not width times bytes per pixel, so the padding at
        ' the end of each row is copied as well.
        Me.size = Me.stride * d.Height
        ReDim array(Me.size - 1)
        ' The pixels are copied into a managed array before UnlockBits. After that the array no
        ' longer depends on the locked memory.
        System.Runtime.InteropServices.Marshal.Copy(d.Scan0, Me.array, 0, Me.size)
        b.UnlockBits(d)
    End Sub

    Function tobmp() As Bitmap
        ' A bitmap of the same size and format gets the same row layout, so the Size bytes go back
        ' row for row in the same order.
        Dim b2 As New Bitmap(Me.lx, Me.ly, Me.format)
        Dim d2 As System.Drawing.Imaging.BitmapData = b2.LockBits(New Rectangle(0, 0, Me.lx, Me.ly), System.Drawing.Imaging.ImageLockMode.ReadWrite, Me.format)
        System.Runtime.InteropServices.Marshal.Copy(Me.array, 0, d2.Scan0, Me.size)
        b2.UnlockBits(d2)
        Return b2
    End Function

End Class
