''' <summary>
''' Collects the settings for a roughing and a finishing pass, plus the work area, and handles the
''' dialog's menu and navigation actions. Work area and margin edits go straight into stl and
''' rebuild the preview. The two strategy fields only hold the chosen button's enum value until
''' programming starts. Choosing prog copies the tool fields into stl before
''' programming.programmieren runs. Closing the form always switches to DXF mode, so actions that
''' close it and then start another mode depend on that order.
''' </summary>
Public Class dialog_3d_parameters

    ''' <summary>
    ''' Each button group sets its field by parsing the button's control tag, and
    ''' update_strategiebuttons passes the field back to that group.
    ''' </summary>
    Public schruppstrategie As stl_strategie = stl_strategie.x
    Public schlichtstrategie As stl_strategie = stl_strategie.x


    Private Sub dialog_3d_parameters_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This also runs for the back action, which then replaces DXF with STL_PREVIEW.
        modus_start(progmode.DXF)
    End Sub


    Private Sub dialog_3d_3_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        btn_stl_cancel.Visible = False
        btn_stl_back.Visible = True

        set_arbeitsbereich()
        ud_margin.value = stl.border

        update_strategiebuttons()

    End Sub


    Sub get_arbeitsgangdaten()
        ' Both passes are reset first, so an unchecked pass stays New c_arbeitsgang(False, 0)
        ' rather than keeping values from an earlier run.
        stl.schruppen = New c_arbeitsgang(False, 0)
        stl.schlichten = New c_arbeitsgang(False, 0)

        If chk_roughing.checked Then
            stl.schruppen.update(CInt(ud_tool_number.value), edt_name.Text, ud_tool_diameter.value, ud_edge_radius.value, ud_stepover.value, ud_depth_per_pass.value, ud_allowance.value, ud_feed.value, ud_rpm.value, schruppstrategie, ud_precision.value, chk_strict.checked)
        End If

        If chk_finishing.checked Then
            ' Finishing passes 0 as depth per pass and shares ud_precision and chk_strict with
            ' roughing.
            stl.schlichten.update(CInt(ud_tool_number2.value), edt_name2.Text, ud_tool_diameter2.value, ud_edge_radius2.value, ud_stepover2.value, 0, ud_allowance2.value, ud_feed2.value, ud_rpm2.value, schlichtstrategie, ud_precision.value, chk_strict.checked)
        End If
    End Sub


    Private Sub set_arbeitsbereich()
        For Each btn As my_checkbox In {chk_rectangular, chk_shape, chk_mask}
            ' Only the box whose tag equals the enum name of stl.arbeitsbereich is checked, so the
            ' three boxes act as a single choice.
            btn.checked = (btn._controltag = CType(stl.arbeitsbereich, e_stl_bereich).ToString)
        Next
    End Sub


    Private Sub arbeitsbereich_Changed(ByVal info As eventinfo) Handles chk_shape.Changed, chk_rectangular.Changed, chk_mask.Changed, ud_margin.changed
        ' The margin control also arrives here, but only the checkboxes carry a work-area tag to
        ' parse.
        If info.name.Contains("chk") Then
            stl.arbeitsbereich = CType([Enum].Parse(GetType(e_stl_bereich), info.control_tag), e_stl_bereich)
            set_arbeitsbereich()
        End If

        stl.border = ud_margin.value

        stl.create_preview(True)
    End Sub


    Private Sub edgeradius_Changed(ByVal info As eventinfo) Handles ud_edge_radius.changed, ud_tool_diameter.changed, ud_edge_radius2.changed, ud_tool_diameter2.changed
        ' The edge radius is capped at half the tool diameter, so a diameter of 6 gives a maximum
        ' of 3. Both tools are recomputed whichever control changed.
        ud_edge_radius._max = ud_tool_diameter.value / 2

        ud_edge_radius2._max = ud_tool_diameter2.value / 2
    End Sub


    Private Sub schruppbuttons_Click(ByVal info As eventinfo) Handles btn_roughing_x.changed, btn_roughing_y.changed, btn_roughing_z.changed
        schruppstrategie = CType([Enum].Parse(GetType(stl_strategie), info.control_tag), stl_strategie)

        update_strategiebuttons()
    End Sub


    Private Sub schlichtbuttons_Click(ByVal info As eventinfo) Handles btn_finishing_x.changed, btn_finishing_y.changed, btn_finishing_z.changed
        schlichtstrategie = CType([Enum].Parse(GetType(stl_strategie), info.control_tag), stl_strategie)

        update_strategiebuttons()
    End Sub


    Public Sub update_strategiebuttons()
        For Each btn As my_button In {btn_roughing_x, btn_roughing_y, btn_roughing_z}
            btn.upd(schruppstrategie)
        Next

        For Each btn As my_button In {btn_finishing_x, btn_finishing_y, btn_finishing_z}
            btn.upd(schlichtstrategie)
        Next
    End Sub


    Private Sub mnu_Changed(ByVal info As eventinfo) Handles mnu_zero_from_edges.Changed, mnu_zero_from_model.Changed, mnu_mask_new.Changed, mnu_mask_edit.Changed, btn_stl_cancel.changed, btn_stl_back.changed, btn_stl_prog.changed
        Select Case info.control_tag
            Case "zero from edges" : start_zero(False)
            Case "zero from model" : start_zero(True)
            Case "mask new"
                If openfiledialog(filter.drawings, dir_projects) Then
                    mainwindow.open_file(dlg_file_open.FileName, False, False)
                    ' Mask mode starts only when the opened drawing has z lines.
                    If dxf.z_lines > 0 Then
                        stl.exit_STL()
                        modus_start(progmode.STL_MASK)
                    End If
                Else : anzeigen(mainwindow)
                End If

            Case "mask edit"
                stl.exit_STL()
                modus_start(progmode.STL_MASK)
            Case "cancel" : stl.abbrechen = True
            Case "back"
                ' Close fires FormClosing, which switches to DXF, so STL_PREVIEW has to be started
                ' afterwards.
                Close()
                modus_start(progmode.STL_PREVIEW)
                dialog_3d_preview.anzeigen(mainwindow)
                dialog_3d_preview.init_preview()
            Case "prog"
                get_arbeitsgangdaten()
                programming.programmieren(False, False, True)
        End Select
    End Sub


    ''' <summary>
    ''' Shows the model's current work area, margin, strategies and whether a mask can be edited
    ''' each time the mode starts (the dialog is hidden between, so Load runs only once).
    ''' </summary>
    Public Sub init_me()
        ' Mask edit is enabled only when objekte holds items.
        mnu_mask_edit.Enabled = objekte.items.Count > 0
        set_arbeitsbereich()
        ud_margin.value = stl.border
        update_strategiebuttons()
        stl.create_preview(True)
    End Sub

    Sub start_zero(ByVal complete As Boolean)
        ' complete is True for zero from model and False for zero from edges.
        stl.to_dxf(complete)
        stl.exit_STL()
        modus_start(progmode.STL_ZERO)
    End Sub

End Class
