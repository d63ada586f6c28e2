''' <summary>
''' Forces a complete simulation repaint, skipped when no simulation points exist.
''' </summary>
Public Module Sim
    Sub complete_simrepaint(Optional ByVal timeout As Boolean = False)
        If cnc.sim.Count = 0 Then Exit Sub
        cnc.complete_repaint = True
        neuzeichnen(e_paintoptionen.normal, timeout)
    End Sub
End Module
