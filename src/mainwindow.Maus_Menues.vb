' Turns mouse presses, drags and releases on the drawing view into actions chosen by the current
' work mode (arbeitsmodus) and its step counter (arbeitsschritt). It also handles the wheel, the
' main and context menus, and the video menus. The down_, move_ and up_ handlers share the points
' maus.p1 and maus.p2. Drag handlers that apply changes step by step copy p2 into p1 after each
' step, so the next move only measures the new distance. Several modes take two steps: one press
' starts a transform or sets arbeitsschritt to 1, and a later press or release finishes it. The
' blockiert flag silences wheel zooming; blockieren sets it, and after freigeben it is cleared by
' the t_blocktimer tick.
Partial Public Class mainwindow
    Inherits System.Windows.Forms.Form

#Region "maus"

#Region "down"

    ' -- down ----------------------------------------------
    Private Sub down_left()
        ' At step 0 a left press starts a transform in each of the eight transform modes. At step
        ' 1 only align and stamp react, and the press commits the operation; stamp(False) is the
        ' committing call, while move_none calls stamp(True) for the hover preview.
        Select Case arbeitsschritt
            Case 0
                Select Case arbeitsmodus
                    Case am.transform_move, am.transform_rotate, am.transform_flip_h, am.transform_flip_v, am.transform_scale, am.transform_align, am.transform_tile, am.transform_stamp
                        transform_start()
                End Select
            Case 1
                Select Case arbeitsmodus
                    Case am.transform_align
                        align()
                    Case am.transform_stamp
                        stamp(False)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' A middle press starts a transform only in move and rotate mode; in every other mode it turns
    ''' on measuring and redraws.
    ''' </summary>
    Private Sub down_middle()
        Select Case arbeitsmodus
            Case am.transform_move, am.transform_rotate
                transform_start()
            Case Else
                scr.measure = True
                neuzeichnen(e_paintoptionen.normal, True)
        End Select
    End Sub

    ''' <summary>
    ''' A right press has no action; panning happens while dragging, in move_right.
    ''' </summary>
    Private Sub down_right()

    End Sub

#End Region


#Region "move"

    Private Sub move_left()

        ' In SIM and CNC mode a left drag turns the cnc view instead of editing, using a third of
        ' the travel. For example, a 30-unit difference in y gives 10 as the first angle. Copying
        ' p2 into p1 makes each call add only the newest step.
        If m_modus.modus = progmode.SIM OrElse m_modus.modus = progmode.CNC Then
            cnc.rotate((maus.p1.y - maus.p2.y) / 3, (maus.p1.x - maus.p2.x) / 3, 0, True)
            maus.p1 = maus.p2
        Else

            Select Case arbeitsmodus

                Case am.transform_align
                    ' nichts, nur die Maus soll sich bewegen

                Case am.selektieren
                    ' The second argument is True unless shift is held.
                    objekte.select_area(maus, Not shiftkey())

                Case am.transform_move
                    ' While a transform runs the drag shifts the selection; otherwise the same
                    ' drag falls back to area selection.
                    If m_transform.transform_active Then
                        transform_shift()
                    Else
                        select_area()
                    End If

                Case am.transform_rotate
                    If m_transform.transform_active Then
                        transform_rotate()
                    Else
                        select_area()
                    End If

                ' Flip modes never transform while dragging; a drag here only selects.
                Case am.transform_flip_h, am.transform_flip_v
                    select_area()

                Case am.transform_scale
                    If m_transform.transform_active Then
                        ' The factor is the ratio of the current to the previous distance from the
                        ' transform centre. For example, with the previous point 10 away and the
                        ' new one 12 away, the factor is 1.2. If the previous distance is 0, the
                        ' factor stays 1, which avoids a division by zero.
                        Dim altabstand As Double = abstand_2d(m_transform.transform_center, maus.p1)
                        Dim neuerabstand As Double = abstand_2d(m_transform.transform_center, maus.p2)
                        Dim faktor As Double = 1
                        If altabstand > 0 Then
                            faktor = neuerabstand / altabstand
                        End If
                        ' In drawing selection mode the dxf geometry is scaled; in any other
                        ' selection mode the objects are scaled.
                        If Not m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing Then
                            objekte.scale_selected(faktor)
                        Else
                            dxf.scale_selected(faktor)
                        End If
                        ' Because p1 moves to p2, the next factor is relative to this step.
                        ' Multiplying the dialog value keeps the running total, e.g. 1.2 then 1.1
                        ' shows 1.32.
                        maus.p1 = maus.p2
                        dialog_transforms.ud_transform_scale.value *= faktor
                    Else
                        select_area()
                    End If

                ' During an active tile or stamp transform a drag does nothing here; the stamp
                ' preview follows the cursor in move_none.
                Case am.transform_tile
                    If Not m_transform.transform_active Then
                        select_area()
                    End If

                Case am.transform_stamp
                    If Not m_transform.transform_active Then
                        select_area()
                    End If

            End Select

        End If

        ' Every left drag redraws, including the SIM/CNC view rotation.
        neuzeichnen(e_paintoptionen.normal, True)
    End Sub

    ''' <summary>
    ''' A middle drag swaps the roles of the modes: in move mode it rotates and in rotate mode it
    ''' shifts, so both operations are reachable in one mode. Other modes only redraw the overlay,
    ''' for the measuring turned on in down_middle.
    ''' </summary>
    Private Sub move_middle()

        Select Case arbeitsmodus
            Case am.transform_move
                transform_rotate()
            Case am.transform_rotate
                transform_shift()
            Case Else
                neuzeichnen(e_paintoptionen.overlay, True)
        End Select

    End Sub

    Private Sub move_right()

        ' A right drag pans, except in PIC mode and the STL preview, block and free modes. Both
        ' points are converted to screen coordinates, and their difference is added to
        ' scr.tempshift.
        If Not (m_modus.modus = progmode.PIC OrElse m_modus.modus = progmode.STL_PREVIEW OrElse m_modus.modus = progmode.STL_BLOCK OrElse m_modus.modus = progmode.STL_FREI) Then
            scr.tempshift = punkt_plus(scr.tempshift, x2screen(maus.p1.x) - x2screen(maus.p2.x), y2screen(maus.p1.y) - y2screen(maus.p2.y), 0)
            maus.p1 = maus.p2
            neuzeichnen(e_paintoptionen.normal, True)
        End If

    End Sub

    Private Sub move_none()

        ' schauen, ob etwas passieren soll, wenn keines der Maustasten gedrückt ist

        carve_mausmove() ' Darstellung aufbauen

        ' The point collector receives every hover position before the mode-specific preview runs.
        punktsammler.mausmove(maus.p2)

        Select Case arbeitsmodus
            ' In contour-drawing modes, manual mode previews the line, while auto mode asks
            ' automatik for a preview at the cursor.
            Case am.outside, am.inside, am.engraving, am.carve, am.text, am.text_border, am.stl_select_area, am.stl_deselect_area
                If modus_objekte = e_objektmodus.manual Then
                    objekte.linienvorschau()
                End If
                If modus_objekte = e_objektmodus.auto Then
                    modul_mainwindow.automatik.preview(maus.p2)
                End If
            ' The stamp preview is drawn only at step 1.
            Case am.transform_stamp
                If arbeitsschritt = 1 Then
                    stamp(True)
                End If
            ' These modes deliberately do nothing on hover.
            Case am.drill, am.circular_pocket, am.thread, am.code
        End Select

    End Sub

    ''' <summary>
    ''' Tells a click from a drag: a screen distance under 3 between press and current point counts
    ''' as unmoved. For example, 2 gives False and 3 gives True. The up_ handlers use it so that a
    ''' drag does not also fire a click action.
    ''' </summary>
    Public Function maus_bewegt() As Boolean
        If bildschirmabstand(maus.p1, maus.p2) < 3 Then
            maus_bewegt = False
        Else
            maus_bewegt = True
        End If
    End Function

#End Region

#Region "up"

    Private Sub up_left()

        ' Linksklick

        punktsammler.mausklick(maus.p2)

        ' punktsammler.mausklick runs before this Select, so punkt, gültig and zwischenschritt
        ' below already reflect this click.
        Select Case arbeitsmodus

            Case am.selektieren
                ' Only an unmoved click picks the nearest contour, since a drag has already
                ' selected by area in move_left. The property info is refreshed in both cases.
                If Not maus_bewegt() Then
                    objekte.select_nearest(maus.p1, False, False)
                End If
                dialog_properties.show_konturinfos()

            Case am.outside, am.inside, am.engraving, am.text_border, am.stl_select_area, am.stl_deselect_area
                If Not maus_bewegt() Then
                    objekte.click(maus.p1)
                End If

            Case am.carve
                ' At step 1 the release creates a new milling object whether or not the mouse
                ' moved.
                If arbeitsschritt = 1 Then
                    objekte.new_fräsobjekt(konturtyp)
                Else
                    If Not maus_bewegt() Then
                        objekte.click(maus.p1)
                    End If
                End If

            Case am.text
                ' In shape mode a click picks a contour only while the text dialog is hidden.
                ' Otherwise, once point collection is finished, the first point opens the dialog
                ' with a new text. Further clicks while the dialog is open move the current text
                ' and rebuild it from the dialog's text.
                If modus_text = e_textmodus.shape Then
                    If Not dialog_text.Visible Then
                        objekte.click(maus.p1)
                    End If
                Else
                    If Not punktsammler.zwischenschritt Then
                        If Not dialog_text.Visible Then
                            dialog_text.start(New c_text(New c_kontur(punktsammler.punkt)))
                        Else
                            aktuellertext.kontur = New c_kontur(punktsammler.punkt)
                            aktuellertext.update(dialog_text.edt_text.Text)
                        End If
                    End If
                End If

            Case am.drill, am.circular_pocket, am.code
                objekte.erzeuge_bks(konturtyp)

            Case am.thread
                ' A thread item is created only after point collection is finished and the dialog
                ' fields pass validation. Its name joins the translated label, the thread name and
                ' the count of thread items. Its tool index comes from the thread's tool guid, and
                ' its depth from the hole depth.
                If Not punktsammler.zwischenschritt Then
                    If dialog_threads.check_valid() Then
                        Dim neu As c_item = objekte.neu(New c_kontur(punktsammler.punkt), kt.thread, 0, False)
                        neu.gewinde = dialog_threads.get_fields()
                        neu.name = sprache.translate("kt_gewinde", Nothing, True, True) & " " & neu.gewinde.name & " " & objekte.konturtypenzähler(kt.thread)
                        neu.werkzeug = tools.guid2index(neu.gewinde.thread_tool)
                        neu.tiefe = neu.gewinde.hole_depth
                    End If
                End If

            Case am.island
                ' Links the most recently added item with the item nearest the click.
                objekte.add_insel(objekte.items.Count - 1, objekte.nearest_items(maus.p1, False, False, False).index)

            Case am.zero
                ' Sets the mask zero point in STL_MASK mode, and the main zero point otherwise.
                ' The snapped point is used when punktsammler.gültig is set, otherwise the raw
                ' press position. In STL_ZERO mode, placing the zero also switches to STL_FREI.
                If Not punktsammler.zwischenschritt Then
                    If m_modus.modus = progmode.STL_MASK Then
                        If punktsammler.gültig Then
                            maskennullpunkt = punktsammler.punkt
                        Else
                            maskennullpunkt = maus.p1
                        End If
                    Else
                        If punktsammler.gültig Then
                            nullpunkt = punktsammler.punkt
                        Else
                            nullpunkt = maus.p1
                        End If
                        If m_modus.modus = progmode.STL_ZERO Then
                            modus_start(progmode.STL_FREI)
                        End If
                    End If
                End If

            Case am.tab
                ' An index of -1 means no item was found. Adding a tab clears the item's start and
                ' lead-in flags, so the tab replaces them.
                Dim i As Integer = objekte.nearest_items(maus.p1, True, True, True).index
                If i > -1 AndAlso objekte.items(i).typ_anbindbar() Then
                    objekte.items(i).has_anfahrpunkt = False
                    objekte.items(i).has_startpunkt = False
                    objekte.items(i).add_anbindungen(maus.p1)
                End If

            Case am.start
                ' Existing connections are cleared first, so the item ends up with only this one
                ' start point.
                Dim i As Integer = objekte.nearest_items(maus.p1, True, True, True).index
                If i > -1 AndAlso objekte.items(i).typ_startpunkt_möglich() Then
                    objekte.items(i).anbindungen.Clear()
                    objekte.items(i).has_anfahrpunkt = False
                    objekte.items(i).has_startpunkt = True
                    objekte.items(i).add_anbindungen(maus.p1)
                End If

            ' Lead-in takes two clicks. Step 0 picks the item, sets its start point and remembers
            ' its index in anfahrpunktobjekt, then switches the collector to auto. Step 1 uses
            ' that remembered index to store the collected point as the lead-in, then returns to
            ' step 0 with the collector off.
            Case am.lead_in
                Select Case arbeitsschritt
                    Case 0
                        anfahrpunktobjekt = objekte.nearest_items(maus.p1, True, True, True).index
                        If anfahrpunktobjekt > -1 AndAlso objekte.items(anfahrpunktobjekt).typ_startpunkt_möglich() Then
                            objekte.items(anfahrpunktobjekt).anbindungen.Clear()
                            objekte.items(anfahrpunktobjekt).has_startpunkt = True
                            objekte.items(anfahrpunktobjekt).add_anbindungen(maus.p1)
                            arbeitsschritt = 1
                            punktsammler.modus = pm.auto
                        End If
                    Case 1
                        objekte.items(anfahrpunktobjekt).anfahrpunkt = punktsammler.punkt
                        objekte.items(anfahrpunktobjekt).has_anfahrpunkt = True
                        objekte.items(anfahrpunktobjekt).has_startpunkt = False
                        arbeitsschritt = 0
                        punktsammler.modus = pm.none
                End Select

            Case am.overcut
                ' The overcut corner at the click is added to every selected item, and each one is
                ' recalculated. A single redraw follows at the end.
                For i As Integer = 0 To objekte.items.Count - 1
                    If objekte.items(i).selected Then
                        objekte.items(i).addfreifräsecke(maus.p1)
                        objekte.items(i).neuberechnen(True, True, False)
                    End If
                Next
                neuzeichnen(e_paintoptionen.normal, True)

            Case am.order
                ' Only an unmoved click assigns the order position, so a drag never changes the
                ' order.
                If Not maus_bewegt() Then
                    objekte.reihenfolgefestlegen(maus.p1)
                End If

        End Select

    End Sub

    Private Sub up_middle()

        ' aktuell keine Funktion

    End Sub

    ''' <summary>
    ''' Only an unmoved right click acts, because a right drag pans in move_right. The edit menu
    ''' opens at the click position only when something is selected. In manual drawing modes the
    ''' line follows the collected point.
    ''' </summary>
    Private Sub up_right(e As System.Windows.Forms.MouseEventArgs)

        ' Rechtsklick

        If Not maus_bewegt() Then

            Select Case arbeitsmodus
                Case am.drill, am.circular_pocket, am.thread, am.code
                    ' nichts tun
                Case am.selektieren
                    If objekte.count_selected() > 0 Then
                        mn2_edit.Show(Anzeige, e.Location)
                    End If
                Case am.outside, am.inside, am.engraving, am.carve, am.text, am.stl_select_area, am.stl_deselect_area
                    If modus_objekte = e_objektmodus.manual Then
                        objekte.liniefolgen(punktsammler.punkt)
                    End If
            End Select

        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' The wheel is ignored while updating or blockiert is set. With shift the step is fine
    ''' (1.015), otherwise coarse (1.3), and zooming centres on the cursor. Scrolling down uses the
    ''' reciprocal, so one notch in and one notch out restore the same scale.
    ''' </summary>
    Public Sub Anzeige_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel

        If updating OrElse blockiert Then Exit Sub

        If shiftkey() Then
            If e.Delta < 0 Then
                zoomen(1 / 1.015, e.X, e.Y)
            Else
                zoomen(1.015, e.X, e.Y)
            End If
        Else
            If e.Delta < 0 Then
                zoomen(1 / 1.3, e.X, e.Y)
            Else
                zoomen(1.3, e.X, e.Y)
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all these menu items and branches on control_tag. return_project is reset
    ''' on every call, and only "machine" sets it again.
    ''' </summary>
    Public Sub menues(e As eventinfo) Handles mnu_grid.Changed, mnu_count_code.Changed, mnu_img_carve.Changed, mnu_open.Changed, mnu_save_cnc.Changed, mnu_save_project.Changed, mnu_zoom_in.Changed, mnu_zoom_out.Changed, _
                                              mnu_paste.Changed, mnu_delete.Changed, mnu_copy.Changed, mnu_insert.Changed, mnu_register.Changed, mnu_items_einblenden.Changed, mnu_items_ausblenden.Changed, mnu_group.Changed, mnu_ungroup.Changed, mnu_order.Changed, mnu_machine.Changed, mnu_controller.Changed, _
                                              mnu_objects.Changed, mnu_tabs.Changed, mnu_overcut.Changed, mnu_help_overview.Changed, mnu_save_project_as.Changed, mnu_update.Changed, mnu_work_area.Changed, mnu_tool_list.Changed, mnu_layer_list.Changed, mn2_items_einblenden.Changed, mn2_items_ausblenden.Changed, mn2_delete.Changed, mn2_group.Changed, mn2_ungroup.Changed, mn2_copy.Changed, mn2_paste.Changed, mnu_machine_return.Changed, mnu_vektorrenderer.Changed

        return_project = False

        ' ic is called only when this is not the first run, myself() is false, and the current
        ' second is a multiple of 5.
        If Not firstrun AndAlso Not myself() Then
            With Now
                If .Second Mod 5 = 0 Then ic()
            End With
        End If

        Select Case e.control_tag

            Case "open"
                ' The flags passed to open_file tell the cases apart: the second is True for
                ' insert and the third for update. Update also uses the drawings filter instead of
                ' the project filter.
                If openfiledialog(filter.calleza, dir_projects) Then
                    open_file(dateidialoge.dlg_file_open.FileName, False, False)
                End If

            Case "insert"
                If openfiledialog(filter.calleza, dir_projects) Then
                    open_file(dateidialoge.dlg_file_open.FileName, True, False)
                End If

            Case "update"
                If openfiledialog(filter.drawings, dir_projects) Then
                    open_file(dateidialoge.dlg_file_open.FileName, False, True)
                End If

            Case "save"
                save()

            Case "save as"
                save_as()

            Case "save cnc"
                programming.programmieren(False, False, True)


            ' The project is saved to its current file name if it has been saved, otherwise to
            ' f_current_project. That path is kept in return_project_file so "return" can reopen
            ' it, and then programming runs.
            Case "machine"
                return_project = True
                If projekt_is_saved Then
                    return_project_file = projekt_aktuellerdateiname
                Else
                    return_project_file = f_current_project   ' nur zur Sicherheit
                End If
                projektdatei_speichern(return_project_file)
                programming.programmieren(True, True, False)

            Case "return"
                ' zurück zum CAM
                If file_exists(return_project_file) Then
                    open_file(return_project_file, False, False)
                End If


            Case "copy"
                ' Actions on the selection are guarded by check_markiert; paste and show-all work
                ' without a selection.
                If check_markiert() Then
                    copy()
                End If
            Case "paste"
                paste(False)
            Case "delete"
                objekte.delete_selected()
                ' After deleting, the work mode is adjusted for the new state.
                arbeitsmodus_nach_löschen()

            Case "group"
                If check_markiert() Then
                    objekte.gruppieren()
                End If
            Case "ungroup"
                If check_markiert() Then
                    objekte.gruppierung_aufheben()
                End If

            Case "items hide"
                If check_markiert() Then
                    objekte.hide_selected()
                End If

            Case "items show"
                objekte.unhide_all()

            Case "order"
                ' Order mode starts only when check_objekte passes, and it opens the order dialog.
                If check_objekte() Then
                    arbeitsmodusstarten(am.order)
                    dialog_reihenfolge.anzeigen(Me)
                End If

            ' Menu zoom uses a factor of 1.15 with no cursor position, unlike wheel zoom.
            Case "zoom in"
                zoomen(1.15)
            Case "zoom out"
                zoomen(1 / 1.15)

            Case "grid"
                dialog_grid.anzeigen(Me)

            Case "work area"
                dialog_workarea.anzeigen(Me)

            Case "tool list"
                dialog_tool_list.anzeigen(Me)

            Case "layer list"
                dialog_layers.anzeigen()

            Case "controller"
                dialog_controller.anzeigen(Me)

            Case "objects"
                ' The automatic objects dialog needs a drawing, while tabs and overcut need a
                ' selection.
                If check_zeichnung() Then
                    dialog_auto.ShowDialog()
                End If

            Case "tabs"
                If check_markiert() Then
                    dialog_tabs.ShowDialog()
                End If

            Case "overcut"
                If check_markiert() Then
                    dialog_overcut.ShowDialog()
                End If

            Case "img carve"
                If openfiledialog(filter.pic, dir_projects) Then
                    dialog_carve.anzeigen(dateidialoge.dlg_file_open.FileName)
                End If

            Case "register"
                geometrie.r(textabfrage("msg_key"))

            Case "help overview"
                hinweisbox("mnu_help_overview_tip", Nothing, True)
            Case "vektorrenderer"
                dialog_vektorrenderer.anzeigen(Me)


        End Select

    End Sub

    ''' <summary>
    ''' Starts a web address built from the translated "&lt;name&gt;_id" entry. Any exception from
    ''' the translation or the process start is caught and ignored.
    ''' </summary>
    Public Sub videos(ByVal info As eventinfo) Handles mnu_video_first_steps.Changed, mnu_video_arrange.Changed, mnu_video_carves.Changed, mnu_video_text.Changed, mnu_video_3d.Changed, mnu_video_toolpath.Changed, mnu_video_tool_list.Changed, mnu_video_thread.Changed
        Try
            Process.Start("https://www.youtube.com/watch?v=" & sprache.translate(info.name & "_id", Nothing, True, True))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The timer fires once: the tick stops it and then clears the block.
    ''' </summary>
    Private Sub blocktimer_Tick(sender As Object, e As EventArgs) Handles t_blocktimer.Tick
        t_blocktimer.Stop()
        blockiert = False
    End Sub

    ''' <summary>
    ''' Blocking takes effect immediately.
    ''' </summary>
    Public Sub blockieren()
        blockiert = True
    End Sub

    ''' <summary>
    ''' Releasing does not clear the flag directly; it restarts the block timer with 500, so the
    ''' wheel stays ignored until the tick.
    ''' </summary>
    Public Sub freigeben()
        reset_timer(t_blocktimer, 500)
    End Sub

End Class
