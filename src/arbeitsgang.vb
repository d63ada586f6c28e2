''' <summary>
''' Holds the settings of one machining pass: tool number and name, diameter, edge radius, step
''' width, allowance, depth step, feed, speed, strategy, preview precision and the strict-order
''' flag. update fills all of them at once and sets exec, so the pass is marked to run. The
''' calculation helpers add the allowance on both sides of the diameter. Präzision prefers a nonzero
''' preview precision and otherwise reads the precision control on dialog_3d_parameters, so a pass
''' built without one follows the dialog.
''' </summary>
Public Class arbeitsgang
    Public exec As Boolean = False
    Public werkzeugnummer As Integer = 0

    Public werkzeugname As String = ""

    Public durchmesser As Single = 0
    Public kantenradius As Single = 0

    Public Schrittweite As Single = 0

    Public aufmass As Single = 0
    Public tiefenzustellung As Single = 0
    Public vorschub As Single = 0
    Public drehzahl As Single = 0

    Public bezeichnung As String = ""

    Public Strategie As stl_Strategien.stl_strategie = stl_Strategien.stl_strategie.x
    Public previewpräzision As Single = 0

    Public strengereihenfolge As Boolean = False

    Function berechnungsdurchmesser() As Single
        ' The allowance is added on both sides: diameter 6 with aufmass 0.5 gives 7, and
        ' berechnungsradius then gives 3.5. A negative aufmass shrinks it.
        Return durchmesser + 2 * aufmass
    End Function

    Function berechnungsradius() As Single
        Return berechnungsdurchmesser() / 2
    End Function

    Function radius() As Single
        Return durchmesser / 2
    End Function

    Function Präzision() As Single
        ' A preview precision of zero counts as unset, so the dialog value is used instead. update
        ' stores whatever präzision it receives, so passing 0 there also selects the dialog value.
        If previewpräzision <> 0 Then
            Return previewpräzision
        End If
        Return dialog_3d_parameters.ud_precision.value
    End Function

    Public Sub New()
    End Sub

    Public Sub New(ByVal exec As Boolean, ByVal werkzeugnummer As Integer)
        Me.exec = exec
        Me.werkzeugnummer = werkzeugnummer
    End Sub

    ''' <summary>
    ''' Übernimmt die Werte eines angehakten Arbeitsgangs (dialog_3d_parameters), wie
    ''' dialog_3d_3.get_arbeitsgangdaten sie setzt: exec wird gesetzt, der Kantenradius ist
    ''' höchstens der halbe Durchmesser, die Schrittweite kommt in Prozent des Durchmessers.
    ''' </summary>
    Public Sub update(ByVal werkzeugnummer As Integer, ByVal werkzeugname As String, ByVal durchmesser As Single, ByVal kantenradius As Single,
                      ByVal schrittweite_prozent As Single, ByVal tiefenzustellung As Single, ByVal aufmass As Single, ByVal vorschub As Single,
                      ByVal drehzahl As Single, ByVal strategie As stl_Strategien.stl_strategie, ByVal präzision As Single, ByVal streng As Boolean)
        exec = True
        Me.werkzeugnummer = werkzeugnummer
        Me.werkzeugname = werkzeugname
        Me.durchmesser = durchmesser
        Me.kantenradius = max2(kantenradius, durchmesser / 2)
        ' Stored as a length, not a percentage: 40 percent at diameter 6 gives a step of 2.4.
        Schrittweite = schrittweite_prozent / 100 * durchmesser
        Me.tiefenzustellung = tiefenzustellung
        Me.aufmass = aufmass
        Me.vorschub = vorschub
        Me.drehzahl = drehzahl
        Me.Strategie = strategie
        previewpräzision = präzision
        strengereihenfolge = streng
    End Sub
End Class
