''' <summary>
''' Sets the controller to center probing mode while the dialog is open and back to none when it
''' closes. Each save press adds a probe point and recomputes center: from exactly three points
''' through stuct_punkt.p_kreismitte, from exactly four through c_minmax.mitte. OK shifts zero to
''' center once at least three points exist. update_anzeige refreshes the point list, the tip text
''' and the drawing after loading and after each save.
''' </summary>
Public Class dialog_find_center

    Private center As stuct_punkt.s_punkt
    Private Sub dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        controller.set_probemode(e_probemode.center)
        update_anzeige()
    End Sub
    Private Sub dlg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        controller.set_probemode(e_probemode.none)
    End Sub

    Private Sub controls_changed(ByVal e As eventinfo) Handles btn_ok.changed, btn_save_point.changed, btn_cancel.changed
        dialog_controller.tastaturstatus(True)
        Select Case e.controltag
            Case "save"
                save_punkt()
            Case "cancel"
                Me.Close()
            Case "ok"
                ' With fewer than three points, OK does nothing and the dialog stays open.
                If controller.probepoints.Count >= 3 Then
                    controller.shift_to_zero(center)
                    Me.Close()
                End If
        End Select
    End Sub

    Sub save_punkt()
        controller.add_probe_point(0)

        ' Not Count <> 3 is the same as Count = 3. From a fifth point on, neither branch runs, so
        ' center keeps its last value.
        If Not controller.probepoints.Count <> 3 Then
            center = stuct_punkt.p_kreismitte(controller.probepoints(0), controller.probepoints(1), controller.probepoints(2))
        End If

        If Not controller.probepoints.Count <> 4 Then
            Dim finder As New c_minmax

            For i As Integer = 0 To 3
                finder.check(controller.probepoints(i))
            Next
            center = finder.mitte
        End If

        update_anzeige()

    End Sub

    Sub update_anzeige()
        Dim listpoint_options As List(Of String) = controller.list_probepoints(4)

        controller.listpoint(center, controller.probepoints.Count < 3, listpoint_options)

        ct_find_center._document = sprache.translate("dialog_find_center_tip", listpoint_options, True, True)

        neuzeichnen(e_paintoptionen.normal, True)

    End Sub
End Class
