''' <summary>
''' Arbeitsbereich beim 3D-Fräsen unter den neueren Namen; die Namen sind die Tags der Kästchen in
''' dialog_3d_parameters ([Enum].Parse). rectangular und shape haben die Werte von
''' stlmodul.e_arbeitsbereich (Rechteck, Umriss mit Rand), mask ist neu.
''' </summary>
Public Enum e_stl_bereich As Byte
    rectangular = stlmodul.e_arbeitsbereich.rechteck
    shape = stlmodul.e_arbeitsbereich.mit_rand
    mask = 4
End Enum
