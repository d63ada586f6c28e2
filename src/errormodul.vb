''' <summary>
''' Switches for looking into the calculations.
''' </summary>
Public Module errormodul
    ''' <summary>
    ''' When True the drawing is repainted after each recalculated toolpath.
    ''' </summary>
    Public debugrefresh As Boolean = False
End Module
