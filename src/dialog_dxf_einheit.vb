''' <summary>
''' Asks for the unit of DXF lengths when the stored setting is nachfragen, and otherwise returns
''' the stored unit without showing anything. The four unit checkboxes act as one choice group.
''' Escape confirms just like Enter, so closing always yields a unit. With the remember box ticked,
''' the choice replaces the setting, so later calls skip the dialog.
''' </summary>
Public Class dialog_dxf_einheit

    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then ok()
        If e.KeyCode = Keys.Escape Then ok()
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ok()
    End Sub

    Public Sub ok()
        Me.Close()
    End Sub

    Public Function get_unit() As units.einheit
        ' Default result, returned unchanged unless the stored setting is nachfragen.
        get_unit = units.einheit.länge_dxf
        If einheiten.länge_dxf = units.einheit.nachfragen Then
            ' When Inch is set, inch is preselected instead of mm.
            If Inch Then
                Me.chk_inch.checked = True
                Me.chk_mm.checked = False
            End If
            ' Modal, so the checkboxes are read only after the user closes the dialog.
            Me.ShowDialog()
            If Me.chk_mm.checked Then get_unit = units.einheit.mm
            If Me.chk_cm.checked Then get_unit = units.einheit.cm
            If Me.chk_m.checked Then get_unit = units.einheit.m
            If Me.chk_inch.checked Then get_unit = units.einheit.inch
            ' Storing the choice means the next call returns it directly.
            If Me.chk_merken.checked Then einheiten.länge_dxf = get_unit
        End If
    End Function

    ''' <summary>
    ''' All boxes are cleared and then only the sender is checked, so exactly one unit stays
    ''' selected.
    ''' </summary>
    Private Sub CheckedChanged(ByVal sender As Object) Handles chk_mm.Changed, chk_inch.Changed, chk_cm.Changed, chk_m.Changed, chk_m.Changed
        Me.chk_mm.checked = False
        Me.chk_cm.checked = False
        Me.chk_inch.checked = False
        Me.chk_m.checked = False
        Me.chk_m.checked = False
        sender.checked = True
    End Sub

    Private Sub dialog_dxf_einheit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
