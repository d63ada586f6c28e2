Public Module Stringfunktionen

#Region "Zahlen und Text"
    ''' <summary>
    ''' Liest eine Zahl (Punkt oder Komma als Dezimalzeichen) und rechnet sie aus der Einheit in die
    ''' Basiseinheit um. Nicht lesbar: standard.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function str2s(ByVal s As String, Optional ByVal einheit As units.einheit = 0, Optional ByVal standard As Double = Single.MinValue) As Double
        Dim wert As Double
        If s Is Nothing OrElse Not Double.TryParse(s.Trim.Replace(","c, "."c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, wert) Then Return standard
        If einheit = 0 Then Return wert
        Return einheiten.to_base(wert, einheit)
    End Function

    Public Function s2d(ByVal s As String, Optional ByVal einheit As units.einheit = 0, Optional ByVal standard As Double = 0) As Double
        Return str2s(s, einheit, standard)
    End Function

    ''' <summary>
    ''' Ganze Zahl aus s; nicht lesbar: standard.
    ''' </summary>
    Public Function s2i(ByVal s As String, Optional ByVal standard As Integer = 0) As Integer
        Dim wert As Integer
        If s Is Nothing OrElse Not Integer.TryParse(s.Trim, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, wert) Then Return standard
        Return wert
    End Function

    ''' <summary>
    ''' Wert aus der Basiseinheit in die Anzeigeeinheit, formatiert mit deren Stellen (präzise: zwei
    ''' Stellen mehr) oder mit format, wenn angegeben; einheit_anhängen hängt das Kürzel an.
    ''' </summary>
    Public Function s2str(ByVal wert As Double, Optional ByVal einheit As units.einheit = 0, Optional ByVal format As String = "", Optional ByVal einheit_anhängen As Boolean = False, Optional ByVal präzise As Boolean = False) As String
        If einheit = 0 Then
            If format = "" Then format = "0.###"
            Return wert.ToString(format)
        End If
        If format = "" Then format = iftrue(präzise, einheiten.format_präzise(einheit), einheiten.formatstring(einheit))
        s2str = einheiten.to_user(wert, einheit).ToString(format)
        If einheit_anhängen Then s2str &= " " & einheiten.bezeichnung(einheit)
    End Function

    Public Function bool2str(ByVal wert As Boolean, ByVal wahr As String, ByVal falsch As String) As String
        Return iftrue(wert, wahr, falsch)
    End Function

    ''' <summary>
    ''' Parameterliste für übersetzte Texte (&lt;1&gt;, &lt;2&gt; …); Nothing-Einträge fallen weg.
    ''' </summary>
    Public Function strlist(ByVal ParamArray s() As String) As List(Of String)
        strlist = New List(Of String)
        For Each t In s
            If t IsNot Nothing Then strlist.Add(t)
        Next
    End Function

    ''' <summary>
    ''' Nur Buchstaben und Ziffern, klein geschrieben (zum Vergleichen von Namen).
    ''' </summary>
    Public Function str_clean(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return New String(s.Where(Function(c) Char.IsLetterOrDigit(c)).ToArray).ToLower
    End Function

    ''' <summary>
    ''' True, wenn neu von alt abweicht; alt wird dann auf neu gesetzt.
    ''' </summary>
    Public Function Was_Different(ByRef alt As String, ByVal neu As String) As Boolean
        If alt = neu Then Return False
        alt = neu
        Return True
    End Function
#End Region

#Region "Teilstrings"
    ''' <summary>
    ''' Text vor dem ersten trenner (ohne ihn, inklusive: mit); ohne trenner der ganze Text.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function str_bis(ByVal s As String, ByVal trenner As String, Optional ByVal inklusive As Boolean = False) As String
        Dim i = s.IndexOf(trenner)
        If i < 0 Then Return s
        Return s.Substring(0, i + If(inklusive, trenner.Length, 0))
    End Function
    Public Function string_bis(ByVal s As String, ByVal trenner As String, Optional ByVal inklusive As Boolean = False) As String
        Return str_bis(s, trenner, inklusive)
    End Function

    ''' <summary>
    ''' Text nach dem letzten (vom_anfang: ersten) trenner, inklusive: mit ihm; ohne trenner "".
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function str_von(ByVal s As String, ByVal trenner As String, Optional ByVal inklusive As Boolean = False, Optional ByVal vom_anfang As Boolean = False) As String
        Dim i = If(vom_anfang, s.IndexOf(trenner), s.LastIndexOf(trenner))
        If i < 0 Then Return ""
        Return s.Substring(i + If(inklusive, 0, trenner.Length))
    End Function
    ''' <summary>
    ''' Wie str_von, sucht aber vom Anfang (erster trenner).
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function str_ab(ByVal s As String, ByVal trenner As String, Optional ByVal inklusive As Boolean = False, Optional ByVal vom_anfang As Boolean = True) As String
        Return str_von(s, trenner, inklusive, vom_anfang)
    End Function

    ''' <summary>
    ''' Erste Stelle ab start, an der einer der texte steht; keiner gefunden: letzte Stelle von s.
    ''' </summary>
    Public Function str_index_of_any(ByVal texte As IEnumerable(Of String), ByVal s As String, ByVal start As Integer) As Integer
        str_index_of_any = s.Length - 1
        For Each t In texte
            Dim i = s.IndexOf(t, start)
            If i >= 0 AndAlso i < str_index_of_any Then str_index_of_any = i
        Next
    End Function

    ''' <summary>
    ''' Zeilen von s (CR LF, LF oder CR), leere eingeschlossen.
    ''' </summary>
    Public Function split_lines(ByVal s As String) As List(Of String)
        If s Is Nothing Then Return New List(Of String)
        Return s.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf)).ToList
    End Function
#End Region

End Module
