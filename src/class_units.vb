''' <summary>
''' Holds the unit table and the user's unit choices, and converts values between the units shown to
''' the user and internal base units: lengths in mm and feeds in mm per second, since mm has factor
''' 1 and mm_min has 1/60. The constructor fills einheiten with labels, decimals, step and factor
''' for each unit. Lookups first resolve placeholder units through translate_unit to the chosen
''' setting, then read the row at that unit's enum value.
''' </summary>
Public Class class_units


    ''' <summary>
    ''' One table row: unit is the short label, bezeichnung the long one, inc the step size, and
    ''' faktor the multiplier from this unit to the base unit.
    ''' </summary>
    Structure unitstruktur
        Dim bezeichnung As String
        Dim unit As String
        Dim dezimalstellen As Integer
        Dim formatstring As String
        Dim formatstring_präzise As String
        Dim inc As Single
        Dim faktor As Single
    End Structure

    ''' <summary>
    ''' nachfragen for DXF and STL lengths resolves to row 30, which has factor 1.
    ''' </summary>
    Public länge_dxf As units.einheit = units.einheit.nachfragen
    Public länge_calleza As units.einheit = units.einheit.mm
    Public länge_cnc As units.einheit = units.einheit.mm
    Public vorschub_calleza As units.einheit = units.einheit.mm_min
    Public vorschub_cnc As units.einheit = units.einheit.mm_min
    Public länge_stl As units.einheit = units.einheit.nachfragen

    ''' <summary>
    ''' Die neueren englischen Namen der Einstellungen oben.
    ''' </summary>
    Public Property length_dxf As units.einheit
        Get
            Return länge_dxf
        End Get
        Set(value As units.einheit)
            länge_dxf = value
        End Set
    End Property
    Public Property length_stl As units.einheit
        Get
            Return länge_stl
        End Get
        Set(value As units.einheit)
            länge_stl = value
        End Set
    End Property
    Public Property length_calleza As units.einheit
        Get
            Return länge_calleza
        End Get
        Set(value As units.einheit)
            länge_calleza = value
        End Set
    End Property
    Public Property length_cnc As units.einheit
        Get
            Return länge_cnc
        End Get
        Set(value As units.einheit)
            länge_cnc = value
        End Set
    End Property
    Public Property feed_calleza As units.einheit
        Get
            Return vorschub_calleza
        End Get
        Set(value As units.einheit)
            vorschub_calleza = value
        End Set
    End Property
    Public Property feed_cnc As units.einheit
        Get
            Return vorschub_cnc
        End Get
        Set(value As units.einheit)
            vorschub_cnc = value
        End Set
    End Property

    ''' <summary>
    ''' Rows are read at the integer value of units.einheit, so a unit's enum value selects its row.
    ''' </summary>
    Public einheiten(35) As unitstruktur

    Public Sub New()
        ' Row 0 has factor 1, so unitless values pass through unchanged.
        einheiten(0) = init_einheit(units.einheit.ohne, 0, 1.0, 1.0)

        einheiten(1) = init_einheit(units.einheit.µm, 0, 1.0, 0.001)
        einheiten(2) = init_einheit(units.einheit.mm, 2, 1.0, 1.0)
        einheiten(3) = init_einheit(units.einheit.cm, 3, 1.0, 10)
        einheiten(4) = init_einheit(units.einheit.m, 5, 1.0, 1000)

        einheiten(5) = init_einheit(units.einheit.mil, 0, 2.54, 0.0254)
        ' For inches, to_base(2, inch) gives 2 · 25.4 = 50.8 mm, and to_user(50.8, inch) gives 2
        ' back.
        einheiten(6) = init_einheit(units.einheit.inch, 3, 2.54, 25.4)
        einheiten(7) = init_einheit(units.einheit.ft, 5, 2.54, 12 * 25.4)

        einheiten(8) = init_einheit(units.einheit.µm_s, 0, 1.0, 1 / 1000)
        einheiten(9) = init_einheit(units.einheit.mm_s, 1, 1.0, 1.0)
        einheiten(10) = init_einheit(units.einheit.cm_s, 2, 1.0, 10)
        einheiten(11) = init_einheit(units.einheit.m_s, 3, 1.0, 1000)

        einheiten(12) = init_einheit(units.einheit.µm_min, 0, 1.0, 1 / 1000 / 60)
        ' Per-minute feeds divide by 60: 600 mm/min becomes 10 in base units.
        einheiten(13) = init_einheit(units.einheit.mm_min, 0, 1.0, 1.0 / 60)
        einheiten(14) = init_einheit(units.einheit.cm_min, 1, 1.0, 10.0 / 60)
        einheiten(15) = init_einheit(units.einheit.m_min, 2, 1.0, 1000.0 / 60)
        einheiten(16) = init_einheit(units.einheit.mil_s, 0, 1.0, 0.0254)
        einheiten(17) = init_einheit(units.einheit.inch_s, 2, 1.0, 25.4)
        einheiten(18) = init_einheit(units.einheit.ft_s, 2, 1.0, 12 * 25.4)
        einheiten(19) = init_einheit(units.einheit.mil_min, 2, 1.0, 0.0254 / 60)
        einheiten(20) = init_einheit(units.einheit.inch_min, 0, 1.0, 25.4 / 60)
        einheiten(21) = init_einheit(units.einheit.ft_min, 0, 1.0, 12 * 25.4 / 60)

        ' The third argument is the step, so spindle speed changes by 100 per step and angles by
        ' 45.
        einheiten(22) = init_einheit(units.einheit.rpm, 0, 100, 1)
        einheiten(23) = init_einheit(units.einheit.prozent, 0, 1.0, 1.0)
        einheiten(24) = init_einheit(units.einheit.grad, 2, 45, 1.0)
        einheiten(25) = init_einheit(units.einheit.faktor, 0, 1.0, 1.0)
        einheiten(26) = init_einheit(units.einheit.faktor, 2, 1.0, 1.0)
        einheiten(27) = init_einheit(units.einheit.int, 0, 1.0, 1.0)
        einheiten(29) = init_einheit(units.einheit.s, 1, 1.0, 1.0)
        einheiten(28) = init_einheit(units.einheit.µs, 1, 1.0, 1.0)
        einheiten(30) = init_einheit(units.einheit.nachfragen, 0, 1.0, 1.0)
    End Sub

    Function init_einheit(einheit As units.einheit, dezimalstellen As Integer, inkrement As Single, faktor As Single) As unitstruktur
        Dim g As String = einheit.ToString
        ' The enum name is split at underscores. With exactly one underscore, as in mm_min, both
        ' parts are translated and joined, giving a short label "part/part" and a long one with "
        ' / ".
        Dim x() As String = g.Split("_"c)
        init_einheit.unit = sprache.translate("einheit_short_" & x(0), Nothing, True, True)
        If UBound(x) = 1 Then init_einheit.unit &= "/" & sprache.translate("einheit_short_" & x(1), Nothing, True, True)
        init_einheit.bezeichnung = sprache.translate("einheit_long_" & x(0), Nothing, True, True)
        If UBound(x) = 1 Then init_einheit.bezeichnung &= " / " & sprache.translate("einheit_long_" & x(1), Nothing, True, True)
        init_einheit.dezimalstellen = dezimalstellen
        init_einheit.formatstring = "0"
        init_einheit.formatstring_präzise = "0"
        If dezimalstellen > 0 Then
            ' Two decimals give "0.00" and the precise form "0.0000"; zero decimals keep "0".
            init_einheit.formatstring = "0.".PadRight(dezimalstellen + 2, "0"c)
            init_einheit.formatstring_präzise = "0.".PadRight(dezimalstellen + 4, "0"c)
        End If

        init_einheit.inc = inkrement
        init_einheit.faktor = faktor

    End Function

    ''' <summary>
    ''' Placeholder units such as länge or vorschub are replaced by the unit currently chosen for
    ''' them; any other unit comes back unchanged.
    ''' </summary>
    Function translate_unit(einheit As Calleza.units.einheit) As Calleza.units.einheit
        translate_unit = einheit
        Select Case einheit
            Case units.einheit.länge_dxf : translate_unit = länge_dxf
            Case units.einheit.länge : translate_unit = länge_calleza
            Case units.einheit.länge_cnc : translate_unit = länge_cnc
            Case units.einheit.vorschub : translate_unit = vorschub_calleza
            Case units.einheit.vorschub_cnc : translate_unit = vorschub_cnc
            Case units.einheit.length_stl : translate_unit = länge_stl
        End Select
    End Function

    Function to_user(wert As Single, einheit As Calleza.units.einheit) As Single
        ' Dividing by the factor turns a base value into the user's unit; to_base multiplies back.
        Return wert / einheiten(translate_unit(einheit)).faktor
    End Function

    Function to_base(wert As Single, einheit As Calleza.units.einheit) As Single
        Return wert * einheiten(translate_unit(einheit)).faktor
    End Function

    Function inc(einheit As Calleza.units.einheit) As Single
        Return einheiten(translate_unit(einheit)).inc
    End Function

    Function formatstring(einheit As Calleza.units.einheit) As String
        Return einheiten(translate_unit(einheit)).formatstring
    End Function

    Function format_präzise(einheit As Calleza.units.einheit) As String
        Return einheiten(translate_unit(einheit)).formatstring_präzise
    End Function

    Function bezeichnung(einheit As Calleza.units.einheit) As String
        ' Returns the short label, not the long one held in bezeichnung.
        Return einheiten(translate_unit(einheit)).unit
    End Function

End Class
