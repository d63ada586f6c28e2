Public Module Sim
    Sub complete_simrepaint(ByVal timeout As Boolean)
        If cnc.sim.Count = 0 Then Exit Sub
        cnc.sim_complete_repaint = True
        neuzeichnen(e_paintoptionen.normal, timeout)
    End Sub
End Module
