' Handles keyboard shortcuts for the main drawing window and runs the form's startup and shutdown
' sequence. On Load, init reads the postprocessor and tool files, fills the option lists and
' translates the interface. Load then shows the tool list dialog, enters selection mode, applies
' first-run defaults and opens a file named on the command line. Closing the form calls beenden,
' which stops the controller link and writes tools, settings, postprocessor and font data back.
' KeyDown reads and changes shared form state (arbeitsmodus, modus_selektion, tk, objekte, scr),
' and a timer shows messages left in threadsafe_message.
Option Strict Off
Imports Microsoft.Xna.Framework.Input
Imports System.Math
Imports Microsoft.Win32
Imports System.Text
Imports System.Windows
Partial Public Class mainwindow
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    Public Sub mainwindow_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' In text mode keys are handled here only when the text submode is shape; in every other
        ' text submode nothing below runs, so those keys are never treated as shortcuts.
        If (Not arbeitsmodus = am.text) OrElse (modus_text = e_textmodus.shape) Then
            ' Backspace steps back one point group: tk_oldcounts acts as a stack of earlier point
            ' counts of tk, e.g. stack [2, 5] with count 8 becomes count 5 and stack [2]; the arc
            ' step is reset so the next arc starts fresh. There is no Exit Sub, so the key also
            ' reaches the Select below, which has no case for it.
            If e.KeyCode = Forms.Keys.Back AndAlso objekte.tk_oldcounts.Count > 0 Then
                tk.count = objekte.tk_oldcounts(objekte.tk_oldcounts.Count - 1)
                objekte.tk_oldcounts.RemoveAt(objekte.tk_oldcounts.Count - 1)
                objekte.bogenstep = 0
                neuzeichnen()
            End If

            ' While Ctrl is held only A, C and V are acted on; other Ctrl combinations fall
            ' through without effect.
            If tastatur.controlkey Then
                Select Case e.KeyCode
                    Case Forms.Keys.A
                        ' Ctrl+A works only in selection mode; the properties dialog refreshes its
                        ' contour info before the redraw so it matches the new selection.
                        If arbeitsmodus = am.selektieren Then objekte.select_all() : dialog_properties.show_konturinfos() : neuzeichnen() : Exit Sub
                    Case Forms.Keys.C
                        ' Copy runs only when the drawing area has focus and check_markiert
                        ' reports a selection; otherwise the key does nothing.
                        If Anzeige.Focused AndAlso check_markiert() Then
                            open_save.copy()
                            Exit Sub
                        End If
                    Case Forms.Keys.V
                        If Anzeige.Focused Then
                            open_save.paste(True)
                            Exit Sub
                        End If
                End Select
            Else
                Select Case e.KeyCode
                    Case Forms.Keys.Enter
                        ' Enter first confirms any pending transform, then closes the contour
                        ' being drawn; a milling object of the current konturtyp is created only
                        ' from at least two points (tk.count > 1).
                        transform_confirm()
                        Select Case arbeitsmodus
                            Case am.text
                                If modus_text = e_textmodus.shape AndAlso tk.count > 1 Then objekte.new_fräsobjekt(konturtyp)
                            Case am.engraving, am.carve
                                If tk.count > 1 Then objekte.new_fräsobjekt(konturtyp)
                            Case am.transform_tile
                                ' In tile mode Enter keeps the temporary tile copies by making
                                ' them permanent.
                                objekte.untemporary_all()
                        End Select
                    ' Escape ends the current mode and always leaves the method, so no later case
                    ' can also act on it.
                    Case Forms.Keys.Escape
                        Select Case arbeitsmodus
                            Case am.transform_move
                                ' Move is undone by shifting by the negated dialog offsets, e.g. a
                                ' move of X 10, Y 5 is reversed by shifting -10, -5, followed by a
                                ' rotation by the dialog's angle value. Drawing selections act on
                                ' dxf, toolpath selections on objekte; in any other selection mode
                                ' nothing is moved back.
                                If modus_selektion = e_selektionsmodus.drawing Then
                                    dxf.shift_selected(-CDbl(dialog_transforms.ud_transform_x.value), -CDbl(dialog_transforms.ud_transform_y.value))
                                    dxf.rotate_selected(CDbl(dialog_transforms.ud_transform_angle.value))
                                End If
                                If modus_selektion = e_selektionsmodus.toolpath Then
                                    objekte.shift_selected(-CDbl(dialog_transforms.ud_transform_x.value), -CDbl(dialog_transforms.ud_transform_y.value))
                                    objekte.rotate_selected(CDbl(dialog_transforms.ud_transform_angle.value))
                                End If
                                neuzeichnen()
                                arbeitsmodusstarten(am.selektieren)
                            Case am.transform_rotate
                                ' Same reversal as in move mode: negated X/Y shift, then rotation
                                ' by the dialog angle, on whichever selection kind is active.
                                If modus_selektion = e_selektionsmodus.drawing Then
                                    dxf.shift_selected(-CDbl(dialog_transforms.ud_transform_x.value), -CDbl(dialog_transforms.ud_transform_y.value))
                                    dxf.rotate_selected(CDbl(dialog_transforms.ud_transform_angle.value))
                                End If
                                If modus_selektion = e_selektionsmodus.toolpath Then
                                    objekte.shift_selected(-CDbl(dialog_transforms.ud_transform_x.value), -CDbl(dialog_transforms.ud_transform_y.value))
                                    objekte.rotate_selected(CDbl(dialog_transforms.ud_transform_angle.value))
                                End If
                                neuzeichnen()
                                arbeitsmodusstarten(am.selektieren)
                            ' Escape in tile and stamp mode discards the temporary copies (Enter in
                            ' tile mode keeps them through untemporary_all).
                            Case am.transform_tile, am.transform_stamp
                                objekte.delete_temporary()
                                neuzeichnen()
                                arbeitsmodusstarten(am.selektieren)
                            ' In all other modes Escape just returns to selection mode without
                            ' changing any objects.
                            Case Else
                                arbeitsmodusstarten(am.selektieren)
                        End Select
                        Exit Sub
                    Case Forms.Keys.A
                        ' In selection mode A turns every selected outside contour into an inside
                        ' contour and recomputes it; selected contours of any other type and
                        ' unselected ones stay as they are.
                        If arbeitsmodus = am.selektieren Then
                            For i = 0 To objekte.items.Count - 1
                                With objekte.items(i)
                                    If .selected AndAlso .typ = kt.outside Then .typ = kt.inside : .neuberechnen()
                                End With
                            Next
                            neuzeichnen()
                            Exit Sub
                        End If
                    Case Forms.Keys.I
                        If arbeitsmodus = am.selektieren Then
                            For i = 0 To objekte.items.Count - 1
                                With objekte.items(i)
                                    If .selected AndAlso .typ = kt.outside Then .typ = kt.inside : .neuberechnen()
                                End With
                            Next
                            neuzeichnen()
                            Exit Sub
                        End If
                    Case Forms.Keys.O, Forms.Keys.T
                        ' O and T turn selected inside contours into outside contours; other types
                        ' are untouched.
                        If arbeitsmodus = am.selektieren Then
                            For i = 0 To objekte.items.Count - 1
                                With objekte.items(i)
                                    If .selected AndAlso .typ = kt.inside Then .typ = kt.outside : .neuberechnen()
                                End With
                            Next
                            neuzeichnen()
                            Exit Sub
                        End If
                    Case Forms.Keys.H
                        ' H works only during move or rotate: mirror_selected(1, -1) keeps x and
                        ' negates y. Drawing selections go to dxf, every other selection mode to
                        ' objekte.
                        Select Case arbeitsmodus
                            Case am.transform_move, am.transform_rotate
                                If modus_selektion = e_selektionsmodus.drawing Then
                                    dxf.mirror_selected(1, -1)
                                    Exit Sub
                                Else
                                    objekte.mirror_selected(1, -1)
                                    Exit Sub
                                End If
                        End Select
                    Case Forms.Keys.V
                        ' V negates x and keeps y, again only in move or rotate mode; in other
                        ' modes the key does nothing here.
                        Select Case arbeitsmodus
                            Case am.transform_move, am.transform_rotate
                                If modus_selektion = e_selektionsmodus.drawing Then
                                    dxf.mirror_selected(-1, 1)
                                    Exit Sub
                                Else
                                    objekte.mirror_selected(-1, 1)
                                    Exit Sub
                                End If
                        End Select
                    Case Forms.Keys.L
                        ' L, M and R set the engraving direction of the objects to 1, 0 and -1 in
                        ' selection or engraving mode; in engraving mode they also set
                        ' modus_gravur for what is drawn next and refresh the controls.
                        If arbeitsmodus = am.selektieren OrElse arbeitsmodus = am.engraving Then objekte.gravurrichtung(1)
                        If arbeitsmodus = am.engraving Then
                            modus_gravur = e_gravurmodus.left
                            update_steuerelemente()
                            Exit Sub
                        End If
                    Case Forms.Keys.M
                        If arbeitsmodus = am.selektieren OrElse arbeitsmodus = am.engraving Then objekte.gravurrichtung(0)
                        If arbeitsmodus = am.engraving Then
                            modus_gravur = e_gravurmodus.direct
                            update_steuerelemente()
                            Exit Sub
                        End If
                    Case Forms.Keys.R
                        If arbeitsmodus = am.selektieren OrElse arbeitsmodus = am.engraving Then objekte.gravurrichtung(-1)
                        If arbeitsmodus = am.engraving Then
                            modus_gravur = e_gravurmodus.right
                            update_steuerelemente()
                            Exit Sub
                        End If
                    Case Forms.Keys.Add
                        ' Zoom steps use 1.15 and its reciprocal, so one + followed by one -
                        ' restores the previous zoom.
                        zoomen(1.15)
                    Case Forms.Keys.Subtract
                        zoomen(1 / 1.15)
                    Case Forms.Keys.Delete
                        ' Delete acts only when at least one object is selected;
                        ' arbeitsmodus_nach_löschen picks the mode that follows the deletion
                        ' before the redraw.
                        If objekte.count_selected() > 0 Then
                            objekte.delete_selected()
                            arbeitsmodus_nach_löschen()
                            neuzeichnen()
                            Exit Sub
                        End If
                    Case Forms.Keys.F1
                        ' F1 and F2 toggle flags that block the tip window and hide the properties
                        ' dialog.
                        dialog_tip.block_tip = Not dialog_tip.block_tip
                    Case Forms.Keys.F2
                        dialog_properties.hide_me = Not dialog_properties.hide_me
                    Case Forms.Keys.F3
                        If tastatur.altkey Then Process.Start(d_d)
                    ' Arrow keys shift the scroll offset by 100 units, or by 1 with Shift held;
                    ' Left and Up add to x and y, Right and Down subtract.
                    Case Forms.Keys.Left
                        If tastatur.shiftkey Then
                            scr.scroll.x += 1
                        Else
                            scr.scroll.x += 100
                        End If
                        neuzeichnen()
                    Case Forms.Keys.Right
                        If tastatur.shiftkey Then
                            scr.scroll.x -= 1
                        Else
                            scr.scroll.x -= 100
                        End If
                        neuzeichnen()
                    Case Forms.Keys.Up
                        If tastatur.shiftkey Then
                            scr.scroll.y += 1
                        Else
                            scr.scroll.y += 100
                        End If
                        neuzeichnen()
                    Case Forms.Keys.Down
                        If tastatur.shiftkey Then
                            scr.scroll.y -= 1
                        Else
                            scr.scroll.y -= 100
                        End If
                        neuzeichnen()
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Startup order matters: zoom is set and controls are filled before files are read, and
    ''' translate runs before update_steuerelemente so controls show translated text.
    ''' </summary>
    Public Sub init()
        Me.Text = "Calleza Version " & Format(c_build, "0.000")
        If Not mod_management.myself() Then mnu_admin.Visible = False
        scr.zoom = 1
        init_steuerelemente()
        pp.open(f_pp)
        ' A tool file at f_ts is read in preference to f_t; beenden always saves to f_t, so f_ts
        ' is only ever read here.
        If file_exists(f_ts) Then
            tools.open(f_ts)
        Else
            tools.open(f_t)
        End If
        ' An empty tool list after loading is replaced by the built-in default list.
        If tools.items.Count = 0 Then tools.init_tool_list()
        If Not geometrie.sw Then mnu_register.Visible = False
        ' A pointer size of 8 bytes means a 64-bit process; the gamepad tab is then disabled and
        ' its help text switched to the message key for that case.
        If IntPtr.Size = 8 Then
            tab_controller_gamepad.Enabled = False
            ct_gamepad_help._sprachtag = "msg_gamepad_64"
        End If
        translate()
        update_steuerelemente()
        controller.init()
        check_registry()
        ' updating stays set while the controls are filled and is cleared only at the very end;
        ' beenden sets it again before saving.
        updating = False
    End Sub

    Public Sub beenden()
        updating = True
        controller.t_status.Enabled = False
        ' Controller polling stops and the USB port is closed before the files are written.
        If controller.usb.IsOpen Then controller.usb.Close()
        tools.save(f_t)
        einstellungen_speichern(f_e)
        pp.save(f_pp)
        schrift.save()
    End Sub

    Public Sub init_steuerelemente()
        lst_cut_direction.add_standarditems()
        lst_z_zero.add_standarditems()
        lst_start.add_standarditems()
        lst_end.add_standarditems()
        ' The "ask" entry appears only in the drawing and STL lists; the program and controller
        ' lists get concrete units only.
        Dim liste() As einheit = {einheit.ask, einheit.mm, einheit.inch, einheit.micrometer,
            einheit.cm, einheit.m, einheit.mil, einheit.ft}
        For Each e As einheit In liste
            Dim name As String = einheiten.einheiten(e).bezeichnung
            lst_length_unit_drawing.add(name, , "", e)
            lst_length_unit_stl.add(name, , "", e)
            If e <> einheit.ask Then lst_length_unit_calleza.add(name, , "", e)
            If e <> einheit.ask Then lst_length_unit_controller.add(name, , "", e)
            If e <> einheit.ask Then dialog_postprocessor.lst_length_unit_controller.add(name, , "", e)
        Next
        Dim l2() As einheit = {einheit.mm_min, einheit.inch_min, einheit.mm_s, einheit.inch_s,
            einheit.micrometer_s, einheit.cm_s, einheit.m_s, einheit.micrometer_min, einheit.cm_min, einheit.m_min,
            einheit.mil_s, einheit.ft_s, einheit.mil_min, einheit.ft_min}
        For Each e As einheit In l2
            Dim name As String = einheiten.einheiten(e).bezeichnung
            lst_feed_unit_calleza.add(name, , "", e)
            lst_feed_unit_controller.add(name, , "", e)
            dialog_postprocessor.lst_feed_unit_controller.add(name, , "", e)
        Next
        list_postprocessors(lst_presets)
        lst_presets.set_str_tag(steuerung)
        list_postprocessors(dialog_postprocessor.lst_presets)
        list_cnc_presets(lst_controller_preset)
        lst_pin_layout.add_standarditems()
        pic_manual_move.BackgroundImage = New c_vektorrenderer(get_vectorimage("img_mouse_control")).render_bmp(pic_manual_move.Width, pic_manual_move.Height, False)
        ' Every enum value from ASCII to UTF32 in numeric order becomes an entry, named and tagged
        ' by its enum name.
        For enc As encoders = encoders.ASCII To encoders.UTF32
            lst_file_encoding.add(enc.ToString, , enc.ToString, enc)
        Next
        ' Twenty edit boxes named edt_key_00 to edt_key_19 are looked up by name and show
        ' controller.tasten(0) to (19); Find(...)(0) needs each box to exist.
        For i = 0 To 19
            Controls.Find("edt_key_" & Format(i, "00"), True)(0).Text = controller.tasten(i).ToString
        Next
        ' Settings are applied only after all lists are filled, so stored values can be matched to
        ' list entries.
        set_einstellungen()
    End Sub

    Public Sub list_postprocessors(liste As my_liste)
        liste.clear()
        ' Each array holds pairs of display name and preset tag at even and odd indexes.
        Dim de() As String = {"Calleza", "pp_Calleza_de", "Standard", "pp_Default_de", "Benezan Beamicon", "pp_Beamicon_de",
                              "Carbide Motion", "pp_Carbide_Motion_en", "Easel", "pp_Easel", "Boenigk CNCGraF", "pp_CNC_Graf_de", "Eding CNC", "pp_Eding_CNC_de", "GRBL", "pp_GRBL_de",
                              "HPGL / PLT", "pp_HPGL", "ISEL Editasc", "pp_ISEL_Editasc_de", "ISEL NCP", "pp_Isel_NCP",
                              "LinuxCNC", "pp_Linux_CNC_de", "Mach 3 / Mach 4", "pp_Mach3_de", "Marlin", "pp_Marlin_en",
                              "NC-Easy", "pp_NC_Easy_de", "Planet CNC", "pp_Planet_CNC_de", "UCCNC", "pp_UCCNC_de",
                              "WinPC-NC Light / Starter", "pp_WinPC_NC_starter_de", "WinPC-NC Economy / USB / Professional", "pp_WinPC_NC_de",
                              "Xpertmill", "pp_Xpertmill_de", "BZT", "pp_BZT_de"}
        Dim en() As String = {"Calleza", "pp_Calleza_en", "Default", "pp_Default_en", "Benezan Beamicon", "pp_Beamicon_en",
                              "Carbide Motion", "pp_Carbide_Motion_en", "Easel", "pp_Easel", "Eding CNC", "pp_Eding_CNC_en", "GRBL", "pp_GRBL_en",
                              "HPGL / PLT", "pp_HPGL", "ISEL NCP", "pp_Isel_NCP", "LinuxCNC", "pp_Linux_CNC_en",
                              "Mach 3 / Mach 4", "pp_Mach3_en", "Marlin", "pp_Marlin_en", "NC-Easy", "pp_NC_Easy_en",
                              "Planet CNC", "pp_Planet_CNC_en", "UCCNC", "pp_UCCNC_en", "WinPC-NC Light / Starter", "pp_WinPC_NC_starter_en",
                              "WinPC-NC Economy / USB / Professional", "pp_WinPC_NC_en", "BZT", "pp_BZT_en"}
        If computer_deutsch() Then
            ' With the German array's 42 entries UBound is 41 and Floor(41 / 2) = 20, so i runs 0
            ' to 20 and reads pairs (0, 1) through (40, 41).
            For i As Integer = 0 To Floor(UBound(de) / 2)
                liste.add(de(i * 2), , de(i * 2 + 1))
            Next
        End If
        If Not computer_deutsch() Then
            For i As Integer = 0 To Floor(UBound(en) / 2)
                liste.add(en(i * 2), , en(i * 2 + 1))
            Next
        End If
        ' Entries are sorted after filling, so array order does not affect the list order.
        liste.sortieren()
    End Sub

    ''' <summary>
    ''' The controller preset dropdown gets two fixed entries, each tagged with its preset name.
    ''' </summary>
    Public Sub list_cnc_presets(liste As my_dropdown)
        liste.clear()
        liste.add("Shapeoko 3", , "preset_Shapeoko3")
        liste.add("Stepcraft", , "preset_Stepcraft")
    End Sub

    Public Sub check_kommandozeile()
        Dim commands() As String = Environment.GetCommandLineArgs()
        ' Index 0 is the program itself; the remaining arguments are joined with spaces, so a path
        ' split at its spaces is rebuilt, e.g. "My" and "Part.dxf" give "My Part.dxf ".
        If UBound(commands) > 0 Then
            Dim Pfad As String = ""
            For i = 1 To UBound(commands)
                Pfad = Pfad & commands(i) & " "
            Next
            open_file(Pfad.TrimEnd, False)
            ' The project folder becomes the folder of the opened file, with the trailing space
            ' removed first.
            dir_projects = dirname(Pfad.TrimEnd)
        End If
    End Sub

    Public Sub mainwindow_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' init must finish before the tool list dialog is shown and selection mode starts, since
        ' both use the loaded tools and controls.
        init()
        dialog_tool_list.Show(Me)
        arbeitsmodusstarten(am.selektieren)
        WindowState = FormWindowState.Maximized
        If firstrun Then
            ' On first run static_id is taken from the current time as an OLE date number, and the
            ' default postprocessor is loaded.
            static_id = Now.ToOADate
            ' The preset dialog is shown on first run only on non-German systems.
            If Not computer_deutsch() Then dialog_preset.ShowDialog()
            pp.open_default_pp()
        End If
        check_kommandozeile()
        ' startup is cleared only after any command-line file has been opened.
        startup = False
    End Sub

    Private Sub mainwindow_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        beenden()
    End Sub

    Private Sub mainwindow_LocationChanged_and_resize(sender As Object, e As System.EventArgs) Handles Me.Resize, Me.LocationChanged
        ' Moving or resizing the window updates dependent positions and hides any open tip.
        locationchange()
        tip_hide()
    End Sub


    Private Sub Anzeige_GotFocus(sender As Object, e As System.EventArgs) Handles Anzeige.GotFocus
        dialog_controller.tastaturstatus()
    End Sub

    Private Sub Anzeige_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Anzeige.Paint
        zeichnen(e.Graphics)
    End Sub

    Private Sub messagetimer_Tick(sender As Object, e As System.EventArgs) Handles messagetimer.Tick
        ' The timer is disabled while the message box is open so further ticks cannot show it
        ' again; the message and its parameter are cleared before the timer restarts.
        If threadsafe_message <> "" Then
            messagetimer.Enabled = False
            hinweisbox(threadsafe_message, threadsafe_parameter)
            threadsafe_parameter = Nothing
            threadsafe_message = ""
            messagetimer.Enabled = True
        End If
    End Sub


    Private Sub SchriftEinlesenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchriftEinlesenToolStripMenuItem.Click

    End Sub


    Private Sub SchriftExportierenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchriftExportierenToolStripMenuItem.Click

    End Sub

    ' Admin › Sprache › Exportieren: the table of the chosen language into its file (c_sprache.save).
    Private Sub mnu_save_languagefile_Click(sender As System.Object, e As System.EventArgs) Handles mnu_save_languagefile.Click
        sprache.save()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, before the base form
        ' disposes itself.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
