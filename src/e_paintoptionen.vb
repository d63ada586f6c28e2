''' <summary>
''' How neuzeichnen repaints: normal, schnell (simulation steps) or overlay only.
''' </summary>
Public Enum e_paintoptionen
    normal = 0
    schnell = 1
    overlay = 2
End Enum
