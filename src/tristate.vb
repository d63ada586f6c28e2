''' <summary>
''' dreifach-Anzeige
''' </summary>
Public Enum tristate As Byte
    ''' <summary>
    ''' Zero is the default value, so unset fields read undefined.
    ''' </summary>
    undefiniert = 0
    an = 1
    aus = 2
End Enum
