''' <summary>
''' Draws each line of the shared overlaylinien list in red.
''' </summary>
Module overlay
    Public overlaylinien As New List(Of s_linie)

    Public Sub paint_overlay(g As graphics)
        For Each l As s_linie In overlaylinien
            draw_line(g, Pens.Red, l)
        Next
    End Sub

End Module
