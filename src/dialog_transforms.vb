''' <summary>
''' Move, rotate, scale and tile values of the transform modes. The main window fills the fields
''' while the mouse drags; a value the user types moves, rotates, scales or re-tiles the selection
''' by the change, so the fields always show the whole transform since it started.
''' </summary>
Public Class dialog_transforms

    Private Sub werte_changed(ByVal info As eventinfo) Handles ud_transform_x.changed, ud_transform_y.changed, ud_transform_angle.changed, ud_transform_scale.changed, ud_transform_copy_x.changed, ud_transform_copy_y.changed
        Dim zeichnung As Boolean = (m_transform.modus_selektion = m_transform.e_selektionsmodus.drawing)

        ' In tile mode x and y are the spacing of the copies: the copies are made again.
        If arbeitsmodus = am.transform_tile Then
            objekte.delete_temporary()
            objekte.tile_selected(ud_transform_copy_x.value, ud_transform_copy_y.value, ud_transform_x.value, ud_transform_y.value)
            neuzeichnen(e_paintoptionen.normal, True)
            Exit Sub
        End If

        Select Case info.controltag
            Case "transform x"
                If zeichnung Then dxf.shift_selected(info.delta, 0) Else objekte.shift_selected(info.delta, 0)
            Case "transform y"
                If zeichnung Then dxf.shift_selected(0, info.delta) Else objekte.shift_selected(0, info.delta)
            Case "transform angle"
                ' The drag lowers the angle by what it turns (transform_rotate), so a typed angle
                ' turns the other way, as Escape undoes it.
                If zeichnung Then dxf.rotate_selected(-info.delta) Else objekte.rotate_selected(-info.delta)
            Case "transform scale"
                ' The field holds the total scale in percent; the selection takes the ratio.
                If info.oldvalue > 0 Then
                    If zeichnung Then dxf.scale_selected(info.value / info.oldvalue) Else objekte.scale_selected(info.value / info.oldvalue)
                End If
        End Select
        neuzeichnen(e_paintoptionen.normal, True)
    End Sub

End Class
