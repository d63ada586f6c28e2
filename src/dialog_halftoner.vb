''' <summary>
''' Settings of the halftoner (picture mode): size of the picture, raster and the halftone values
''' that class_halftoner.get_params reads. Every change computes the halftone again.
''' </summary>
Public Class dialog_halftoner

    ''' <summary>
    ''' Fills the mode list once and fits the length to the loaded picture's proportions.
    ''' </summary>
    Public Sub init_me()
        init.updating = True
        If lst_ht_mode.selected_index = -1 Then
            lst_ht_mode.clear()
            For Each m As halftonemode In {halftonemode.points, halftonemode.interlaced, halftonemode.lines, halftonemode.zigzag, halftonemode.wave}
                lst_ht_mode.add(m.ToString, , m.ToString, CInt(m))
            Next
        End If
        If halftoner IsNot Nothing Then
            lst_ht_mode.set_int_tag(CInt(halftoner.mode))
            If halftoner.original IsNot Nothing Then ud_ht_length.value = ud_ht_width.value * halftoner.original.Height / halftoner.original.Width
        End If
        init.updating = False
        aktualisieren()
    End Sub

    Private Sub werte_changed(ByVal info As eventinfo) Handles lst_ht_mode.changed, ud_ht_width.changed, ud_ht_length.changed, ud_ht_raster.changed, ud_ht_maxdurchmesser.changed, ud_ht_mindurchmesser.changed, ud_ht_positionsstreuung.changed, ud_ht_radiusstreuung.changed, ud_ht_zeilenüberspringen.changed, ud_ht_frequenz.changed, ud_ht_amplitude.changed, ud_ht_winkel.changed
        If halftoner Is Nothing Then Exit Sub
        Select Case info.controltag
            Case "mode" : halftoner.mode = CType(info.t_int, halftonemode)
            ' The picture keeps its proportions: one side follows the other.
            Case "width" : If halftoner.original IsNot Nothing Then ud_ht_length.value = ud_ht_width.value * halftoner.original.Height / halftoner.original.Width
            Case "length" : If halftoner.original IsNot Nothing Then ud_ht_width.value = ud_ht_length.value * halftoner.original.Width / halftoner.original.Height
        End Select
        aktualisieren()
    End Sub

    ''' <summary>
    ''' Scales the picture to the raster, which recomputes the halftone with the current values.
    ''' </summary>
    Public Sub aktualisieren()
        If halftoner Is Nothing OrElse halftoner.original Is Nothing Then Exit Sub
        halftoner.scale(ud_ht_width.value, ud_ht_length.value, ud_ht_raster.value)
    End Sub

End Class
