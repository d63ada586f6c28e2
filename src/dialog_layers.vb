''' <summary>
''' Layer list of the drawing (dxf.layers): a layer whose box is cleared is frozen (bit 0 of its
''' flag), as a frozen layer of a DXF file is: the drawing leaves its lines out while it is
''' cleared, and the next import of the drawing leaves it out.
''' </summary>
Public Class dialog_layers

    Private Sub dialog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        init.updating = True
        lst_layers.clear()
        For i As Integer = 0 To dxf.layers.Count - 1
            lst_layers.add(dxf.layers(i).name, , dxf.layers(i).name, i)
        Next
        If dxf.layers.Count > 0 Then lst_layers.set_index(0)
        init.updating = False
        show_layer()
    End Sub

    Private Sub show_layer()
        init.updating = True
        Dim i As Integer = lst_layers.selected_tag_int
        chk_layer_visible.Enabled = (i > -1 AndAlso i < dxf.layers.Count)
        If chk_layer_visible.Enabled Then chk_layer_visible.checked = Not bitset(CByte(dxf.layers(i).flag), 0)
        init.updating = False
    End Sub

    Private Sub layers_changed(ByVal info As eventinfo) Handles lst_layers.changed, chk_layer_visible.Changed, btn_ok.changed
        Select Case info.controltag
            Case "layer" : show_layer()
            Case "visible"
                Dim i As Integer = lst_layers.selected_tag_int
                If i < 0 OrElse i >= dxf.layers.Count Then Exit Sub
                Dim l As class_dxf.layerstruct = dxf.layers(i)
                If chk_layer_visible.checked Then l.flag = l.flag And Not 1 Else l.flag = l.flag Or 1
                dxf.layers(i) = l
                neuzeichnen()
            Case "ok" : Me.Hide()
        End Select
    End Sub

End Class
