''' <summary>
''' Holds one contour segment, either a straight line or a circular arc, and two operations on it:
''' cutting it down to a given length from its start and reversing its direction. Arcs carry centre,
''' radius, start and end angles in degrees and a direction flag, so both functions work on angles
''' without fitting the circle again.
''' </summary>
Public Module bogenkontur

    Structure bogenkontur_struct
        ''' <summary>
        ''' Startpunkt
        ''' </summary>
        Dim startpunkt As punktstruktur
        ''' <summary>
        ''' Endpunkt
        ''' </summary>
        Dim endpunkt As punktstruktur
        ''' <summary>
        ''' Radius
        ''' </summary>
        Dim radius As Single
        ''' <summary>
        ''' Mittelpunkt (für Berechnung der Werte überflüssig, aber sonst verloren)
        ''' </summary>
        Dim mittelpunkt As punktstruktur
        ''' <summary>
        ''' Wahr wenn Bogen
        ''' </summary>
        Dim is_bogen As Boolean
        ''' <summary>
        ''' Angles in degrees as seen from the centre. class_bogenkontur.create_bogen shifts them
        ''' into 0 to 360.
        ''' </summary>
        Dim startwinkel As Single
        Dim endwinkel As Single
        ''' <summary>
        ''' True when the arc runs clockwise from start to end. bogen_teilstück uses it to choose
        ''' which way round the angle difference is taken.
        ''' </summary>
        Dim uhrzeigersinn As Boolean
        ''' <summary>
        ''' Path length along the arc or line. konturlänge sums it, and bogen_teilstück treats it as
        ''' the full span.
        ''' </summary>
        Dim länge As Single
    End Structure


    ''' <summary>
    ''' Returns a copy that keeps the start and ends after reststrecke along the segment. For arcs
    ''' the end angle moves by the matching fraction of the swept angle and the end point is
    ''' recomputed from centre and radius.
    ''' </summary>
    Public Function bogen_teilstück(bogen As bogenkontur_struct, reststrecke As Single) As bogenkontur_struct
        bogen_teilstück = bogen
        If bogen.is_bogen Then

            Dim bogenwinkel As Single = bogen_teilstück.endwinkel - bogen_teilstück.startwinkel
            ' A difference above 180 in size means the arc crosses 0 degrees. Examples: start 10,
            ' end 350, clockwise gives 340 - 360 = -20; start 350, end 10, counter-clockwise gives
            ' -340 + 360 = 20.
            If abs(bogenwinkel) > 180 Then
                If bogen.uhrzeigersinn Then
                    bogenwinkel = bogen_teilstück.endwinkel - bogen_teilstück.startwinkel - 360
                Else
                    bogenwinkel = bogen_teilstück.endwinkel - bogen_teilstück.startwinkel + 360
                End If
            End If

            ' Length 10, reststrecke 2.5, swept -20 from start 10 gives 10 + 0.25 * -20 = 5.
            bogen_teilstück.endwinkel = bogen_teilstück.startwinkel + reststrecke / bogen_teilstück.länge * bogenwinkel
            ' Wraps back into 0 to 360. For example, start 10, swept -40 and half the length gives
            ' -10, stored as 350.
            If bogen_teilstück.endwinkel < 0 Then bogen_teilstück.endwinkel = 360 + bogen_teilstück.endwinkel
            If bogen_teilstück.endwinkel > 360 Then bogen_teilstück.endwinkel = bogen_teilstück.endwinkel - 360
            bogen_teilstück.endpunkt = punkt_winkel_abstand(bogen_teilstück.mittelpunkt, bogen_teilstück.endwinkel, bogen_teilstück.radius)
        Else
            ' For lines, reststrecke is passed straight on as a distance for interpolation.
            bogen_teilstück.endpunkt = punkt_interpolate_position(bogen.startpunkt, bogen.endpunkt, reststrecke)
        End If
    End Function


    ''' <summary>
    ''' Swaps ends and angles and flips the direction flag, so the same circle is walked backwards.
    ''' Centre, radius and length stay as they are.
    ''' </summary>
    Public Function bogen_umdrehen(bogen As bogenkontur_struct) As bogenkontur_struct
        bogen_umdrehen = bogen
        With bogen_umdrehen
            .startpunkt = bogen.endpunkt
            .endpunkt = bogen.startpunkt
            .startwinkel = bogen.endwinkel
            .endwinkel = bogen.startwinkel
            .uhrzeigersinn = Not bogen.uhrzeigersinn
        End With
    End Function

End Module
