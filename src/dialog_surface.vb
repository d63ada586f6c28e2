''' <summary>
''' Starts a surface scan using the dialog's grid, retract and speed settings, or closes without
''' scanning. The shared escape flag is set when cancel is pressed during a running scan and reset
''' before each new scan.
''' </summary>
Public Class dialog_surface
    Public Shared escape As Boolean = False
    Private Sub btn_ok_changed(ByVal e As eventinfo) Handles btn_ok.changed, btn_cancel.changed
        ' While a scan runs, only cancel is handled; OK is ignored and the dialog stays open.
        If Not controller.surface Is Nothing AndAlso controller.surface.scanning Then 'während des Scannenes
            'Abbrechen     ->Escape abfragen
            Select Case e.controltag
                Case "cancel"
                    escape = True
                    Me.Close()
            End Select
        Else
            If e.controltag = "ok" Then
                escape = False
                btn_ok.set_pic()
                controller.scan_surface(ud_grid.value, ud_retract.value, ud_surface_probe_speed.value, ud_scan_speed.value)
                ' scan_surface has returned at this point, so the scanning flag is cleared.
                If Not controller.surface Is Nothing Then controller.surface.scanning = False
            End If
            Me.Close()
        End If

    End Sub

    Private Sub dialog_surface_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ud_scan_speed.value = smaller(controller.fmax(0), controller.fmax(1), Double.MaxValue, Double.MaxValue) * 0.5
    End Sub
End Class
