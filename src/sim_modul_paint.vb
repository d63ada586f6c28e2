''' <summary>
''' Routes simulation painting to cnc and draws path measurement only while measuring is on.
''' </summary>
Friend Module sim_modul_paint

    Sub paint_buffer_sim(g As Graphics)
        cnc.paint(g)
    End Sub

    Sub paint_datails_sim(g As Graphics)
        If scr.measure Then
            paint_wegmessung(g)
        End If

    End Sub
End Module
