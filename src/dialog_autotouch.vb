''' <summary>
''' On OK, starts auto-zeroing with half the probe tool diameter, the probe block depth and the
''' checked axes; any button then closes the dialog.
''' </summary>
Public Class dialog_autotouch
    Private Sub controls_changed(e As eventinfo) Handles btn_ok.changed, btn_cancel.changed
        If e.controltag = "ok" Then
            controller.autozero(ud_probe_tool_diameter.value / 2, ud_tastblock_tiefe.value, chk_zero_x.checked, chk_zero_y.checked, chk_zero_z.checked, chk_zero_a.checked)
        End If
        Me.Close()
    End Sub

End Class
