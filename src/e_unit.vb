''' <summary>
''' The units of my_ud and the value helpers. Each member has the number of its units.einheit
''' member, so values pass between both enums.
''' </summary>
Public Enum e_unit As Byte
    without = units.einheit.without
    none = units.einheit.without
    mm = units.einheit.mm
    rpm = units.einheit.rpm
    prozent = units.einheit.prozent
    int = units.einheit.int
    float = units.einheit.double_faktor
    microsecond = units.einheit.microsecond
    s = units.einheit.s
    length = units.einheit.length
    feed = units.einheit.feed
End Enum
