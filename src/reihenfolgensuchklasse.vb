''' <summary>
''' Orders the fräsobjekte items greedily by nearest approach. Each pass of search looks at the
''' unselected items with the given reihenfolge value and takes the one whose anfahrabstand from
''' lastpos is smallest. That item is stamped with the running tatsächlichereihenfolge, adjusted by
''' optimiere_anfahrweg and marked as selected. lastpos and the counter persist between calls, so
''' successive search calls continue the same order from the last approach point.
''' </summary>
Public Class reihenfolgensuchklasse
    Public lastpos As punktstruktur = nullpunkt
    Public tatsächlichereihenfolge As Integer = 0

    Sub search(ByVal reihenfolge As Integer, Optional ByVal werkzeug As Integer = -2, Optional ByVal starttiefe As Single = 0, Optional ByVal typ_loch As Boolean = False)

        With fräsobjekte
            While True
                Dim bestdistanz As anfahrinfostruktur
                bestdistanz.abstand = Single.MaxValue

                Dim beste As Integer

                For i = 0 To .items.Count - 1
                    If .items(i).selected = False AndAlso .items(i).reihenfolge = reihenfolge Then

                        Dim selected_werkzeug As Boolean = False

                        ' werkzeug -2 accepts every item with the given reihenfolge. Otherwise the
                        ' tool, the starting depth and typ_korrekt must all match.
                        If werkzeug = .items(i).werkzeug AndAlso starttiefe = .items(i).starttiefe AndAlso .typ_korrekt(.items(i).typ, typ_loch) Then
                            selected_werkzeug = True
                        End If

                        If selected_werkzeug Or werkzeug = -2 Then
                            Dim dist As anfahrinfostruktur = .items(i).anfahrabstand(lastpos)
                            If dist.abstand < bestdistanz.abstand Then
                                beste = i
                                bestdistanz = dist
                            End If
                        End If
                    End If
                Next

                ' If no candidate is left, the distance stays at Single.MaxValue and the search
                ' ends.
                If Not bestdistanz.abstand < Single.MaxValue Then
                    Exit Sub
                End If

                .items(beste).tatsächlichereihenfolge = tatsächlichereihenfolge
                .optimiere_anfahrweg(beste, bestdistanz)

                .items(beste).selected = True
                ' The next pass measures from the approach point chosen for this item.
                lastpos = bestdistanz.punkt

                tatsächlichereihenfolge += 1
            End While
        End With
    End Sub
End Class
