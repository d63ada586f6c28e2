' Shared parse settings: float number style and en-US culture without user overrides.
Imports System.Globalization
Public Module modul_globalization

    Public Const numberstyle As NumberStyles = NumberStyles.Float
    Public EN_US As New System.Globalization.CultureInfo("en-US", False)

End Module
