''' <summary>
''' With none at -1, the others count from 0, Calleza 0 through Ramps 5.
''' </summary>
Public Enum e_fw
    Calleza
    GRBL_Safe
    GRBL
    GRBL_PWM
    GRBL_Laser
    Ramps
    none = -1
End Enum

''' <summary>
''' The values run 0 to 7 in the listed order, all within a Byte.
''' </summary>
Public Enum e_in As Byte 'drahtEDM-Eingänge
    X1 = 0
    X2
    Y1
    Y2
    Z1
    Z2
    Sensor
    Fehler
End Enum

Public Enum e_probemode
    none
    edge    'sichtpositionieren
    center  'nullpunktsetzen
    angular 'winkeleinstellen
End Enum
