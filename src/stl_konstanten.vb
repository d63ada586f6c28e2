''' <summary>
''' Byte codes marking bitmap cells as empty, object or border.
''' </summary>
Public Module stl_konstanten
    Public Const c_leer As Byte = 0
    Public Const c_objekt As Byte = 128
    Public Const c_rand As Byte = 255
End Module
