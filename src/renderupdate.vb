''' <summary>
''' Applies color, width and text changes to the selected objects, then writes every object's render
''' info and scaled outline to a file.
''' </summary>
Module renderupdate
    Sub update_renderinfo(linienfarbe As Integer, füllfarbe As Integer, linienbreite As Double, text As String)
        For Each ci As c_item In objekte.get_selected
            ' -1 leaves that value unchanged; text is always replaced.
            If linienfarbe <> -1 Then ci.renderinfo.linienfarbe = linienfarbe
            If füllfarbe <> -1 Then ci.renderinfo.füllfarbe = füllfarbe
            If linienbreite <> -1 Then ci.renderinfo.linienbreite = linienbreite
            ci.renderinfo.text = text
        Next
        save_vektorimage("i:\temp.art")
    End Sub

    Sub save_vektorimage(dateiname As String)
        Dim w As New writefile(dateiname)
        If w.invalid Then Exit Sub
        w.io(objekte.items.Count)
        For Each ci As c_item In objekte.items
            ci.renderinfo.opensave(Nothing, w)
            Dim k As c_kontur = ci.original.copy
            ' The contour from original.copy is scaled so the DXF area's top becomes 1: with max y
            ' 200, y 100 becomes 0.5.
            k.scale_me_xy(1 / dxf.get_dxf_bereich.max.y, punkt_create(0))
            k.typ = ci.typ
            k.save(w)
        Next
        w.close()
    End Sub

End Module
