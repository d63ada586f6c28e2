''' <summary>
''' Shows the controller's live axis position, feed and spindle speed, and lets the operator type
''' new values, send commands, zero axes, jog by clicking a direction image and step through the
''' program with the mouse wheel. A 250 ms timer pulls values from controller and writes them into
''' the fields through set_text, which skips unchanged text by comparing with the cached strings sx
''' to ss. Entering or typing in a field disables that timer and restarts a 2 s timer whose tick
''' turns it back on, so refreshes do not overwrite input in progress. tastatur_aktiv decides
''' whether keys go to the hidden edt_dummytext box and whether the wheel steps. Jogging and wheel
''' stepping first call controller_lock and only release the lock with controller_freigeben when the
''' lock succeeded.
''' </summary>
Public Class dialog_controller
    Inherits Calleza.my_dialog

    Friend WithEvents t_display As New Timer
    Friend WithEvents t_displayreset As New Timer

    ''' <summary>
    ''' Starts at -1 so the first real program line always counts as a change and gets selected.
    ''' </summary>
    Dim lastline As Integer = -1
    Dim lastpos As New class_controller.split_punkt
    Dim sx, sy As String
    Dim sz, sf, ss As String
    ''' <summary>
    ''' Counts display ticks; at 250 ms per tick, every sixth tick is about 1.5 s between grid
    ''' updates.
    ''' </summary>
    Dim displaycounter As Integer
    Dim lastcolor As Color = Color.White
    Public tastatur_aktiv As Boolean = False

    Private Sub dialog_positionsanzeige_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        t_display.Interval = 250
        t_display.Start()
        ' Only the interval is set here; the edit handlers start this timer.
        t_displayreset.Interval = 2000
    End Sub

    ''' <summary>
    ''' alt is the caller's cached copy of the shown text, updated by reference, so the next call
    ''' can tell whether Text really needs rewriting.
    ''' </summary>
    Public Sub set_text(ByRef alt As String, ByVal edt As TextBox, ByVal str As String)
        If alt <> str Then
            edt.Text = str
        End If
        alt = str
    End Sub

    Private Sub t_display_tick(sender As Object, e As System.EventArgs) Handles t_display.Tick
        ' Anzeigenposition
        set_text(sx, edt_x, s2str(controller.steps2mm(CInt(controller.pos.X)), units.einheit.länge, "", False, False))
        ' Positions are held in steps; CInt rounds them to Integer before steps2mm converts them
        ' for display.
        set_text(sy, edt_y, s2str(controller.steps2mm(CInt(controller.pos.Y)), units.einheit.länge, "", False, False))
        set_text(sz, edt_z, s2str(controller.steps2mm(CInt(controller.pos.Z)), units.einheit.länge, "", False, False))

        ' F and S are formatted as they are, with no steps2mm conversion.
        set_text(sf, edt_f, s2str(controller.F, units.einheit.vorschub, "", False, False))
        set_text(ss, edt_s, s2str(controller.S, units.einheit.rpm, "", False, False))

        ' Spindelstart-Taste
        If btn_spindelstart.aktiv <> controller.spindle_running Then
            ' The button image is redrawn only when the spindle state differs from what the button
            ' shows.
            btn_spindelstart.aktiv = controller.spindle_running
            btn_spindelstart.set_pic()
        End If

        ' programmposition aktualisieren
        displaycounter += 1
        ' Grid selection moves only on every sixth tick, only when the current line changed, and
        ' only when rows exist.
        If displaycounter Mod 6 = 0 _
            AndAlso (controller.aktuelle_programmzeile <> lastline) _
            AndAlso (dg_nc.Rows.Count > 0) _
        Then
            displaycounter = 0
            lastline = controller.aktuelle_programmzeile
            dg_nc.Rows(controller.aktuelle_programmzeile).Selected = True
            dg_nc.CurrentCell = dg_nc.Rows(controller.aktuelle_programmzeile).Cells(0)
        End If


        ' Stiftposition
        If Not controller.controller_modus(class_controller.controllermodes.programm) Then
            ' Outside program mode, the overlay is redrawn only after the position actually
            ' changed.
            If Not punkt_vergleich(lastpos.p, controller.pos.p) Then
                lastpos = controller.pos.copy
                overlayzeichnen()
            End If
        End If
    End Sub

    Private Sub t_displayreset_tick(sender As Object, e As System.EventArgs) Handles t_displayreset.Tick
        ' Resumes live refresh once 2 s pass with no entry or key in a field.
        t_display.Enabled = True
    End Sub

    Private Sub edt_Enter(sender As Object, e As System.EventArgs) Handles edt_x.Enter, edt_z.Enter, edt_y.Enter, edt_s.Enter, edt_f.Enter
        tastaturstatus(False)

        ' Stop followed by Start restarts the 2 s countdown, so refresh stays off until 2 s after
        ' the last activity.
        t_display.Enabled = False
        t_displayreset.Stop()
        t_displayreset.Start()
    End Sub
    Private Sub edt_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles edt_x.KeyDown, edt_z.KeyDown, edt_y.KeyDown, edt_s.KeyDown, edt_f.KeyDown
        t_display.Enabled = False
        t_displayreset.Stop()
        t_displayreset.Start()

        ' Enter or Tab commits the field, moves focus on and turns refresh back on at once.
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab Then
            update_values(sender.name)
            SelectNextControl(sender, True, True, False, True)
            t_display.Enabled = True
        End If
    End Sub
    Private Sub edt_Leave(sender As Object, e As System.EventArgs) Handles edt_x.Leave, edt_z.Leave, edt_y.Leave, edt_s.Leave, edt_f.Leave
        ' An empty field is not committed; refresh then stays off until the reset timer fires.
        If sender.text = "" Then Exit Sub

        update_values(sender.name)
        t_display.Enabled = True
    End Sub

    ''' <summary>
    ''' Dispatches on the control's name. Values are parsed with unit 0; only the feed is converted
    ''' with to_base and vorschub_cnc before it is stored.
    ''' </summary>
    Private Sub update_values(ByVal sender As String)
        Select Case sender
            Case "edt_x"
                controller.set_pos(class_controller.axis.X, str2s(edt_x.Text, CType(0, units.einheit), 0))
            Case "edt_y"
                controller.set_pos(class_controller.axis.Y, str2s(edt_y.Text, CType(0, units.einheit), 0))
            Case "edt_z"
                controller.set_pos(class_controller.axis.Z, str2s(edt_z.Text, CType(0, units.einheit), 0))
            Case "edt_f"
                controller.F = einheiten.to_base(str2s(edt_f.Text, CType(0, units.einheit), 0), units.einheit.vorschub_cnc)
            Case "edt_s"
                controller.set_rpm(str2s(edt_s.Text, CType(0, units.einheit), 0))
        End Select
    End Sub

    Private Sub edt_command_Enter(sender As Object, e As System.EventArgs) Handles edt_command.Enter
        tastaturstatus(False)
    End Sub
    Private Sub edt_command_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles edt_command.KeyDown
        ' Only Enter sends the line; the box is cleared after add_command so the next command
        ' starts empty.
        If e.KeyCode <> Keys.Enter Then Exit Sub

        controller.add_command(edt_command.Text)
        edt_command.Text = ""
    End Sub

    Private Sub btn_null_x_Click(sender As Object, e As System.EventArgs) Handles btx_nullen.Click, bty_nullen.Click, btz_nullen.Click, btx_kante.Click, bty_kante.Click
        ' These buttons switch keyboard mode on before acting on the axis.
        tastaturstatus(True)
        Select Case sender.name
            Case "btx_nullen"
                controller.nullen(class_controller.axis.X)
            Case "bty_nullen"
                controller.nullen(class_controller.axis.Y)
            Case "btz_nullen"
                controller.nullen(class_controller.axis.Z)
            Case "btx_kante"
                controller.antastabstand(class_controller.axis.X)
            Case "bty_kante"
                controller.antastabstand(class_controller.axis.Y)
        End Select
    End Sub

    Private Sub manual_move_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles manual_move.MouseDown
        tastaturstatus(True)

        ' Clicks outside the mask bitmap's bounds are ignored, because GetPixel needs coordinates
        ' inside the image.
        If Not inrange(e.X, 0, My.Resources.richtungen_maske.Width - 1) Then Exit Sub
        If Not inrange(e.Y, 0, My.Resources.richtungen_maske.Height - 1) Then Exit Sub

        Dim c As Color = My.Resources.richtungen_maske.GetPixel(e.X, e.Y)
        ' A red value of 255 marks a spot with no direction. Otherwise R indexes manuell_vektoren
        ' and B is the speed argument; a pixel with R=3, B=100 moves along vector 3 with
        ' get_vektorspeed(vector 3, 100).
        If c.R = 255 Then Exit Sub

        ' The motion started here continues after the lock is released; MouseUp stops it by
        ' clearing manual_motion.
        If controller.controller_lock(class_controller.controllermodes.maus) Then
            controller.do_manual_motion( _
                controller.manuell_vektoren(c.R).copy, _
                controller.get_vektorspeed(controller.manuell_vektoren(c.R), c.B) _
            )
            controller.controller_freigeben()
        End If
    End Sub

    Private Sub manual_move_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles manual_move.MouseMove
        If Not inrange(e.X, 0, My.Resources.richtungen_maske.Width - 1) Then Exit Sub
        If Not inrange(e.Y, 0, My.Resources.richtungen_maske.Height - 1) Then Exit Sub

        Dim c As Color = Color.White
        c = My.Resources.richtungen_maske.GetPixel(e.X, e.Y)
        ' The highlighted image is rebuilt only when the pointer enters a region with a different
        ' mask colour.
        If c = lastcolor Then Exit Sub
        lastcolor = c

        manual_move.BackgroundImage = blau2rot(My.Resources.richtungen, My.Resources.richtungen_maske, c)
        tip(manual_move, "man_move", 0, 0, 0, 0)
    End Sub

    Private Sub manual_move_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles manual_move.MouseUp
        If controller.controller_modus(class_controller.controllermodes.maus) Then
            controller.manual_motion = False
        End If
    End Sub

    Private Sub manual_move_MouseLeave(sender As Object, e As System.EventArgs) Handles manual_move.MouseLeave
        tip_hide()
    End Sub

    Private Sub bts_play_Click(sender As System.Object, e As System.EventArgs) Handles btn_spindelstart.Click
        tastaturstatus(True)

        controller.spindel_toggle()
    End Sub

    Private Sub btp_play_Click(sender As System.Object, e As System.EventArgs) Handles btn_programmstart.Click
        tastaturstatus(False)

        controller.startstop()
    End Sub

    ''' <summary>
    ''' When switching on, focus goes to the dummy box so keystrokes do not land in an edit field;
    ''' in both cases the controller's keyboard buffer is flushed.
    ''' </summary>
    Public Sub tastaturstatus(Optional ByVal aktiv As Boolean = True)
        tastatur_aktiv = aktiv
        btn_tastatur.aktiv = tastatur_aktiv
        btn_tastatur.set_pic()

        If aktiv Then edt_dummytext.Focus()
        controller.keyboard_flush()
    End Sub

    Private Sub btn_tastatur_Click(sender As System.Object, e As System.EventArgs) Handles btn_tastatur.Click
        tastaturstatus(Not tastatur_aktiv)
    End Sub

    Private Sub edt_dummytext_TextChanged(sender As System.Object, e As System.EventArgs) Handles edt_dummytext.TextChanged
        ' The dummy box only takes focus, so anything typed into it is discarded at once.
        edt_dummytext.Text = ""
    End Sub

    Private Sub dialog_positionsanzeige_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        ' Wheel stepping only works in keyboard mode; a positive delta steps forward, zero or
        ' negative steps backward.
        If Not tastatur_aktiv Then Exit Sub

        If controller.controller_lock(class_controller.controllermodes.mausrad) Then
            If e.Delta > 0 Then
                controller.singlestep(class_controller.dir.forward)
            Else
                controller.singlestep(class_controller.dir.backward)
            End If
            controller.controller_freigeben()
        End If
    End Sub

    Private Sub dg_nc_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_nc.RowEnter
        ' During program mode a row change does not move the program line; otherwise the entered
        ' row becomes the current line and the view is redrawn.
        If controller.controller_modus(class_controller.controllermodes.programm) Then Exit Sub
        tastaturstatus(False)

        controller.aktuelle_programmzeile = e.RowIndex
        neuzeichnen()
    End Sub

    Private Sub btn_webcam_Click(sender As System.Object, e As System.EventArgs) Handles btn_webcam.Click
        show_Webcam()
    End Sub

    Private Sub btn_einmessen_Click(sender As Object, e As System.EventArgs)
        dialog_einmessen.Show(Me)
    End Sub
End Class
