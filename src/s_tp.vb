''' <summary>
''' Einheit, Grenzen und Standardwert einer Werkzeugeigenschaft (modul_tools.tp).
''' </summary>
Public Structure s_tp
    Public unit As units.einheit
    Public min As Double
    Public max As Double
    Public is_str As Boolean
    Public standard As Double
End Structure
