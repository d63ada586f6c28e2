Public Module Bedingungen

    ''' <summary>
    ''' wahr, wenn bedingung gilt, sonst falsch.
    ''' </summary>
    Public Function iftrue(Of T)(ByVal bedingung As Boolean, ByVal wahr As T, ByVal falsch As T) As T
        If bedingung Then Return wahr
        Return falsch
    End Function

    ''' <summary>
    ''' Gibt den Wert der Marke zurück und setzt sie auf False (einmalige Marke).
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function was_true(ByRef marke As Boolean) As Boolean
        was_true = marke
        marke = False
    End Function

    ''' <summary>
    ''' True, wenn neu von alt abweicht; alt wird dann auf neu gesetzt.
    ''' </summary>
    Public Function was_different_d(ByRef alt As Double, ByVal neu As Double) As Boolean
        If alt = neu Then Return False
        alt = neu
        Return True
    End Function

    ''' <summary>
    ''' True, wenn die Marke False war; die Marke ist danach False (Gegenstück zu was_true).
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function is_false(ByRef marke As Boolean) As Boolean
        Return Not was_true(marke)
    End Function

    ''' <summary>
    ''' True, wenn neu von alt abweicht; alt wird dann auf neu gesetzt.
    ''' </summary>
    Public Function is_different(Of T)(ByVal neu As T, ByRef alt As T) As Boolean
        If Equals(neu, alt) Then Return False
        alt = neu
        Return True
    End Function

    Public Function int_2_bool(ByVal i As Integer) As Boolean
        Return i <> 0
    End Function

End Module
