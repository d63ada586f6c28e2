''' <summary>
''' Automatic toolpaths for the drawing. Drill holes are its drilling part (dialog_bohrungen:
''' a hole on every circle of the tool diameter).
''' </summary>
Public Class dialog_auto

    Private Sub buttons_changed(ByVal info As eventinfo) Handles btn_ok.changed, btn_cancel.changed
        Me.Close()
        If info.controltag = "ok" AndAlso chk_auto_drill.checked Then dialog_bohrungen.ShowDialog()
    End Sub

End Class
