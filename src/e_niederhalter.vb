''' <summary>
''' Small shared data types and mode enumerations: a block with its base point, an insert placing a
''' block by index with shift, scale and rotation, a mouse direction with speed, docking and
''' checkbox positions, and the engraving, text, object, halftone and lettering modes. i_opensave is
''' the contract for types that read and write themselves through one method.
''' </summary>
Public Structure blockstruct
    Public name As String
    Public basepoint As punktstruktur
End Structure
Public Enum e_andockpositionen
    keine
    rechts_oben
    rechts_unten
End Enum
Public Enum e_checkboxalign
    left
    right
    center
End Enum
Public Enum e_gravurmodus
    none
    direct
    left
    right
End Enum
Public Enum e_objektmodus
    none
    auto
    manual
End Enum
Public Enum e_textmodus
    none
    rectangular
    shape
End Enum
Public Enum halftonemode
    points
    ''' <summary>
    ''' Aliases share numbers: punkte = points = 0, triangles = zigzag = 3, sinus = wave = 4.
    ''' </summary>
    punkte = points
    interlaced
    lines
    zigzag
    wave
    triangles = zigzag
    sinus = wave
End Enum
Interface i_opensave
    ''' <summary>
    ''' Implementers get exactly one of r or w and handle reading or writing in the same field
    ''' order.
    ''' </summary>
    Sub opensave(ByVal r As readfile, ByVal w As writefile)
End Interface
Public Structure insertstruct
    Public block As Integer
    Public shift As punktstruktur
    Public scale As punktstruktur
    Public rotation As Double
End Structure
Public Structure s_maus_dir_speed
    Public dir As c_splitpunkt
    Public speed As Double
End Structure
Public Enum schriftstil
    engraving
    inside
    outside
    pocket_inside
    pocket_outside
    carve_inside
    carve_outside
    layer
End Enum
