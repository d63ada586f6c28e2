''' <summary>
''' Unit codes stored as one byte, numbered from 0 in declaration order, from plain lengths through
''' speeds, angles and factors to abstract kinds such as length_cnc and feed_cnc, which name a role
''' rather than a fixed unit. The German and symbol names at the end are aliases that reuse earlier
''' values, so converting either spelling gives the same number.
''' </summary>
Public Module units
Enum einheit As Byte
    without

    micrometer
    mm
    cm
    m

    mil
    inch
    ft

    micrometer_s
    mm_s
    cm_s
    m_s

    micrometer_min
    mm_min
    cm_min
    m_min

    mil_s
    inch_s
    ft_s

    mil_min
    inch_min
    ft_min

    rpm
    prozent
    grad
    int_faktor
    double_faktor
    int
    microsecond
    s
    ask

    length_dxf
    length_stl
    length
    length_cnc

    feed
    feed_cnc

    ''' <summary>
    ''' The aliases below all equal earlier members, so ende stays the highest value in the enum.
    ''' </summary>
    ende 'Message_Noinfo

    'ältere deutsche Namen derselben Einheiten
    ohne = without
    keine = without
    none = without
    µm = micrometer
    µm_s = micrometer_s
    µm_min = micrometer_min
    faktor = int_faktor
    festkommazahl = int
    µs = microsecond
    nachfragen = ask
    länge_dxf = length_dxf
    länge = length
    länge_cnc = length_cnc
    vorschub = feed
    vorschub_cnc = feed_cnc
End Enum
End Module
