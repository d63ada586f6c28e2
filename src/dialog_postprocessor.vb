''' <summary>
''' Postprocessor choice and the controller's units, the same settings as the main window's tab
''' (mainwindow.programmeinstellungen_Changed), which fills these lists.
''' </summary>
Public Class dialog_postprocessor

    Private Sub programmeinstellungen_changed(ByVal info As eventinfo) Handles lst_presets.changed, lst_length_unit_controller.changed, lst_feed_unit_controller.changed
        Select Case info.controltag
            Case "presets" : pp.preset(info.text, info.t_str)
            Case "length unit controller" : einheiten.length_cnc = info.t_int
            Case "feed unit controller" : einheiten.feed_cnc = info.t_int
        End Select
        ' The main window shows the same values.
        mainwindow.set_einstellungen()
    End Sub

End Class
