''' <summary>
''' A preview dialog that replays a milling program by moving a position control from zero up to the
''' program's length. Loading fills the length and time labels and starts a 500 ms one-shot timer
''' that allows painting and draws the full simulation once. The play button runs a 100 ms
''' simulation timer that advances the position by speed on each tick. Slower and faster change that
''' step, and closing stops the timer and returns to DXF mode.
''' </summary>
Public Class dialog_vorschau : Inherits my_dialog
    Dim speed As Single = 1

    Public Sub anzeigen()

        ' Starting at the full length shows the whole program at once.
        ud_position.value = gcode.fräsprogrammlänge

        Show()
        ' A hidden preview shown again loads no more: the timer that lets the drawing paint starts here too.
        update_timer.Enabled = True
        Location = mainwindow.btn_select.PointToScreen(New Point(mainwindow.btn_select.ClientRectangle.Right + 15, mainwindow.btn_select.ClientRectangle.Top + 15))
    End Sub

    Friend WithEvents update_timer As New Timer()
    Private Sub update_timer_tick(sender As Object, e As EventArgs) Handles update_timer.Tick
        ' The timer switches itself off on its first tick, so each enable gives exactly one
        ' repaint.
        update_timer.Enabled = False

        scr.suppress_paint = False

        Sim.complete_simrepaint()


    End Sub

    Private Sub dialog_preview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        updating = True

        lbl_länge.Text = s2str(gcode.fräsprogrammlänge, einheit.länge, "", True, False)
        ' Seconds divided by 3600 and 24 give a fraction of a day for the OLE date, e.g. 5400 s →
        ' 0.0625 → 1:30:00. Whole days are dropped.
        lbl_zeit.Text = Date.FromOADate(gcode.fräsprogrammzeit / 3600 / 24).ToLongTimeString & "h."

        ud_position.value = gcode.fräsprogrammlänge

        btn_play.Focus()
        ' Focus ends on the main display.
        mainwindow.Anzeige.Focus()

        updating = False

        update_timer.Interval = 500
        update_timer.Enabled = True

    End Sub

    Private Sub dialog_vorschau_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        simtimer.Enabled = False

        modus_start(progmode.DXF)
        unblock()
    End Sub

    Private Sub ud_position_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ud_position.valuechanged
        ' While playing, each tick redraws through neuzeichnen, so no full repaint is needed here.
        If simtimer.Enabled Then Exit Sub
        Sim.complete_simrepaint()
    End Sub

    Private Sub simtimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles simtimer.Tick
        If Me.Enabled = False Then Exit Sub
        ' The position is clamped at the end, e.g. length 100, value 99.5, speed 1: 100.5 > 100,
        ' so it becomes 100 and play stops.
        If ud_position.value + speed > gcode.fräsprogrammlänge Then
            ud_position.value = gcode.fräsprogrammlänge
            simtimer.Stop()
            btn_play.aktiv = False
            btn_play.set_pic()
        Else
            ud_position.value += speed
        End If

        modul_paint_funktionen.neuzeichnen()
    End Sub

    Private Sub btn_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_play.Click
        If simtimer.Enabled Then
            simtimer.Enabled = False
        Else
            gcode.sim_paint_startpos = 0
            ' At or within one unit of the end, play restarts from zero.
            If ud_position.value >= gcode.fräsprogrammlänge - 1 Then ud_position.value = 0

            Sim.complete_simrepaint()
            simtimer.Interval = 100
            simtimer.Enabled = True
        End If

        btn_play.aktiv = simtimer.Enabled
        btn_play.set_pic()
    End Sub

    Private Sub btn_slower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_slower.Click, btn_faster.Click
        If sender.name = "btn_slower" Then
            ' There is no bound, e.g. three slower clicks from 1 give 0.125 per 100 ms tick.
            speed = speed / 2
        Else
            speed = speed * 2
        End If

    End Sub


    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub

    Private Sub btn_vorschau_vor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vorschau_drehen.Click, btn_vorschau_vor.Click, btn_vorschau_zurück.Click, btn_vorschau_links.Click, btn_vorschau_rechts.Click

        ' Each button rotates by 22.5 degrees on one of rotate's three angles. Forward and back
        ' use opposite signs on the first angle, left and right on the second.
        Select Case sender.name
            Case "btn_vorschau_vor"
                gcode.rotate(-22.5, 0, 0, False)
            Case "btn_vorschau_zurück"
                gcode.rotate(22.5, 0, 0, False)
            Case "btn_vorschau_links"
                gcode.rotate(0, 22.5, 0, False)
            Case "btn_vorschau_rechts"
                gcode.rotate(0, -22.5, 0, False)
            Case "btn_vorschau_drehen"
                gcode.rotate(0, 0, -22.5, False)
        End Select

    End Sub
End Class
