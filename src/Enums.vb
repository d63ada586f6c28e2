Public Structure command_struct
    Dim cmd As kommando
    Dim x As Int32
    Dim y As Int32
    Dim z As Int32
    Dim F As Double 'Vorschub
    Dim S As Int32 'Spindel
End Structure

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

Public Enum kommando As Byte
    None
    Move 'Z=0 G0 z=1 G1 z= G82
End Enum
