''' <summary>
''' Admin tool: sets the render values of the selected toolpaths (line colour, fill colour, line
''' width, text; -1 keeps a value) and writes the vector image (renderupdate.update_renderinfo).
''' </summary>
Public Class dialog_vektorrenderer

    Private Sub apply_changed(ByVal info As eventinfo) Handles btn_apply.changed
        update_renderinfo(CInt(ud_linienfarbe.value), CInt(ud_fuellfarbe.value), ud_linienbreite.value, edt_rendertext.Text)
        neuzeichnen()
    End Sub

End Class
