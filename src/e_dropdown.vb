''' <summary>
''' Filling of a my_dropdown: normal = by code, presets = from the language entries
''' "&lt;sprachtag&gt;_0", "_1", …, ports = the serial ports.
''' </summary>
Public Enum e_dropdown
    normal
    presets
    ports
End Enum
