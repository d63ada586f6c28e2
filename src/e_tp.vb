''' <summary>
''' Eigenschaften eines Werkzeugs der neueren Werkzeugliste; Index in tp(15). Die Namen sind
''' zugleich die Tags der Spalten in dialog_tool_list ([Enum].Parse).
''' </summary>
Public Enum e_tp
    guid
    number
    name
    diameter
    tip_angle
    edge_radius
    depth_per_pass
    plunge_angle
    feedrate
    plunge_feedrate
    rpm
    stepover
    loop_stepover
    loop_width
    loop_oscillation
End Enum
