' Switches the main window between its program modes and keeps the menus, toolbar buttons and
' dialogs in step with the chosen mode and work mode. It also opens and saves files, fits and
' zooms the drawing view, and routes mouse events on Anzeige to the per-button move, down and up
' handlers. modus_start hides everything, then shows what one mode needs and calls
' update_steuerelemente, which lays out the buttons again from andockposition on every change. The
' button handlers read each button's control_tag as an enum member name, store it in a mode field
' and call update_steuerelemente or arbeitsmodusstarten. Zoom and pan are kept in scr.zoom and
' scr.scroll, which anzeige_skalieren sets, the zoomen overloads scale, and the mouse-up handler
' adds any pending pan to.
Partial Public Class mainwindow
    Inherits Form

    Sub modus_start(ByVal mode As progmode)
        ' Every mode-dependent menu item is hidden first, so each branch below only has to turn on
        ' what its mode needs.
        For Each button As my_MenuItem In New List(Of my_MenuItem) From {mnu_update, mnu_insert, mnu_save_project, mnu_save_project_as, mnu_save_cnc, mnu_machine, mnu_machine_return, mnu_edit, mnu_zoom_in, mnu_zoom_out, mnu_grid, mnu_work_area, mnu_layer_list, mnu_auto}
            button.Visible = False
        Next
        close_dialogs()

        ' The work mode is set to none before the new mode is stored, so no tool from the old mode
        ' stays active; DXF, STL_ZERO and STL_MASK then start their own work mode.
        arbeitsmodusstarten(am.none)

        m_modus.modus = mode
        If m_modus.modus = progmode.CNC Then
            ' The menu_update arguments are saveable, zoomable, progable, machinable and rest;
            ' CNC, for example, shows only the zoom items and, with an enabled controller, the
            ' machine item.
            menu_update(False, True, False, False, False)
            dialog_controller.anzeigen(Me)
            ' The return-to-machine item is only offered in CNC mode, and only when return_project
            ' is set.
            If was_true(return_project) Then
                mnu_machine_return.Visible = True
            End If
        ElseIf m_modus.modus = progmode.DXF Then
            arbeitsmodusstarten(am.selektieren)
            menu_update(True, True, True, True, True)
        ElseIf m_modus.modus = progmode.PIC Then
            menu_update(False, True, True, False, False)
            dialog_halftoner.init_me()
            dialog_halftoner.anzeigen(Me)
        ElseIf m_modus.modus = progmode.SIM Then
            menu_update(False, True, False, False, False)
        ElseIf m_modus.modus = progmode.STL_PREVIEW Then
            menu_update(True, False, False, False, False)
            dialog_3d_preview.init_me()
            dialog_3d_preview.anzeigen(Me)
        ElseIf m_modus.modus = progmode.STL_FREI Then
            menu_update(True, False, True, False, False)
            dialog_3d_frei.init_me()
            dialog_3d_frei.anzeigen(Me)
        ElseIf m_modus.modus = progmode.STL_BLOCK Then
            menu_update(True, False, True, False, False)
            dialog_3d_block.init_me()
            dialog_3d_block.anzeigen(Me)
        ElseIf m_modus.modus = progmode.STL_ZERO Then
            arbeitsmodusstarten(am.zero)
            menu_update(False, True, False, False, False)
            ' Both STL_ZERO and STL_MASK pass rest as False, which hides the grid item, so it is
            ' shown again after the menu_update call.
            mnu_grid.Visible = True
        ElseIf m_modus.modus = progmode.STL_MASK Then
            arbeitsmodusstarten(am.stl_select_area)
            menu_update(False, True, False, False, False)
            mnu_grid.Visible = True
        End If

        ' The fit and the buttons are set up last so they use the mode stored in m_modus.modus.
        anzeige_skalieren()
        update_steuerelemente()
    End Sub
    Sub menu_update(ByVal saveable As Boolean, ByVal zoomable As Boolean, ByVal progable As Boolean, ByVal machinable As Boolean, Optional ByVal rest As Boolean = False)
        mnu_save_project.Visible = saveable
        mnu_save_project_as.Visible = saveable
        mnu_zoom_in.Visible = zoomable
        mnu_zoom_out.Visible = zoomable
        mnu_save_cnc.Visible = progable
        ' With a disabled controller mnu_machine is not changed, so after modus_start it stays
        ' hidden in every mode.
        If controller.enabled Then
            mnu_machine.Visible = machinable
        End If
        ' The rest flag switches the whole editing group of menu items at once; only DXF mode
        ' passes True.
        mnu_update.Visible = rest
        mnu_insert.Visible = rest
        mnu_edit.Visible = rest
        mnu_grid.Visible = rest
        mnu_work_area.Visible = rest
        mnu_layer_list.Visible = rest
        mnu_auto.Visible = rest

    End Sub

    Sub update_steuerelemente()

        Dim buttons_fraesen As New List(Of my_button) From {btn_group_select, btn_outside, btn_inside, btn_engraving, btn_carve, _
                                                    btn_group_drill, btn_text, btn_zero, btn_preview}


        Dim buttons_transforms As New List(Of my_button) From {btn_select, btn_transform_move, btn_transform_rotate, btn_transform_flip_h, _
                                                        btn_transform_flip_v, btn_transform_scale, btn_transform_align, btn_transform_tile, btn_transform_stamp}

        Dim buttons_bohren_gruppe As New List(Of my_button) From {btn_drill, btn_circular_pocket, btn_thread, btn_code}

        Dim buttons_selektion As New List(Of my_button) From {btn_toolpath, btn_drawing}

        Dim buttons_gravur As New List(Of my_button) From {btn_direct, btn_left, btn_right}

        Dim buttons_text As New List(Of my_button) From {btn_rectangular, btn_shape}

        Dim buttons_erzeugung As New List(Of my_button) From {btn_auto, btn_manual, btn_complete}

        Dim buttons_punktsammler As New List(Of my_button) From {btn_point_auto, btn_point_intersection, btn_point_find_center}

        Dim buttons_align As New List(Of my_button) From {btn_align_lo, btn_align_mo, btn_align_ro, btn_align_lm, btn_align_mm, btn_align_rm, btn_align_lu, btn_align_mu, btn_align_ru}

        Dim buttons_stl As New List(Of my_button) From {btn_select, btn_stl_select_area, btn_stl_deselect_area, btn_stl_zero, btn_stl_ok}

        ' ges_buttons joins every group with the STL buttons so that the loop below can hide them
        ' all before anything is shown again.
        Dim ges_fraesbuttons As New List(Of my_button)
        ges_fraesbuttons.AddRange(buttons_fraesen)
        ges_fraesbuttons.AddRange(buttons_transforms)
        ges_fraesbuttons.AddRange(buttons_bohren_gruppe)
        ges_fraesbuttons.AddRange(buttons_selektion)
        ges_fraesbuttons.AddRange(buttons_gravur)
        ges_fraesbuttons.AddRange(buttons_text)
        ges_fraesbuttons.AddRange(buttons_erzeugung)
        ges_fraesbuttons.AddRange(buttons_erzeugung)
        ges_fraesbuttons.AddRange(buttons_punktsammler)
        ges_fraesbuttons.AddRange(buttons_align)

        Dim ges_buttons As New List(Of my_button)
        ges_buttons.AddRange(ges_fraesbuttons)
        ges_buttons.AddRange(buttons_stl)

        For Each button In ges_buttons
            button.Visible = False
        Next

        ' In text_border mode all buttons stay hidden and nothing is laid out again.
        If arbeitsmodus <> am.text_border Then


            ' andockposition is reset to the default point so the layout of the groups below
            ' starts from the same place each time.
            andockposition = punkt_create()

            Select Case m_modus.modus
                Case progmode.DXF
                    For Each button In buttons_fraesen
                        With button
                            .pos()
                            .Visible = True
                        End With
                    Next
                    ' Positions are set for the whole group first, then each button gets the
                    ' current work mode through upd.
                    For Each button In buttons_fraesen
                        button.upd(arbeitsmodus)
                    Next

                    Select Case arbeitsmodus
                        ' Outside, inside, engraving and carve have no sub-group, so none is
                        ' opened next to the main buttons.
                        Case am.outside
                        Case am.inside
                        Case am.engraving
                        Case am.carve
                        Case am.selektieren, am.transform_move, am.transform_rotate, am.transform_flip_h, am.transform_flip_v, am.transform_scale, am.transform_align, am.transform_tile, am.transform_stamp
                            ' Any selection or transform work mode opens the transform group
                            ' beside the group-select button.
                            show_gruppe(btn_group_select, buttons_transforms)
                        Case am.drill, am.circular_pocket, am.thread, am.code
                            show_gruppe(btn_group_drill, buttons_bohren_gruppe)
                    End Select


                ' In STL_MASK mode only the STL buttons are shown; other modes show no mode group
                ' here.
                Case progmode.STL_MASK
                    For Each button In buttons_stl
                        button.pos()
                    Next
                    For Each button As my_button In buttons_stl
                        button.upd(arbeitsmodus)
                        button.Visible = True
                    Next
            End Select


            If arbeitsmodus = am.transform_tile Then
                ' In tile mode the selection buttons get the none state, which arrange_and_update
                ' treats as a reason not to position them.
                arrange_and_update(buttons_selektion, m_transform.e_selektionsmodus.none)
            Else
                arrange_and_update(buttons_selektion, modus_selektion)
            End If
            arrange_alignbuttons(buttons_align, modus_align)
            arrange_and_update(buttons_gravur, modus_gravur)
            arrange_and_update(buttons_text, modus_text)
            arrange_and_update(buttons_erzeugung, modus_objekte)

            arrange_and_update(buttons_punktsammler, punktsammler.modus)

            ' The transforms dialog is shown only for move, rotate, scale and tile; flip, align
            ' and stamp hide it.
            If arbeitsmodus = am.transform_move OrElse arbeitsmodus = am.transform_rotate OrElse arbeitsmodus = am.transform_scale OrElse arbeitsmodus = am.transform_tile Then
                dialog_transforms.anzeigen()
            Else
                dialog_transforms.Hide()
            End If
            ' Thread mode makes the thread chosen in its dialog.
            If arbeitsmodus = am.thread Then
                dialog_threads.anzeigen(Me)
            Else
                dialog_threads.Hide()
            End If

            ' This overrides the earlier hiding and positioning: complete is visible only for
            ' engraving, carve or text while objects are made manually.
            btn_complete.Visible = ((arbeitsmodus = am.engraving OrElse arbeitsmodus = am.carve _
                                     OrElse arbeitsmodus = am.text) _
                                    AndAlso modus_objekte = e_objektmodus.manual)

            ' Focus returns to the drawing view so it gets keyboard input after a button click.
            Anzeige.Focus()
        End If


    End Sub

    ''' <summary>
    ''' The status is checked by its enum member name, so every enum passed in needs a member named
    ''' none for the group to stay unplaced.
    ''' </summary>
    Private Sub arrange_and_update(ByVal buttons As List(Of my_button), ByVal status As [Enum])

        ' A group in the none state is not positioned, but upd below still runs on each button, so
        ' the buttons always get the current status.
        If status.ToString <> "none" Then
            For Each button In buttons
                button.pos()
            Next
        End If

        For Each button As my_button In buttons
            button.upd(status)
        Next


    End Sub

    ''' <summary>
    ''' Lays out the nine align buttons as a 3 by 3 grid; buttons(i1 * 3 + i2) is row i1 of column
    ''' i2, so column 0 takes indices 0, 3, 6 (lo, lm, lu) and column 1 takes 1, 4, 7 (mo, mm, mu).
    ''' </summary>
    Private Sub arrange_alignbuttons(ByVal buttons As List(Of my_button), ByVal status As [Enum])

        ' The starting y is saved so each column starts at the same height.
        Dim y As Double = andockposition.y

        If status.ToString <> "none" Then
            For i2 = 0 To 2
                For i1 = 0 To 2
                    buttons(i1 * 3 + i2).pos()
                Next
                ' After each column, y goes back to the saved value and x moves 64 to the right,
                ' giving three columns 64 apart.
                andockposition.y = y
                andockposition.x += 64
            Next
        End If

        For Each button As my_button In buttons
            button.upd(status)
        Next

    End Sub

    ''' <summary>
    ''' Places a group to the right of its base button, centred on its height; for a 48 by 48 button
    ''' at (10, 100) the group starts at (63, 124).
    ''' </summary>
    Private Sub show_gruppe(ByVal basis As my_button, ByVal gruppe As List(Of my_button))
        andockposition = punkt_create(basis.Location.X + basis.Width + 5, basis.Location.Y + basis.Height / 2, 0)
        For Each button In gruppe
            button.pos()
        Next
        For Each button As my_button In gruppe
            button.upd(arbeitsmodus)
            button.Visible = True
        Next
    End Sub

    ''' <summary>
    ''' control_tag must match an am member name exactly, or Enum.Parse throws; the work mode only
    ''' changes when check_zeichnung returns True.
    ''' </summary>
    Private Sub arbeitsmodusbuttons(ByVal info As eventinfo) Handles btn_outside.changed, btn_inside.changed, btn_code.changed, btn_carve.changed, btn_engraving.changed, btn_text.changed, btn_circular_pocket.changed, btn_drill.changed, btn_thread.changed, btn_select.changed, btn_transform_flip_h.changed, btn_transform_flip_v.changed, btn_transform_move.changed, btn_transform_rotate.changed, btn_transform_scale.changed, btn_transform_align.changed, btn_group_drill.changed, btn_group_select.changed, btn_transform_tile.changed, btn_zero.changed, btn_transform_stamp.changed, btn_stl_select_area.changed, btn_stl_deselect_area.changed, btn_stl_zero.changed
        If check_zeichnung() Then arbeitsmodusstarten(CType([Enum].Parse(GetType(am), info.control_tag), am))
    End Sub

    Private Sub preview(ByVal info As eventinfo) Handles btn_preview.changed
        programmieren(True)
    End Sub

    ''' <summary>
    ''' The chosen engraving side is stored, then the buttons are laid out again to show it.
    ''' </summary>
    Private Sub gravurmodusbuttons(ByVal info As eventinfo) Handles btn_direct.changed, btn_right.changed, btn_left.changed
        modus_gravur = CType([Enum].Parse(GetType(e_gravurmodus), info.control_tag), e_gravurmodus)
        update_steuerelemente()
    End Sub

    ''' <summary>
    ''' Choosing an align position starts align work mode at once, which redraws the buttons too.
    ''' </summary>
    Private Sub alignmodusbuttons(ByVal info As eventinfo) Handles btn_align_mu.changed, btn_align_lm.changed, btn_align_lu.changed, btn_align_mo.changed, btn_align_rm.changed, btn_align_lo.changed, btn_align_ru.changed, btn_align_mm.changed, btn_align_ro.changed
        modus_align = CType([Enum].Parse(GetType(e_alignmodus), info.control_tag), e_alignmodus)
        arbeitsmodusstarten(am.transform_align)
    End Sub

    Private Sub textmodusbuttons(ByVal info As eventinfo) Handles btn_rectangular.changed, btn_shape.changed
        modus_text = CType([Enum].Parse(GetType(e_textmodus), info.control_tag), e_textmodus)
        ' The text mode decides how objects are made: rectangular uses no object mode, automatic
        ' point collection and no contour type; shape uses automatic objects, no point collection
        ' and engraving contours.
        If info.control_tag = "rectangular" Then
            modus_objekte = e_objektmodus.none
            punktsammler.modus = pm.auto
            konturtyp = kt.none
        End If
        If info.control_tag = "shape" Then
            modus_objekte = e_objektmodus.auto
            punktsammler.modus = pm.none
            konturtyp = kt.engraving
        End If
        ' Erzeugungsmodus is derived again from modus_objekte so the two never disagree after a
        ' text mode change.
        Erzeugungsmodus = erzeugungsmodus_von(modus_objekte)
        update_steuerelemente()
    End Sub

    Private Sub erzeugungsmodusbuttons(ByVal info As eventinfo) Handles btn_manual.changed, btn_auto.changed
        ' The point collector is reset before the mode changes so that points gathered in the old
        ' mode are dropped.
        punktsammler.am_reset()
        modus_objekte = CType([Enum].Parse(GetType(e_objektmodus), info.control_tag), e_objektmodus)
        Erzeugungsmodus = erzeugungsmodus_von(modus_objekte)
        ' Manual object creation needs points, so the point collector is set to automatic.
        If info.control_tag = "manual" Then
            punktsammler.modus = pm.auto
        End If

        update_steuerelemente()
        neuzeichnen(e_paintoptionen.normal)
    End Sub

    Private Sub punktsammelmodusbuttons(ByVal info As eventinfo) Handles btn_point_auto.changed, btn_point_intersection.changed, btn_point_find_center.changed
        ' Collected points are dropped before the collection method changes.
        punktsammler.am_reset()
        punktsammler.modus = CType([Enum].Parse(GetType(pm), info.control_tag), pm)
        update_steuerelemente()
    End Sub

    ''' <summary>
    ''' An object needs at least two collected points; outside and inside contours need at least
    ''' three, so with two points an engraving is made but an outside contour is not.
    ''' </summary>
    Private Sub btn_fertigstellen_changed(ByVal info As eventinfo) Handles btn_complete.changed
        If tk.count >= 2 Then
            If Not ((arbeitsmodus = am.outside OrElse arbeitsmodus = am.inside) AndAlso tk.count <= 2) Then
                objekte.new_fräsobjekt(konturtyp)
            End If
        End If
    End Sub

    Private Sub selektionsmodusbuttons(ByVal info As eventinfo) Handles btn_drawing.changed, btn_toolpath.changed
        ' Selections in both the drawing and the toolpath objects are cleared so that nothing
        ' stays selected in the layer that stops being the selection target.
        dxf.deselect_all()
        objekte.unselect_all()
        modus_selektion = CType([Enum].Parse(GetType(m_transform.e_selektionsmodus), info.control_tag), m_transform.e_selektionsmodus)


        ' The step counter restarts in every work mode but align, where the align step is kept.
        If arbeitsmodus <> am.transform_align Then arbeitsschritt = 0
        update_steuerelemente()
    End Sub

    ''' <summary>
    ''' The chosen area becomes the STL mask and the program goes on in free STL mode; modus_start
    ''' does not replace stl, so the mask stays.
    ''' </summary>
    Private Sub stl_ok(ByVal info As eventinfo) Handles btn_stl_ok.changed
        stl.arbeitsbereich = e_stl_bereich.mask
        modus_start(progmode.STL_FREI)
    End Sub

    Sub set_einstellungen()
        ' Loads the stored settings into the controls of the main window and the postprocessor
        ' dialog.
        ud_clearance_plane.value = sicherheitshöhe()

        lst_length_unit_drawing.set_int_tag(einheiten.length_dxf)
        lst_length_unit_stl.set_int_tag(einheiten.length_stl)
        lst_length_unit_calleza.set_int_tag(einheiten.length_calleza)
        ' The controller units go into both the main list and the postprocessor dialog list, so
        ' both show the same value.
        lst_length_unit_controller.set_int_tag(einheiten.length_cnc)
        dialog_postprocessor.lst_length_unit_controller.set_int_tag(einheiten.length_cnc)

        lst_feed_unit_calleza.set_int_tag(einheiten.feed_calleza)
        lst_feed_unit_controller.set_int_tag(einheiten.feed_cnc)
        dialog_postprocessor.lst_feed_unit_controller.set_int_tag(einheiten.feed_cnc)

        lst_start.set_int_tag(modul_einstellungen.startstrategie)
        lst_end.set_int_tag(modul_einstellungen.endstrategie)

        ' iftrue maps the flags to list indices: True selects entry 1 and False entry 0.
        lst_cut_direction.set_index(iftrue(gleichlauf, 1, 0))
        lst_z_zero.set_index(iftrue(nullpunkt_maschinentisch, 1, 0))

        lst_presets.Text = modul_einstellungen.steuerung
    End Sub

    Sub open_file(ByVal dateiname As String, Optional ByVal insert As Boolean = False, Optional ByVal update As Boolean = False)
        last_open_file = dateiname

        ' Input is blocked while loading; freigeben at the end unblocks it, so a return between
        ' these two calls would leave the window blocked.
        blockieren()

        projekt_is_saved = False
        projekt_namensvorschlag = filename(dateiname)

        ' In free STL mode the current STL is kept, so a drawing can be opened next to it; an .stl
        ' file still makes a new one below.
        If m_modus.modus <> progmode.STL_FREI Then stl = New c_stl
        halftoner = Nothing
        controller.nc_reset()

        ' A plain open replaces both drawing and objects; insert alone keeps both; update, with or
        ' without insert, replaces the drawing but keeps the objects.
        If Not insert OrElse update Then
            dxf = New c_dxf
        End If


        If Not insert AndAlso Not update Then
            objekte = New c_fraesobjekte
        End If

        ' The extension is compared in lower case with EN_US culture, so "DXF" and "dxf" take the
        ' same branch.
        Select Case str_von(dateiname, ".", False).ToLower(EN_US)
            Case "dxf"
                ' Not insert is passed on, so these imports can tell a fresh open from adding to
                ' the current drawing.
                dxf.import(dateiname, Not insert)
            Case "plt"
                dxf.hpgl_import(dateiname, Not insert)
            Case "svg"
                dxf.svg_import(dateiname, Not insert)
            Case "e8"
                projektdatei_öffnen(dateiname, insert)
            Case "stl"
                ' A 2D-only controller gets a notice here, but the import goes on anyway.
                If pp.steuerung_2d Then hinweisbox("msg_function_not_supported", strlist(modul_einstellungen.steuerung), True)
                stl = New c_stl
                stl.import(dateiname)
            Case "nc"
                controller.open(dateiname)
            Case "jpg", "png", "gif"
                If pp.steuerung_2d Then hinweisbox("msg_function_not_supported", strlist(modul_einstellungen.steuerung), True)
                halftoner = New c_halftoner(dateiname)
                modus_start(progmode.PIC)

            Case Else
                hinweisbox("msg_unsupported_file_format", Nothing, True)

        End Select

        ' After any open, the first tool is selected and the view is fitted to the new content.
        tools.select_index(0)
        anzeige_skalieren()
        freigeben()

        ' Backslashes become slashes before GetFileName, so only the file name appears in the
        ' title whichever separator the path uses.
        Me.Text = "Calleza Version " & Format(c_build, "0.000") & " " & System.IO.Path.GetFileName(dateiname.Replace("\", "/"))
    End Sub

    Sub save()
        ' The project is written directly only if it was saved before under a name that is not the
        ' current-project file; otherwise the user picks a name.
        If projekt_is_saved AndAlso projekt_aktuellerdateiname <> cd.f_current_project Then
            projektdatei_speichern(projekt_aktuellerdateiname)
        Else
            save_as()
        End If
    End Sub

    Sub save_as()
        ' Nothing is saved if the dialog is cancelled.
        If savefiledialog(dateidialoge.filter.e8, dir_projects, projekt_namensvorschlag) Then
            projektdatei_speichern(dlg_file_save.FileName)
        End If
    End Sub

    Sub anzeige_scale(ByVal bereich As minmax, ByVal zoom As Double)
        ' The zoom makes the area fit the view: at 600 by 800 pixels, an area 100 wide and 200
        ' high and factor 0.75 gives height ratio 2.25 and width ratio 6, and both go to smaller.
        scr.zoom = smaller(Anzeige.Height / bereich.Delta.y * zoom, Anzeige.Width / bereich.Delta.x * zoom)
        ' Scroll is the area centre times the zoom, with y negated, so the centre of the area sits
        ' in the middle of the view.
        scr.scroll = punkt_create(bereich.mitte.x * scr.zoom, -bereich.mitte.y * scr.zoom)
    End Sub

    Sub anzeige_skalieren()
        Select Case m_modus.modus
            Case progmode.DXF, progmode.STL_ZERO, progmode.STL_MASK
                anzeige_scale(dxf.get_dxf_bereich, 0.75)
            Case progmode.SIM
                anzeige_scale(cnc.sim_area, 0.75)
            Case progmode.CNC
                anzeige_scale(controller.bereich, 0.95)
            Case progmode.PIC
                ' Picture mode fits the halftone size from the dialog instead of a drawing area,
                ' using the same 0.75 margin.
                scr.zoom = smaller((Anzeige.Height) / dialog_halftoner.ud_ht_width.value * 0.75, (Anzeige.Width) / dialog_halftoner.ud_ht_length.value * 0.75)
                scr.scroll = punkt_create(scr.center.x * 0.8, -scr.center.y * 0.8)
            Case progmode.STL_PREVIEW, progmode.STL_BLOCK, progmode.STL_FREI
                ' The STL preview modes use a fixed zoom of 1 with no scroll.
                scr.zoom = 1
                scr.scroll = punkt_create()

        End Select

        ' The zoom is kept between 0.01 and 10000 whatever the fit gave, for example for an area
        ' with no size.
        limit_me(scr.zoom, 0.01, 100 ^ 2)
        neuzeichnen(e_paintoptionen.normal, False)
    End Sub

    ''' <summary>
    ''' Zooms around the mouse: the point under the cursor is read before and after the zoom change,
    ''' and scroll moves by the screen distance between the two readings, so that point stays under
    ''' the cursor.
    ''' </summary>
    Sub zoomen(ByVal faktor As Double, ByVal x As Integer, ByVal y As Integer)
        Dim mausx As Double = screen2x(x - 1)
        Dim mausy As Double = screen2y(y - Tabs.Location.Y - 24)

        ' Mouse-wheel zoom may go as low as 0.001, below the 0.01 floor used when fitting.
        scr.zoom = limit(scr.zoom * faktor, 0.001, 100 ^ 2)
        scr.scroll.x += bildschirmabstand(mausx - screen2x(x - 1))
        scr.scroll.y -= bildschirmabstand(mausy - screen2y(y - Tabs.Location.Y - 24))

        complete_simrepaint()

        neuzeichnen(e_paintoptionen.schnell)
    End Sub
    Sub zoomen(ByVal faktor As Double)
        scr.zoom *= faktor
        ' Scroll is scaled by the same factor as zoom; since scroll is a centre point times the
        ' zoom, the same point stays in the middle of the view.
        scr.scroll = punkt_multiply_xyzr(scr.scroll, faktor)

        complete_simrepaint()
        neuzeichnen()
    End Sub
    Sub locationchange()
        ' The view centre is worked out again from the new size, even while updating.
        scr.center = punkt_create(Anzeige.Width / 2, Anzeige.Height / 2)
        ' While updating, the location change events and the simulation repaint are skipped.
        If Not updating Then
            Locationchange_Events.Locationchange()
            complete_simrepaint(False)
        End If
    End Sub

    Private Sub Anzeige_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Anzeige.MouseMove
        If updating Then Exit Sub
        If blockiert Then Exit Sub
        ' Move events that do not change the position are dropped, so the move handlers only run
        ' on real movement.
        If punkt_vergleich_xy(maus_2_punkt(e), maus.p2) Then Exit Sub

        maus.p2 = maus_2_punkt(e)

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                move_left()
            Case Windows.Forms.MouseButtons.Middle
                move_middle()
            Case Windows.Forms.MouseButtons.Right
                move_right()
            Case Else
                move_none()
        End Select
    End Sub
    Private Sub Anzeige_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Anzeige.MouseDown
        If updating Then Exit Sub
        If blockiert Then Exit Sub

        ' Both points start at the press position, so a drag begins with zero length.
        maus.p1 = maus_2_punkt(e)
        maus.p2 = maus.p1

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                down_left()
            Case Windows.Forms.MouseButtons.Middle
                down_middle()
            Case Windows.Forms.MouseButtons.Right
                down_right()

        End Select

    End Sub
    Private Sub Anzeige_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Anzeige.MouseUp
        If updating Then Exit Sub
        If blockiert Then Exit Sub


        ' In STL block mode every mouse release adds a tab at the point given by the STL preview
        ' mapping, before the normal release handling.
        If m_modus.modus = progmode.STL_BLOCK Then stl.add_tab(punkt_create(stl.preview.screen2x(e.X), stl.preview.screen2y(e.Y)))

        maus.p2 = maus_2_punkt(e)

        ' Any release ends the selection rectangle and the measuring display.
        objekte.paint_select_area = False
        scr.measure = False

        ' A non-zero tempshift means the view was panned by dragging: the shift is added to scroll
        ' and cleared, and the button release handlers are skipped for this release.
        If Not punkt_vergleich_xy(scr.tempshift, punkt_create()) Then
            punkt_plus_xy_me(scr.scroll, scr.tempshift)
            scr.tempshift = punkt_create()
            complete_simrepaint()
            neuzeichnen()
        Else
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                    up_left()
                Case Windows.Forms.MouseButtons.Middle
                    up_middle()
                Case Windows.Forms.MouseButtons.Right
                    up_right(e)
            End Select
            neuzeichnen()
            Anzeige.Focus()
        End If

    End Sub

End Class
