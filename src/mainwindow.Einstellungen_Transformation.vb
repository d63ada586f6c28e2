' Handles the main form's settings events and the interactive transformations of the drawing or
' the toolpaths. The controller, unit and preset handlers each branch on the tag string that
' eventinfo carries, and store the value or pass it to the controller, the unit settings or the
' postprocessor. The transform methods share state in m_transform (mode, active item, id, center,
' base box), in maus (p1, p2, dx, dy), and in arbeitsmodus and arbeitsschritt. transform_start
' picks the item under the mouse and may call transform_confirm, which applies flips or tiling at
' once, or sets arbeitsschritt to 1 so a later align or stamp call finishes the job. Whether dxf
' or objekte is edited always depends on m_transform.modus_selektion.
Imports Calleza.koord
Imports Calleza.stuct_punkt
Imports Calleza.Modusvariablen.vars


Partial Public Class mainwindow
    Inherits System.Windows.Forms.Form

    Public return_project As Boolean = False
    Public return_project_file As String = ""
    Friend WithEvents t_blocktimer As New Timer      'Eigenschaft Wartezeit einstellen, wenn nötig.
    Public blockiert As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub


#Region "Controller"

    ''' <summary>
    ''' One handler serves every controller control; it picks the action from info.control_tag, and
    ''' a tag with no case does nothing.
    ''' </summary>
    Friend Sub cnc_settings_changed(info As eventinfo) Handles chk_invert_x.Changed, chk_invert_y.Changed, chk_invert_z.Changed, chk_gamepad.Changed,
                    lst_controller_preset.changed, lst_pin_layout.changed, lst_ports.changed,
                    btn_cnc_open.changed, btn_cnc_save.changed, btn_controller_restore.changed, btn_search.changed, btn_apply.changed

        Select Case info.control_tag
            Case "controller preset"

                ' GetObject gives Nothing for an unknown resource name, so nothing loads; a
                ' resource that exists but is not a byte array makes DirectCast throw an
                ' InvalidCastException.
                Dim ressource_stream As Byte() = DirectCast(My.Resources.ResourceManager.GetObject(info.str_tag), Byte())
                If ressource_stream IsNot Nothing Then
                    ' Reader given and writer Nothing, the same call shape as the "open" case;
                    ' "save" passes them the other way round.
                    opensave_machine_preset(New readfile(ressource_stream), Nothing)
                End If

                ' False only rewrites the layout texts and pin labels, and leaves the pin
                ' checkboxes as they are.
                explain_controller_layout(False)

            Case "ports"

                ' Picking an entry that is not a port (COM, or /dev/ under Mono) rescans the
                ' ports instead of selecting one.
                If Not info.text.Contains("COM") AndAlso Not info.text.StartsWith("/dev/") Then
                    controller.refresh_portlist()
                End If

            Case "pinlayout"
                ' True lets set_controls disable and clear "NC" pins, and lets the GRBL warning
                ' appear for layouts 2 and 3.
                explain_controller_layout(True)

            Case "apply"
                ' A right click resets the connection: it clears the status text, takes the port
                ' from the list, enables the controller and runs init. A normal click only
                ' uploads.
                If info.rechtsklick Then
                    ct_cncstatus._document = ""
                    controller.port = lst_ports.Text
                    controller.enabled = True
                    controller.init()
                Else
                    controller.upload()
                End If


            Case "open"
                ' Loads only when the dialog reports success.
                If openfiledialog(filter.cp, dir_cnc_presets) Then opensave_machine_preset(New readfile(dlg_file_open.FileName, False), Nothing)

            Case "save"
                If savefiledialog(filter.cp, dir_cnc_presets, "", "") Then opensave_machine_preset(Nothing, New writefile(dlg_file_save.FileName, False))

            Case "axis invert"
                controller.config_dirbits()

            Case "gamepad"
                ' A gamepad is created only if the box is checked and the user confirms.
                ' Declining, or unchecking, leaves the box unchecked.
                If chk_gamepad.checked AndAlso yesnobox("msg_gamepad", Nothing) Then
                    controller.joystick = New c_Gamepad
                Else
                    chk_gamepad.checked = False
                End If

            Case "cam app search"
                ' The chosen program path is stored in the webcam field and the webcam is shown
                ' right away.
                If openfiledialog(filter.ProgrammExe, "") Then
                    edt_webcam_path.Text = dlg_file_open.FileName
                    webcam.show_Webcam()
                End If
            Case "restore"
                controller.restore()
        End Select
    End Sub

    Private Sub edt_tasten_KeyUp(sender As Object, e As KeyEventArgs) Handles _
                                 edt_key_09.KeyUp, edt_key_08.KeyUp, edt_key_01.KeyUp, edt_key_00.KeyUp, edt_key_07.KeyUp,
                                 edt_key_06.KeyUp, edt_key_05.KeyUp, edt_key_04.KeyUp, edt_key_03.KeyUp, edt_key_02.KeyUp,
                                 edt_key_14.KeyUp, edt_key_10.KeyUp, edt_key_13.KeyUp, edt_key_12.KeyUp, edt_key_11.KeyUp,
                                 edt_key_16.KeyUp, edt_key_15.KeyUp, edt_key_19.KeyUp, edt_key_18.KeyUp, edt_key_17.KeyUp
        ' sender is late-bound; its _controltag picks the slot in controller.tasten. For example,
        ' pressing F5 stores Keys.F5 and shows "F5" in the box.
        controller.tasten(sender._controltag) = e.KeyCode
        sender.text = e.KeyCode.ToString
    End Sub

    ''' <summary>
    ''' The three arrays below list pins 0 to 7 in the same order, so one index means the same input
    ''' pin in each. They are built anew on every call.
    ''' </summary>
    Function input_labels() As my_Label()
        Return {lbl_in0, lbl_in1, lbl_in2, lbl_in3, lbl_in4, lbl_in5, lbl_in6, lbl_in7}
    End Function

    Function pin_aktiv() As my_checkbox()
        Return {chk_in0, chk_in1, chk_in2, chk_in3, chk_in4, chk_in5, chk_in6, chk_in7}
    End Function

    Function pin_logik() As my_checkbox()
        Return {chk_in_invert_0, chk_in_invert_1, chk_in_invert_2, chk_in_invert_3, chk_in_invert_4, chk_in_invert_5, chk_in_invert_6, chk_in_invert_7}
    End Function

    ''' <summary>
    ''' Builds the overview text and input pin labels for the layout chosen in lst_pin_layout.
    ''' </summary>
    Public Sub explain_controller_layout(Optional userchange As Boolean = False)
        Dim strs As New List(Of String)

        ' Tags 1 to 5 select the listed layouts, and any other tag falls back to the Calleza
        ' layout. Tags 2 to 4 share the GRBL input pins.
        Select Case lst_pin_layout.selected_tag_int
            ' Tags 1 to 5 pick layouts; any other tag, including none selected, falls to the
            ' Calleza layout.
            Case 1
                set_controls(controller.Layout_GRBL_Safe, controller.Inputpins_GRBL_Safe, strs, userchange)
            Case 2
                set_controls(controller.Layout_GRBL, controller.Inputpins_GRBL, strs, userchange)
            Case 3
                set_controls(controller.Layout_GRBL_PWM, controller.Inputpins_GRBL, strs, userchange)
            Case 4
                set_controls(controller.Layout_GRBL_Laser, controller.Inputpins_GRBL, strs, userchange)
            Case 5
                set_controls(controller.Layout_Ramps, controller.Inputpins_Ramps, strs, userchange)
            Case Else
                set_controls(controller.Layout_Calleza, controller.Inputpins_Calleza, strs, userchange)
        End Select

        ' For RAMPS a fixed info text replaces the overview, so the rows that set_controls
        ' collected are not shown.
        If lst_pin_layout.selected_tag_int = 5 Then
            ct_cnc_overview._document = sprache.translate("info_ramps", Nothing, True, True)
        Else
            ' The translated rows are joined with line breaks and passed as one argument to the
            ' template text.
            ct_cnc_overview._document = sprache.translate("tab_cnc_overview_tip", New List(Of String) From {String.Join(vbNewLine, strs)}, True, True)
        End If

        If userchange Then
            ' Only a user's pick warns, and only for tags 2 and 3; loading a preset passes False
            ' and stays silent.
            If lst_pin_layout.selected_tag_int = 2 OrElse lst_pin_layout.selected_tag_int = 3 Then
                hinweisbox("msg_grbl_warning", Nothing, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends each translated layout row to the caller's strs, then labels input pin i with
    ''' inputs(i). inputs may hold at most 8 entries, since index 8 would be past the label arrays;
    ''' pins past its end keep their old labels.
    ''' </summary>
    Public Sub set_controls(layout As String(), inputs As String(), strs As List(Of String), userchange As Boolean)
        For Each Row As String In layout
            strs.Add(sprache.translate(Row, Nothing, True, True))
        Next

        For i As Integer = 0 To UBound(inputs)
            input_labels()(i).Text = sprache.translate(inputs(i), Nothing, True, True)

            If userchange Then
                ' On a user change an "NC" pin is disabled and unchecked. Any other pin is
                ' re-enabled but keeps its checked state.
                If inputs(i) = "NC" Then
                    pin_aktiv()(i).Enabled = False
                    pin_aktiv()(i).checked = False
                    pin_logik()(i).Enabled = False
                    pin_logik()(i).checked = False
                Else
                    pin_aktiv()(i).Enabled = True
                    pin_logik()(i).Enabled = True
                End If
            End If

        Next
    End Sub

#End Region

#Region "Einstellung"

    ''' <summary>
    ''' Unit cases store int_tag. Only the Calleza length and feed units call Unit_Change; the
    ''' drawing and STL units are just stored.
    ''' </summary>
    Private Sub einstellungen_Changed(e As eventinfo) Handles lst_start.changed, lst_end.changed, lst_cut_direction.changed,
                                                            lst_length_unit_drawing.changed, lst_length_unit_calleza.changed, lst_feed_unit_calleza.changed,
                                                            btn_pp_open.changed, btn_pp_save.changed, lst_length_unit_stl.changed, lst_z_zero.changed
        Select Case e.control_tag
            Case "length unit drawing"
                einheiten.length_dxf = e.int_tag
            Case "length unit stl"
                einheiten.length_stl = e.int_tag
            Case "length unit calleza"
                einheiten.length_calleza = e.int_tag
                Unit_Change()
            Case "feed unit calleza"
                einheiten.feed_calleza = e.int_tag
                Unit_Change()
            Case "cut direction"
                ' The list index becomes a Boolean and is compared with gleichlauf. Only when they
                ' differ are the connections reversed and the objects recalculated; picking the
                ' same direction again does nothing.
                If is_different(int_2_bool(e.index), gleichlauf) Then
                    objekte.anbindungen_umdrehen()
                    objekte.neuberechnen(True, True, True, False, -1)
                End If
            Case "z zero"
                ' The index becomes the Boolean flag, so the first entry gives False and the
                ' second True if int_2_bool maps 0 and 1 that way.
                nullpunkt_maschinentisch = int_2_bool(e.index)
            Case "start"
                startstrategie = e.int_tag
            Case "end"
                endstrategie = e.int_tag
            Case "open"
                ' The postprocessor is opened or saved only if its dialog reports success.
                If openfiledialog(filter.pp, dir_postprocessors) Then pp.open(dlg_file_open.FileName)
            Case "save"
                If savefiledialog(filter.pp, dir_postprocessors, "", "") Then pp.save(dlg_file_save.FileName)
        End Select
    End Sub

    ''' <summary>
    ''' Controller units, postprocessor presets and Z scaling; "z invert" and "scale z" keep each
    ''' other in step.
    ''' </summary>
    Sub programmeinstellungen_Changed(info As eventinfo) Handles lst_feed_unit_controller.changed, lst_length_unit_controller.changed, lst_presets.changed, chk_z_invert.Changed, ud_scale_z.changed
        Select Case info.control_tag
            Case "presets"
                pp.preset(info.text, info.str_tag)
            Case "length unit controller"
                einheiten.length_cnc = info.int_tag
            Case "feed unit controller"
                einheiten.feed_cnc = info.int_tag
            Case "z invert"
                ' Checking negates the magnitude, unchecking makes it positive: 2.5 becomes -2.5
                ' and back. A negative value typed in checks the box.
                If chk_z_invert.checked Then
                    ud_scale_z.value = -Math.Abs(ud_scale_z.value)
                Else
                    ud_scale_z.value = Math.Abs(ud_scale_z.value)
                End If
            Case "scale z"
                chk_z_invert.checked = ud_scale_z.value < 0
        End Select
    End Sub


    ''' <summary>
    ''' Refills the four language lists, on the main form and on dialog_preset. Interface lists
    ''' include user translations; base lists hold only de and en. Then the other texts are
    ''' translated.
    ''' </summary>
    Sub translate()
        list_languages(lst_language, False, sprache.code, True)
        list_languages(lst_baselanguage, False, basissprachcode, False)

        list_languages(dialog_preset.lst_language, False, sprache.code, True)
        list_languages(dialog_preset.lst_baselanguage, False, basissprachcode, False)

        Translation_Events.Translate()
    End Sub


    ''' <summary>
    ''' Scans every culture and returns the DisplayName of the first whose two-letter code matches,
    ''' or "" when none does. Each call walks the whole culture list.
    ''' </summary>
    Function lng_name(code As String) As String
        For Each cul As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
            If cul.TwoLetterISOLanguageName = code Then Return cul.DisplayName
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Clears and refills the dropdown, sorts it, then selects the entry whose tag equals code.
    ''' </summary>
    Sub list_languages(control As my_dropdown, all As Boolean, code As String, user As Boolean)
        control.clear()

        If all Then
            For Each cul As System.Globalization.CultureInfo In System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
                ' Cultures sharing a two-letter code, such as de-DE and de-AT, both give "de", so
                ' only the first one seen is added.
                If Not control.str_tag_exists(cul.TwoLetterISOLanguageName) Then
                    control.add(cul.DisplayName & " (" & cul.TwoLetterISOLanguageName & ")", Nothing, cul.TwoLetterISOLanguageName, -1, "Arial", Nothing)
                End If
            Next
        Else
            Dim base_languages As String() = {"de", "en"}           'ISO 639-1 code
            Dim user_languages As String() = {"cs", "da", "es", "fa", "fr", "it", "ja", "ko", "lt", "nl", "pl", "pt", "ro", "ru", "sk", "sr", "zh"}


            For Each lng_code As String In base_languages
                control.add(lng_name(lng_code), Nothing, lng_code, -1, "Arial", Nothing)
            Next

            If user Then
                For Each lng_code As String In user_languages
                    ' The suffix marks languages that are only partly translated.
                    control.add(lng_name(lng_code) & " (partial / user translation)", Nothing, lng_code, -1, "Arial", Nothing)
                Next
            End If

        End If
        ' Sorting happens before selecting, so the selection is found by tag and not by position.
        control.sortieren()
        control.set_str_tag(code)
    End Sub

    Private Sub language_changed(e As eventinfo) Handles lst_language.changed
        sprache_wechseln(e)
    End Sub

    Private Sub baselanguage_changed(e As eventinfo) Handles lst_baselanguage.changed
        basissprache_wechseln(e.str_tag)
    End Sub

#End Region

#Region "transformieren"
    ''' <summary>
    ''' Stores in transform_active the drawing or toolpath item nearest maus.p1. With centerandbase
    ''' it also takes the selection's center and bounding box; align passes False so the base box
    ''' from transform_start stays as the target.
    ''' </summary>
    Private Sub transform_select(Optional centerandbase As Boolean = True)
        If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then
            m_transform.transform_active = dxf.select_nearest(maus.p1)
            If centerandbase Then
                m_transform.transform_center = dxf.selektionsmitte()
                m_transform.transform_base = dxf.get_bereich()
            End If
        End If
        If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then
            m_transform.transform_active = objekte.select_nearest(maus.p1, True, True)
            If centerandbase Then
                m_transform.transform_center = objekte.get_selektionsmitte()
                m_transform.transform_base = objekte.get_bereich(True)
            End If
        End If
    End Sub

    Private Sub transform_start()
        Dim transform_id_old As String = m_transform.transform_id
        transform_select(True)
        ' When the selection gives another transform_id, the dialog values go back to 0, 0, 0,
        ' 100, -1, -1.
        If transform_id_old <> m_transform.transform_id Then m_dialog_transforms.set_transformvalues(0, 0, 0, 100, -1, -1)
        ' With shift held the selection only grows. Without shift, and in tile mode always, the
        ' action is applied at once.
        If Not shiftkey() OrElse arbeitsmodus = am.transform_tile Then transform_confirm()
        neuzeichnen(e_paintoptionen.normal, True)
    End Sub

    Sub transform_confirm()
        Select Case arbeitsmodus
            Case am.transform_flip_h
                If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then dxf.mirror_selected(1, -1)
                If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then objekte.mirror_selected(1, -1)
            Case am.transform_flip_v
                If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then dxf.mirror_selected(-1, 1)
                If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then objekte.mirror_selected(-1, 1)
            Case am.transform_tile
                ' Unless an area was selected or shift is held, tile mode is started again.
                If m_transform.transform_id = "Item -1" AndAlso Not shiftkey() Then arbeitsmodusstarten(am.transform_tile)
                ' The copies shown so far give way to the new ones (Enter tiles again before it keeps them).
                objekte.delete_temporary()
                If objekte.count_selected > 0 Then
                    ' Spacing is the selection size plus three tool diameters: a 40-wide selection
                    ' with a 6 tool diameter gives 58.
                    dialog_transforms.ud_transform_x.value = objekte.get_bereich(True).Delta.x + tools.g(e_tp.diameter, "") * 3
                    dialog_transforms.ud_transform_y.value = objekte.get_bereich(True).Delta.y + tools.g(e_tp.diameter, "") * 3

                    objekte.tile_selected(dialog_transforms.ud_transform_copy_x.value, dialog_transforms.ud_transform_copy_y.value, dialog_transforms.ud_transform_x.value, dialog_transforms.ud_transform_y.value)
                End If
            Case am.transform_stamp
                ' Stamping needs a selection in the current mode; step 1 then waits for a point
                ' that the point collector gathers automatically.
                If (m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing AndAlso dxf.count_selected > 0) OrElse (m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath AndAlso objekte.count_selected > 0) Then
                    arbeitsschritt = 1
                    punktsammler.modus = pm.auto
                End If
            Case am.transform_align
                If (m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing AndAlso dxf.count_selected > 0) OrElse (m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath AndAlso objekte.count_selected > 0) Then
                    ' Selected toolpaths become temporary, the drawing is deselected, and step 1
                    ' waits for the align click.
                    objekte.selected_2_temporary()
                    dxf.deselect_all()
                    arbeitsschritt = 1
                End If
        End Select
    End Sub

    Private Sub align()
        Dim boundbox As New minmax     'wird angepasst, je nach Organisation, an die Startposition verchoben
        Dim shift As punktstruktur

        transform_select(False)     'berechnen, welche Teile bearbeitet werden sollen (nach Hover-detection)

        ' Holding shift skips the whole alignment.
        If Not shiftkey() Then                        'wenn shift nicht gedrückt gehalten wird

            'begrenzung für gesamtauswahl berechnen
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then     'wenn zeichnung
                For i As Integer = 0 To dxf.z_lines - 1
                    If dxf.lines(i).markiert Then
                        boundbox.check(dxf.lines(i))
                    End If
                Next
            End If
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then       'wenn Toolpath
                ' Toolpath items are measured by their original geometry.
                For Each itm As c_item In objekte.get_selected
                    boundbox.check(itm.original)
                Next
            End If

            'verschiebelänge berechnen
            Select Case Modusvariablen.modus_align
                ' The first letter picks the x edge (l = min, m = center, r = max) and the second
                ' the y edge (o = max, m = center, u = min). A middle letter, except in mm, leaves
                ' that axis at its default of 0. For example, base min.x 10 and selection min.x 25
                ' give shift.x -15.
                Case e_alignmodus.lo
                    shift.x = m_transform.transform_base.min.x - boundbox.min.x
                    shift.y = m_transform.transform_base.max.y - boundbox.max.y
                Case e_alignmodus.mo
                    shift.y = m_transform.transform_base.max.y - boundbox.max.y
                Case e_alignmodus.ro
                    shift.x = m_transform.transform_base.max.x - boundbox.max.x
                    shift.y = m_transform.transform_base.max.y - boundbox.max.y
                Case e_alignmodus.lm
                    shift.x = m_transform.transform_base.min.x - boundbox.min.x
                Case e_alignmodus.mm
                    shift.x = m_transform.transform_base.mitte.x - boundbox.mitte.x
                    shift.y = m_transform.transform_base.mitte.y - boundbox.mitte.y
                Case e_alignmodus.rm
                    shift.x = m_transform.transform_base.max.x - boundbox.max.x
                Case e_alignmodus.lu
                    shift.x = m_transform.transform_base.min.x - boundbox.min.x
                    shift.y = m_transform.transform_base.min.y - boundbox.min.y
                Case e_alignmodus.mu
                    shift.y = m_transform.transform_base.min.y - boundbox.min.y
                Case e_alignmodus.ru
                    shift.x = m_transform.transform_base.max.x - boundbox.max.x
                    shift.y = m_transform.transform_base.min.y - boundbox.min.y
            End Select

            'ausrichten
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then
                Dim ellipsen As New List(Of Integer)                'es soll nur ein mittelpunkt einer ellipse geshiftet werden
                For i As Integer = 0 To dxf.z_lines - 1
                    If dxf.lines(i).markiert Then
                        linie_shift_me_xy(dxf.lines(i), shift)
                        ' Several lines can share one ellipse, and its center is moved only the
                        ' first time it is met.
                        If dxf.lines(i).ellipse > -1 AndAlso Not ellipsen.IndexOf(dxf.lines(i).ellipse) > -1 Then
                            ellipsen.Add(dxf.lines(i).ellipse)
                            punkt_plus_me_xy(dxf.ellipsen(dxf.lines(i).ellipse).p, shift)
                        End If
                    End If
                Next
                dxf.deselect_all()
            End If
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then                   'Toolpath
                objekte.shift_selected(shift.x, shift.y)
                objekte.unselect_all()
            End If


            neuzeichnen(e_paintoptionen.normal, True)
        End If
    End Sub


    ''' <summary>
    ''' The previous temporary copies are always removed first, so a preview never piles up.
    ''' </summary>
    Private Sub stamp(temporary As Boolean)
        objekte.delete_temporary()

        If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then       'Toolpath
            ' Toolpaths can be stamped as a temporary preview. A drawing is stamped only when the
            ' stamp is final.
            objekte.stamp(punktsammler.punkt, temporary)
        End If

        If (m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing) AndAlso Not temporary Then
            dxf.stamp(punktsammler.punkt)
        End If

        neuzeichnen(e_paintoptionen.normal, True)
    End Sub


    ''' <summary>
    ''' Moves the selection by the mouse delta and adds that delta to the dialog's x and y. Setting
    ''' p1 to p2 makes the next delta relative, so two moves of dx 3 add 6.
    ''' </summary>
    Private Sub transform_shift()
        If Not shiftkey() Then
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then dxf.shift_selected(maus.dx, maus.dy)
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then objekte.shift_selected(maus.dx, maus.dy)
            dialog_transforms.ud_transform_x.value += maus.dx
            dialog_transforms.ud_transform_y.value += maus.dy
            maus.p1 = maus.p2
        End If
    End Sub


    ''' <summary>
    ''' The angle is the change in direction from the center to the mouse. For example, 30 to 45
    ''' rotates by 15 while the dialog angle goes down by 15. p1 is then moved up so the next call
    ''' adds only the new turn.
    ''' </summary>
    Private Sub transform_rotate()
        If Not shiftkey() Then
            Dim winkel As Double = linienwinkel(m_transform.transform_center, maus.p2) - linienwinkel(m_transform.transform_center, maus.p1)
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then dxf.rotate_selected(winkel)
            If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then objekte.rotate_selected(winkel)
            dialog_transforms.ud_transform_angle.value -= winkel
            maus.p1 = maus.p2
            neuzeichnen(e_paintoptionen.normal, True)
        End If
    End Sub

    Private Sub select_area()
        ' The second argument is True when shift is not held.
        If m_transform.modus_selektion = m_transform.e_selektionsmodus.toolpath Then objekte.select_area(maus, Not shiftkey())
        If m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then dxf.select_area(maus, Not shiftkey())
        ' The id follows the toolpath selection count: "Area" when anything is selected, otherwise
        ' "Item -1", which transform_confirm checks in tile mode.
        If objekte.count_selected > 0 Then m_transform.transform_id = "Area" Else m_transform.transform_id = "Item -1"
        If arbeitsmodus = am.transform_tile Then transform_confirm()
    End Sub
#End Region

End Class
