''' <summary>
''' Lets the mouse pick the point where the current contour tk is cut off. mausmove searches the
''' contour's points first, and its segments only if no point lies within the click tolerance, then
''' stores the cut point and how many points to keep. mausklick truncates tk to that count and
''' appends the cut point, and paint marks the point in red. tk_endindex of -1 means no cut is
''' pending, so mausklick and paint then do nothing.
''' </summary>
Public Class class_Abschneider

    Public tk_endindex As Integer = -1
    Public endpunkt As stuct_punkt.punktstruktur

    Public Sub mausmove(p As stuct_punkt.punktstruktur)
        Dim nearest As Single = Single.MaxValue
        Dim kandidat As Single
        Dim lkandidat As Single
        Dim i As Integer
        tk_endindex = -1
        For i = 0 To tk.count - 1
            kandidat = abstand_3d(p, tk.punkte(i))
            If kandidat < nearest Then
                nearest = kandidat
                ' i + 1 is the count mausklick keeps, so points 0 to i survive.
                tk_endindex = i + 1
                endpunkt = tk.punkte(i)
            End If
        Next
        If Not klick_gültig(nearest, 25) Then
            For i = 0 To tk.count - 2
                Dim linie As struct_linie.linienstruktur
                linie = linie_create(tk.punkte(i), tk.punkte(i + 1))
                lkandidat = abstand_punkt_linie(linie, p)
                If lkandidat < nearest Then
                    nearest = lkandidat
                    tk_endindex = i + 1
                    Dim d1 As Single = abstand_3d(linie.p1, p)
                    Dim d2 As Single = abstand_3d(linie.p2, p)
                    If d1 > 0 Then
                        ' For d1 = 3 and d2 = 1 the fraction passed is 0.75.
                        endpunkt = punkt_interpolate_prozentual(linie.p1, linie.p2, d1 / (d1 + d2))
                    Else
                        endpunkt = linie.p1
                    End If
                End If
            Next
        End If
        If Not klick_gültig(nearest, 25) Then
            tk_endindex = -1
        End If
        neuzeichnen()

    End Sub

    Public Sub mausklick()
        If erzeugungsmodus <> em.abschneiden Then Exit Sub
        If tk_endindex = -1 Then Exit Sub
        tk.count = tk_endindex
        tk.add(endpunkt, True)
        tk_endindex = -1
        neuzeichnen()
    End Sub

    Public Sub paint(e As System.Drawing.Graphics)
        If erzeugungsmodus <> em.abschneiden Then Exit Sub
        If tk_endindex = -1 Then Exit Sub
        drawkreis(e, System.Drawing.Brushes.Red, endpunkt, 5)

    End Sub

End Class
