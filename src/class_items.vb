''' <summary>
''' Holds one machining item and turns it into toolpaths. The item has a source contour (original),
''' the offset path derived from it (offset), that path cut into segments at the tab positions
''' (anbindungen), and the pocket boundary (räumoffset) with its hatch lines (räumlinien).
''' neuberechnen derives these in a fixed order: offset first, then the segments read from offset,
''' then the pocket. The island items' räumoffset must exist before tasche_räumen_linear intersects
''' them. The prog_* methods read the derived data and emit moves through modul_mainwindow.gcode.
''' write and read serialize every persisted field in one fixed order, so the two must change
''' together.
''' </summary>
Public Class class_items
    ''' <summary>
    ''' Tab positions as fractions of offset.länge in 0..1, as returned by
    ''' offset.punktposition_prozentual; they stay valid only while offset keeps its length and
    ''' direction.
    ''' </summary>
    Public anbindungen As New List(Of Single)
    Public startposition As Single = 0
    ''' <summary>
    ''' Indices into original's points; each marks a corner that addfreifräsungen cuts into with an
    ''' out-and-back spike.
    ''' </summary>
    Public freifräsungen As New List(Of Integer)

    Public renderinfo As renderinfo.s_renderinfo

    ''' <summary>
    ''' Indices into modul_mainwindow.fräsobjekte.items; read shifts them by startkontur, and the
    ''' pocket code reads and rewrites those items' räumoffset.
    ''' </summary>
    Public altindex As Int32

    Public name As String = ""
    Public typ As enumerationen.kt

    Public werkzeug As Integer = 0
    ''' <summary>
    ''' Holds its initial value until set; prog_kontur treats anbindungshöhe's identical initial
    ''' value as "no tab height given".
    ''' </summary>
    Public tiefe As Single = 100000000
    Public starttiefe As Single = 0
    Public reihenfolge As Integer = 0

    Public anbindungslänge As Single = 0
    Public anbindungshöhe As Single = 100000000

    Public gravuroffsetrichtung As Integer = 0

    Public has_startpunkt As Boolean = False
    Public has_anfahrpunkt As Boolean = False
    Public anfahrpunkt As stuct_punkt.punktstruktur
    Public durchmesser As Single

    Public bearbeitungszugabe As Single = 0

    ''' <summary>
    ''' Offset, segment and pocket contours below are all derived from original by neuberechnen;
    ''' editing original without calling it leaves them stale.
    ''' </summary>
    Public original As New class_konturen
    Public offset As New class_konturen
    Public räumoffset As New class_konturen
    Public segmente As New class_segmente

    Public gruppe As New List(Of Integer)

    Public selected As Boolean = False
    Public temporary As Boolean = False

    ''' <summary>
    ''' Depth values grow downwards: the prog_* loops run while z &lt; tatsächlichetiefe and retract
    ''' to values minus abbremshöhe.
    ''' </summary>
    Public tatsächlichereihenfolge As Integer = 0
    Public tatsächlichetiefe As Single

    Public textobjekt As Integer = -1

    Public räumen As Boolean = False
    Public inseln As New List(Of Integer)
    Public is_insel_of As Integer
    Public räumverfahren As räumverfahren = Calleza.räumverfahren.linear
    Public räumoptionen As räumoptionen = Calleza.räumoptionen.schnell
    Public räumkonturen As New List(Of class_konturen)
    Public räumeintauchpunkt As stuct_punkt.punktstruktur
    ''' <summary>
    ''' Hatch lines from tasche_räumen_linear; block numbers the scan line each came from, and used
    ''' is set and cleared while programming a depth level.
    ''' </summary>
    Public räumlinien As New List(Of struct_linie.linienstruktur)
    Public räumwinkel As Single = 90
    ''' <summary>
    ''' Gewindedaten eines Gewinde-Items (aus dialog_threads).
    ''' </summary>
    Public gewinde As c_gewinde
    ''' <summary>
    ''' Ausgeblendete Items werden nicht gezeichnet (Menü Items ausblenden/einblenden).
    ''' </summary>
    Public ausgeblendet As Boolean = False

    ''' <summary>
    ''' Clicking near an existing tab removes it, otherwise adds one. With offset.länge 200 and
    ''' anbindungslänge 2 the capture distance is 3*2+2 = 8 units, a fraction of 0.04. Both paths
    ''' rebuild only the segments, because the offset itself is unchanged.
    ''' </summary>
    Public Sub add_anbindungen(ByVal punkt As stuct_punkt.punktstruktur)
        Dim anbindung As Single = offset.punktposition_prozentual(punkt, False)

        For i As Int32 = 0 To anbindungen.Count - 1
            If mathematik.abs((anbindung - anbindungen.Item(i)) * offset.länge) < 3 * Me.anbindungslänge + 2 Then
                anbindungen.RemoveAt(i)
                Me.neuberechnen(False, True, False)
                Exit Sub
            End If
        Next

        Me.anbindungen.Add(anbindung)
        Me.neuberechnen(False, True, False)
        modul_paint_funktionen.neuzeichnen()
    End Sub

    ''' <summary>
    ''' Builds the cut positions consumed pairwise by Offsetkontursegmente_erstellen: segment i runs
    ''' from entry i to entry i+1. Even segments are cut and odd ones are tab gaps.
    ''' </summary>
    Public Function create_anbindungsliste() As List(Of Single)
        Dim anbindungsliste As New List(Of Single)

        ' Without tabs, an open engraving runs 0 to 1, and a closed contour runs once around from
        ' the first tab or from startposition back to itself.
        If typ = kt.gravur Then
            anbindungsliste.Add(0)
            anbindungsliste.Add(1)
        Else
            If anbindungen.Count > 0 Then
                anbindungsliste.Add(anbindungen(0))
                anbindungsliste.Add(anbindungen(0))
            Else
                anbindungsliste.Add(startposition)
                anbindungsliste.Add(startposition)
            End If
        End If

        If anbindungen.Count > 0 Then
            ' A start or approach point disables the gaps: the list keeps its one full-loop pair
            ' and the contour is cut without tabs.
            If has_startpunkt = False And has_anfahrpunkt = False Then
                anbindungsliste.Clear()

                ' Sorts the field in place, so anbindungen stays ascending after this call.
                anbindungen.Sort()

                ' The gap width in fractions is the tab length plus the tool and wirbel diameters,
                ' divided by the contour length. Gaps therefore widen as the tool grows.
                Dim anbindungsbreite As Single = (Me.anbindungslänge + modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) + modul_mainwindow.tools.wirbeldurchmesser(Me.werkzeug)) / Me.offset.länge
                If typ = kt.gravur Then
                    anbindungsliste.Add(0)
                End If


                Dim position As Single
                ' Each tab adds a gap start and end centred on it, wrapping around 1. Tabs at 0.25
                ' and 0.75 with width 0.1 give 0.20, 0.30, 0.70, 0.80.
                For i As Int32 = 0 To anbindungen.Count - 1
                    position = anbindungen.Item(i) - anbindungsbreite / 2
                    If position < 0 Then
                        position = 1 + position
                    End If
                    anbindungsliste.Add(position)
                    position = anbindungen.Item(i) + anbindungsbreite / 2
                    If position > 1 Then
                        position -= 1
                    End If
                    anbindungsliste.Add(position)
                Next

                If typ = kt.gravur Then
                    anbindungsliste.Add(1)
                Else
                    ' A closed contour copies the last gap end to the front so segment 0 wraps
                    ' across 0. The example becomes 0.80, 0.20, 0.30, 0.70, 0.80: cuts 0.80→0.20
                    ' and 0.30→0.70, gaps 0.20→0.30 and 0.70→0.80.
                    anbindungsliste.Insert(0, anbindungsliste.Item(anbindungsliste.Count - 1))
                End If
            End If
        End If

        Return anbindungsliste
    End Function

    Public Sub Offsetkontursegmente_erstellen()
        ' With an empty offset, the existing segments are left as they are.
        If offset.count < 1 Then
            Exit Sub
        End If

        Dim offsetanbindungen As List(Of Single)
        offsetanbindungen = create_anbindungsliste()

        ' The segment counts here must match the list length from create_anbindungsliste minus
        ' one. That is 2n for closed contours with n tabs, 2n+1 for engravings with the extra 0
        ' and 1 ends, and 1 otherwise.
        If Me.typ <> kt.gravur Then
            If anbindungen.Count < 1 Then
                Me.segmente.count = 1
            Else
                Me.segmente.count = anbindungen.Count * 2
            End If

            If Me.has_startpunkt = True Or has_anfahrpunkt = True Then
                Me.segmente.count = 1
            End If
        Else
            If anbindungen.Count < 1 Then
                Me.segmente.count = 1
            Else
                Me.segmente.count = anbindungen.Count * 2 + 1
            End If
        End If

        ' ReDim takes an upper bound, so the arrays get count+1 slots; only slots 0..count-1 are
        ' filled.
        ReDim Me.segmente.konturen(Me.segmente.count)
        ReDim Me.segmente.bogenkonturen(Me.segmente.count)
        For i As Int32 = 0 To Me.segmente.count - 1
            Me.segmente.konturen(i) = offset.segment_von_bis(offsetanbindungen.Item(i), offsetanbindungen.Item(i + 1))
            Me.segmente.bogenkonturen(i) = New class_bogenkontur
            ' Each segment also gets its arc form, which startpunkt, dive_in and prog_bogensegment
            ' read.
            Me.segmente.bogenkonturen(i).berechne_bogenkontur(Me.segmente.konturen(i))
        Next
    End Sub

    ''' <summary>
    ''' Mirrors tab fractions for a contour whose direction was reversed: 0.25 becomes 0.75. The
    ''' order becomes descending until create_anbindungsliste sorts again.
    ''' </summary>
    Public Sub anbindungen_umdrehen()
        For i As Int32 = 0 To anbindungen.Count - 1
            anbindungen.Item(i) = 1 - anbindungen.Item(i)
        Next
    End Sub

    ''' <summary>
    ''' For each marked corner, finds the nearest point of the offset path. It then inserts a point
    ''' at distance radius from the corner, followed by that nearest point again, so the path runs
    ''' out toward the corner and back.
    ''' </summary>
    Private Sub addfreifräsungen(ByVal kontur As class_konturen, ByVal radius As Single)
        Dim position2 As Single
        For Each index As Integer In Me.freifräsungen
            Dim punkt As stuct_punkt.punktstruktur = Me.original.get_punkt(index)
            Dim nearest As struct_misc.nearestindexstruct = kontur.nearestpoint(punkt)
            Dim nearestpoint As stuct_punkt.punktstruktur = nearest.punkt

            position2 = stuct_punkt.abstand_3d(punkt, nearestpoint)

            ' The interpolation puts the new point radius away from the corner along the
            ' corner→nearest line. At distance 5 with radius 3 it lies 3 from the corner and 2
            ' from the path.
            kontur.insert(nearest.index + 1, stuct_punkt.punkt_create(punkt.x * (1 - radius / position2) + nearestpoint.x * (radius / position2), punkt.y * (1 - radius / position2) + nearestpoint.y * (radius / position2), 0, 0))
            kontur.insert(nearest.index + 2, nearestpoint)
        Next
    End Sub

    ''' <summary>
    ''' Toggles a corner: List.Remove returns False when the index was absent, and only then is the
    ''' index added.
    ''' </summary>
    Public Sub addfreifräsecke(ByVal punkt As stuct_punkt.punktstruktur)
        If typ_freifräsbar() = False Then
            Exit Sub
        End If

        Dim nearest As struct_misc.nearestindexstruct = original.nearestpoint(punkt)
        If freifräsungen.Remove(nearest.index) = False Then
            freifräsungen.Add(nearest.index)
        End If
    End Sub

    ''' <summary>
    ''' The order of writes is the file format; read must consume the same fields in the same order.
    ''' </summary>
    Public Sub write(ByVal f As writefile)
        f.io(Me.name)
        Me.original.write(f)
        Me.offset.write(f)
        Me.segmente.write(f)
        Me.räumoffset.write(f)

        f.io(Me.inseln.Count)
        For i As Int32 = 0 To Me.inseln.Count - 1
            f.io(Me.inseln.Item(i))
        Next

        f.io(Me.is_insel_of)

        f.io(Me.räumlinien.Count)
        For i As Int32 = 0 To Me.räumlinien.Count - 1
            ' Each line is written as p1, p2 and block; the used flag is not persisted.
            f.io(Me.räumlinien.Item(i).p1)
            f.io(Me.räumlinien.Item(i).p2)
            f.io(Me.räumlinien.Item(i).block)
        Next
        f.io(Me.räumen)

        f.io(Me.reihenfolge)
        f.io(Me.tiefe)
        f.io(Me.starttiefe)

        f.io(Me.typ)

        f.io(Me.anbindungslänge)
        f.io(Me.anbindungshöhe)
        f.io(anbindungen.Count)
        For i As Int32 = 0 To anbindungen.Count - 1
            f.io(Me.anbindungen.Item(i))
        Next

        f.io(Me.werkzeug)

        f.io(Me.freifräsungen.Count)
        For i As Int32 = 0 To freifräsungen.Count - 1
            f.io(Me.freifräsungen.Item(i))
        Next

        f.io(Me.gravuroffsetrichtung)
        f.io(Me.has_startpunkt)
        f.io(Me.has_anfahrpunkt)
        f.io(Me.anfahrpunkt)

        f.io(Me.gruppe.Count)
        For i As Int32 = 0 To Me.gruppe.Count - 1
            f.io(Me.gruppe.Item(i))
        Next

        f.io(Me.durchmesser)

        f.io(Me.bearbeitungszugabe)

        f.io(Me.textobjekt)
        f.io(Me.räumkonturen.Count)

        For i As Int32 = 0 To Me.räumkonturen.Count - 1
            Me.räumkonturen.Item(i).write(f)
            f.io(räumkonturen.Item(i).kollision)
            f.io(räumkonturen.Item(i).direkteintauchen)
        Next
        f.io(räumverfahren)
        f.io(räumoptionen)
        f.io(räumeintauchpunkt)
        f.io(räumwinkel)
        ' Thread data is stored only for thread items, so read creates gewinde only under the same
        ' condition.
        If Me.typ = kt.thread Then Me.gewinde.opensave(Nothing, f)
    End Sub

    ''' <summary>
    ''' Appends into the lists without clearing them, so it expects a fresh instance. startkontur is
    ''' added to island indices so they point into the list the item is loaded into.
    ''' </summary>
    Public Sub read(ByVal f As readfile, ByVal startkontur As Int32, ByVal version As Int32)
        f.io(Me.name)
        Me.original.read(f)
        Me.offset.read(f)
        Me.segmente.read(f, Me.offset.count)
        Me.räumoffset.read(f)

        Dim inselanzahl As Int32 = 0
        inselanzahl = f.readint32
        For i As Int32 = 0 To inselanzahl - 1
            Me.inseln.Add(f.readint32 + startkontur)
        Next

        Me.is_insel_of = f.readint32

        Dim lin As struct_linie.linienstruktur
        ' The For bound is evaluated once, so the line count is read from the file exactly once
        ' before the loop body reads entries.
        For i As Int32 = 0 To f.readint32 - 1
            f.io(lin.p1)
            f.io(lin.p2)
            ' Files below version 5007 carry no block per line, and none of the stored pocket
            ' contours and pocket settings further down.
            If version >= 5007 Then
                f.io(lin.block)
            End If

            Me.räumlinien.Add(lin)
        Next

        f.io(Me.räumen)
        f.io(Me.reihenfolge)
        f.io(Me.tiefe)
        f.io(Me.starttiefe)

        Me.typ = f.readint32

        f.io(Me.anbindungslänge)
        f.io(Me.anbindungshöhe)
        For i As Int32 = 0 To f.readint32 - 1
            Me.anbindungen.Add(f.readsingle)
        Next

        ' Maps the stored tool number through the translation table before use.
        Me.werkzeug = modul_übersetzungstabelle.übersetzungstabelle(f.readint32)

        For i As Int32 = 0 To f.readint32 - 1
            Me.freifräsungen.Add(f.readint32)
        Next

        f.io(Me.gravuroffsetrichtung)
        f.io(Me.has_startpunkt)
        f.io(Me.has_anfahrpunkt)
        f.io(Me.anfahrpunkt)

        For i As Int32 = 0 To f.readint32 - 1
            Me.gruppe.Add(f.readint32)
        Next

        f.io(Me.durchmesser)

        f.io(Me.bearbeitungszugabe)

        ' textobjekt exists only in files from version 5003 onward; older files keep the default
        ' -1.
        If version >= 5003 Then
            f.io(Me.textobjekt)
        End If

        If version >= 5007 Then
            For i As Int32 = 0 To f.readint32 - 1
                Dim temp As New class_konturen
                temp.read(f)
                f.io(temp.kollision)
                f.io(temp.direkteintauchen)
                räumkonturen.Add(temp)
            Next
            räumverfahren = f.readint32
            Me.räumoptionen = f.readint32
            f.io(räumeintauchpunkt)
            f.io(räumwinkel)
        End If
        If Me.typ = kt.thread Then Me.gewinde = New c_gewinde(f)

        Me.selected = True
    End Sub

    ''' <summary>
    ''' Copies settings, tabs, groups and islands, but not the geometry (original, offset, segments,
    ''' pocket contours, hatch lines) or freifräsungen. The copy needs its own geometry and a
    ''' neuberechnen call. gewinde is assigned rather than rebuilt.
    ''' </summary>
    Public Function copy() As class_items
        Dim temp As New class_items

        With temp
            .name = Me.name
            .typ = Me.typ

            .werkzeug = Me.werkzeug
            .gewinde = Me.gewinde
            .tiefe = Me.tiefe
            .starttiefe = Me.starttiefe
            .reihenfolge = Me.reihenfolge

            For i As Int32 = 0 To Me.anbindungen.Count - 1
                .anbindungen.Add(Me.anbindungen.Item(i))
            Next
            .anbindungslänge = Me.anbindungslänge
            .anbindungshöhe = Me.anbindungshöhe

            .gravuroffsetrichtung = Me.gravuroffsetrichtung
            .has_startpunkt = Me.has_startpunkt
            .has_anfahrpunkt = Me.has_anfahrpunkt
            .anfahrpunkt = Me.anfahrpunkt

            .durchmesser = Me.durchmesser

            .bearbeitungszugabe = Me.bearbeitungszugabe

            For i As Int32 = 0 To Me.gruppe.Count - 1
                .gruppe.Add(Me.gruppe.Item(i))
            Next

            .räumen = Me.räumen
            .räumwinkel = Me.räumwinkel

            .textobjekt = Me.textobjekt
            .is_insel_of = Me.is_insel_of

            For i As Int32 = 0 To Me.inseln.Count - 1
                .inseln.Add(Me.inseln.Item(i))
            Next

            .selected = False
            .temporary = True
        End With

        Return temp
    End Function

    ''' <summary>
    ''' Recomputes in the order offset, segments, pocket. Callers pass False for the stages whose
    ''' inputs did not change; add_anbindungen rebuilds only the segments.
    ''' </summary>
    Public Sub neuberechnen(Optional ByVal berechne_offset As Boolean = True, Optional ByVal berechne_segmente As Boolean = True, Optional ByVal berechne_räumen As Boolean = True)
        ' Drops the cached bounding box so get_area recomputes it from the current data.
        area = Nothing

        ' Drilling, circular pocket, vcarve, stop and thread items have no offset path; they exit
        ' here before any segments or pocket are built.
        If typ_ohne_offsetberechnung() Then
            Exit Sub
        End If

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If berechne_offset Then
            ' The path keeps half the tool diameter plus allowance plus half the wirbel diameter
            ' from the original. With a 6 mm tool, 0.2 allowance and no wirbel that is 3.2.
            offset = berechne_offsetkontur(original, modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) / 2 + Me.bearbeitungszugabe + modul_mainwindow.tools.wirbeldurchmesser(Me.werkzeug) / 2)
            If typ = kt.gravur Then
                ' An offset that collapses below a usable point count (2 for open engraving, 3 for
                ' a closed loop) falls back to the original contour.
                If Me.offset.count < 2 Then
                    Me.offset = Me.original
                End If
            Else
                If Me.offset.count < 3 Then
                    Me.offset = Me.original
                End If
            End If

            ' Direction is flipped after the offset is built, so the tab fractions relate to the
            ' flipped path.
            If Me.kontur_umdrehen Then
                Me.offset = offset.umdrehen()
            End If
        End If

        If berechne_segmente Then
            Offsetkontursegmente_erstellen()
        End If

        If berechne_räumen Then
            If räumen Then
                ' The pocket boundary uses its own, smaller distance from räumoffsetzugabe. A
                ' boundary with fewer than 3 points falls back to the finishing offset.
                räumoffset = berechne_offsetkontur(original, räumoffsetzugabe(Me.typ, False, bearbeitungszugabe))
                If räumoffset.count < 3 Then
                    räumoffset = offset
                End If

                If Me.kontur_umdrehen Then
                    Me.räumoffset = Me.räumoffset.umdrehen()
                End If

                ' Each island's pocket boundary is rebuilt on the island item itself with the
                ' island factor. These items must exist at the stored indices in
                ' fräsobjekte.items.
                For i As Int32 = 0 To inseln.Count - 1
                    With modul_mainwindow.fräsobjekte.items(inseln.Item(i))
                        .räumoffset = .berechne_offsetkontur(.original, räumoffsetzugabe(.typ, True, .bearbeitungszugabe))
                        If .räumoffset.count < 3 Then
                            .räumoffset = .original
                        End If
                        If .kontur_umdrehen Then
                            .räumoffset = .räumoffset.umdrehen
                        End If
                    End With
                Next

                If typ_räumbar() Then
                    tasche_räumen()
                End If
            End If
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Scales half the tool diameter by 0.8, or by 1.2 for an island of a part or for the boundary
    ''' of a hole, then adds allowance and half the wirbel diameter. With a 6 mm tool and 0.2
    ''' allowance: 0.8 gives 2.6, 1.2 gives 3.8.
    ''' </summary>
    Public Function räumoffsetzugabe(ByVal typ As kt, ByVal insel As Boolean, ByVal bearbeitungszugabe As Single) As Single
        Dim räumabstand As Single = 0.8
        If typ = kt.teil Then
            If insel Then
                räumabstand = 1.2
            End If
        End If
        If typ = kt.loch Then
            If insel = False Then
                räumabstand = 1.2
            End If
        End If
        räumabstand = räumabstand * modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) / 2 + bearbeitungszugabe + modul_mainwindow.tools.wirbeldurchmesser(Me.werkzeug) / 2
        Return räumabstand
    End Function

    ''' <summary>
    ''' Casts ten rays of length 10000 from kontur's first point, at angles 0 to 90 in steps of 10.
    ''' Each ray's parity of crossings with the edges of original decides inside for that ray; the
    ''' result needs a majority, more than 5 of the 10, so a ray grazing a vertex cannot flip it
    ''' alone.
    ''' </summary>
    Public Function is_kontur_inside(ByVal kontur As class_konturen) As Boolean
        Dim anzahl As Int32 = 0
        Dim inside As Boolean
        Dim line As struct_linie.linienstruktur
        Dim angle As Single = 0
        Do
            inside = False
            line = struct_linie.linie_create(kontur.first, stuct_punkt.punkt_winkel_abstand(kontur.first, angle, 10000))
            For i2 As Int32 = 0 To Me.original.count - 1
                ' Each edge is formed from point i2-1 to i2, so index -1 pairs the first point
                ' with get_punkt's result for that index.
                If struct_linie.linie_schnittpunkt(line, struct_linie.linie_create(Me.original.get_punkt(i2 - 1), Me.original.get_punkt(i2))).schnittpunkt = True Then
                    inside = Not inside
                End If
            Next
            If inside = True Then
                anzahl += 1
            End If
            angle += 10
        Loop While angle <= 90

        If anzahl > 5 Then
            Return True
        End If

        Return False
    End Function

    Public Structure nearesträumlinienstruktur
        Dim gefunden As Boolean
        Dim linie As struct_linie.linienstruktur
    End Structure

    Public Structure schnittpunktstruct
        Dim punkt As stuct_punkt.punktstruktur
        Dim position As Single
    End Structure

    ''' <summary>
    ''' Returns the entry point of this item and its distance from lastpos, used to compare items.
    ''' nearestpoint and nearestsegment stay -1 unless the contour search below sets them.
    ''' </summary>
    Public Function anfahrabstand(ByVal lastpos As stuct_punkt.punktstruktur) As items.anfahrinfostruktur
        Dim anfahrinfo As New items.anfahrinfostruktur
        Dim newdistance As Single

        anfahrinfo.abstand = Single.MaxValue
        anfahrinfo.nearestpoint = -1
        anfahrinfo.nearestsegment = -1

        Select Case typ
            Case kt.bohrung, kt.kreistasche, kt.vcarve, kt.halt, kt.thread
                anfahrinfo.punkt = original.first()
                anfahrinfo.abstand = stuct_punkt.abstand_3d(anfahrinfo.punkt, lastpos)
            Case kt.gravur
                anfahrinfo.punkt = segmente.konturen(0).punkte(0)
                anfahrinfo.abstand = stuct_punkt.abstand_3d(anfahrinfo.punkt, lastpos)
            Case kt.teil, kt.loch
                ' An empty first segment yields the origin at distance 0.
                If segmente.konturen(0).count = 0 Then
                    anfahrinfo.punkt = stuct_punkt.punkt_create(0)
                    anfahrinfo.abstand = 0
                ElseIf has_startpunkt Then
                    anfahrinfo.punkt = segmente.konturen(0).punkte(0)
                    anfahrinfo.abstand = stuct_punkt.abstand_3d(anfahrinfo.punkt, lastpos)
                ElseIf has_anfahrpunkt Then
                    anfahrinfo.punkt = anfahrpunkt
                    anfahrinfo.abstand = stuct_punkt.abstand_3d(anfahrinfo.punkt, lastpos)
                Else
                    ' Without tabs the loop may be entered at any of its points, so the nearest
                    ' point of segment 0 is searched.
                    If anbindungen.Count = 0 Then
                        For i2 As Int32 = 0 To Me.segmente.konturen(0).count - 1
                            newdistance = stuct_punkt.abstand_3d(segmente.konturen(0).punkte(i2), lastpos)
                            If newdistance < anfahrinfo.abstand Then
                                anfahrinfo.punkt = segmente.konturen(0).punkte(i2)
                                anfahrinfo.abstand = newdistance
                                anfahrinfo.nearestpoint = i2
                            End If
                        Next
                    Else
                        ' With tabs only even segments are cuts, so only their start points are
                        ' candidate entries.
                        For i2 As Int32 = 0 To Me.segmente.count - 1
                            If i2 Mod 2 = 0 Then
                                newdistance = stuct_punkt.abstand_3d(segmente.konturen(i2).punkte(0), lastpos)
                                If newdistance < anfahrinfo.abstand Then
                                    anfahrinfo.punkt = segmente.konturen(i2).punkte(0)
                                    anfahrinfo.abstand = newdistance
                                    anfahrinfo.nearestsegment = i2
                                End If
                            End If
                        Next
                    End If
                End If
        End Select

        Return anfahrinfo
    End Function

    Public Function typ_anbindbar() As Boolean
        Return typ = kt.teil Or typ = kt.loch Or typ = kt.gravur
    End Function

    Public Function typ_freifräsbar() As Boolean
        Return typ = kt.teil Or typ = kt.loch Or typ = kt.gravur
    End Function

    Public Function typ_automatisch_freifräsbar() As Boolean
        Return typ = kt.teil Or typ = kt.loch
    End Function

    Public Function typ_startpunkt_möglich() As Boolean
        Return typ = kt.teil Or typ = kt.loch
    End Function

    Public Function typ_ohne_offsetberechnung() As Boolean
        Return typ = kt.bohrung Or typ = kt.halt Or typ = kt.kreistasche Or typ = kt.vcarve Or typ = kt.thread
    End Function

    Public Function typ_räumbar() As Boolean
        Return typ = kt.teil Or typ = kt.loch
    End Function

    ''' <summary>
    ''' Outer contours (teil) and holes (loch) need opposite directions for the same milling mode,
    ''' so each is reversed under the opposite gleichlauf setting.
    ''' </summary>
    Public Function kontur_umdrehen() As Boolean
        Dim peropa As Boolean = False

        If typ = kt.teil Then
            If modul_einstellungen.gleichlauf Then
                peropa = True
            End If
        End If

        If typ = kt.loch Then
            If modul_einstellungen.gleichlauf = False Then
                peropa = True
            End If
        End If

        Return peropa
    End Function

    Public area As minmax
    ''' <summary>
    ''' Cached until neuberechnen resets area. A drilling spans its centre ± tool radius, a circular
    ''' pocket its centre ± half its diameter, everything else the bounds of original.
    ''' </summary>
    Public Function get_area() As minmax
        If area Is Nothing Then
            area = New minmax

            Select Case typ
                Case kt.bohrung
                    area.min = stuct_punkt.punkt_minus(original.first, stuct_punkt.punkt_create(modul_mainwindow.tools.g(te.radius, werkzeug)))
                    area.max = stuct_punkt.punkt_plus(original.first, stuct_punkt.punkt_create(modul_mainwindow.tools.g(te.radius, werkzeug)))
                Case kt.kreistasche
                    area.min = stuct_punkt.punkt_minus(original.first, stuct_punkt.punkt_create(Me.durchmesser / 2))
                    area.max = stuct_punkt.punkt_plus(original.first, stuct_punkt.punkt_create(Me.durchmesser / 2))
                Case Else
                    area.check(original)
            End Select
        End If

        Return area
    End Function

    ''' <summary>
    ''' Builds the path at distance radius from kontur, corner by corner. Holes go to one side (+1),
    ''' parts and engravings with a set direction to the other. An engraving with
    ''' gravuroffsetrichtung 0 returns kontur unchanged.
    ''' </summary>
    Public Function berechne_offsetkontur(ByVal kontur As class_konturen, ByVal radius As Single) As class_konturen
        Dim offsetkontur As New class_konturen

        If kontur.count < 1 Then
            Return offsetkontur
        End If

        If typ = kt.teil Or typ = kt.loch Or (typ = kt.gravur And Me.gravuroffsetrichtung <> 0) Then

            Dim offsetrichtung As Single
            If typ = kt.loch Then
                offsetrichtung = 1
            Else
                offsetrichtung = -1
            End If
            If typ = kt.gravur Then
                offsetrichtung = Me.gravuroffsetrichtung
            End If

            Dim kleinereradius As Int32 = 0

            Dim groesserereradius As Int32 = kontur.count - 1

            ' Open engravings skip their two end points in the loop and instead get a
            ' perpendicular offset of the first and last edge, so the path does not wrap from end
            ' to start.
            If typ = kt.gravur Then
                kleinereradius = 1
                groesserereradius = kontur.count - 2

                offsetkontur.add(offsetberechnung.zweipunktoffset(kontur.first, kontur.second, radius, offsetrichtung * -1), True)
            End If

            ' lmatrix collects every processed edge of the source contour; offsetkorrektur later
            ' measures offset points against it.
            Dim lmatrix As New struct_linie.linematrix(New minmax(kontur))
            For i As Int32 = kleinereradius To groesserereradius
                lmatrix.add(kontur.get_punkt(i), kontur.get_punkt(i - 1))
                Dim angle As Single
                angle = stuct_punkt.punkt_linienwinkel(kontur.get_punkt(i - 1), kontur.get_punkt(i), kontur.get_punkt(i + 1))

                ' The sign is flipped for parts and for engraving direction -1, so the thresholds
                ' below mean the same corner kind on every offset side.
                If typ = kt.teil Then
                    angle = angle * -1
                End If

                If typ = kt.gravur Then
                    If Me.gravuroffsetrichtung = -1 Then
                        angle = angle * -1
                    End If
                End If


                'konvexe ecke
                If angle < -0.5 Then
                    Dim point As stuct_punkt.punktstruktur = offsetberechnung.dreipunktoffset(kontur.get_punkt(i - 1), kontur.get_punkt(i), kontur.get_punkt(i + 1), radius, offsetrichtung)
                    Dim dist As Single = stuct_punkt.abstand_2d(point, kontur.get_punkt(i))
                    ' A very sharp corner puts the miter point far out; beyond 10 times the radius
                    ' the corner point itself is used instead.
                    If dist > 10 * radius Then
                        point = kontur.get_punkt(i)
                    End If

                    offsetkontur.add(point, True)
                    Continue For
                End If

                'konkave ecke
                If angle > 0.5 Then
                    Dim p1 As stuct_punkt.punktstruktur = offsetberechnung.zweipunktoffset(kontur.get_punkt(i), kontur.get_punkt(i - 1), radius, offsetrichtung)
                    Dim p2 As stuct_punkt.punktstruktur = offsetberechnung.zweipunktoffset(kontur.get_punkt(i), kontur.get_punkt(i + 1), radius, offsetrichtung * -1)
                    Dim angle1 As Double = mathematik.linienwinkel(kontur.get_punkt(i), p1)
                    Dim angle2 As Double = mathematik.linienwinkel(kontur.get_punkt(i), p2)


                    ' If the two edge offsets at the corner are more than 0.1 apart, the gap is
                    ' filled with an arc around the corner point; otherwise one miter point
                    ' suffices.
                    If stuct_punkt.abstand_2d(p1, p2) > 0.1 Then
                        If angle1 < angle2 Then
                            angle1 += 360
                        End If

                        Dim schritte As Single
                        If typ = kt.loch Or (typ = kt.gravur And offsetrichtung = 1) Then
                            ' Roughly 2-degree steps: a span of 90 gives round(45) = 45 steps of
                            ' -2, so angles 100, 98 … 10 add 46 arc points.
                            schritte = -(angle1 - angle2) / mathematik.round((angle1 - angle2) / 2)
                        Else
                            ' This branch walks the other way round by raising angle2 by 360 and
                            ' stepping upward.
                            angle2 += 360
                            schritte = (angle2 - angle1) / mathematik.round((angle2 - angle1) / 2)
                        End If

                        For winkel As Double = angle1 To angle2 Step schritte
                            offsetkontur.add(stuct_punkt.punkt_winkel_abstand(kontur.get_punkt(i), winkel, radius), True)
                        Next
                    Else
                        offsetkontur.add(offsetberechnung.dreipunktoffset(kontur.get_punkt(i - 1), kontur.get_punkt(i), kontur.get_punkt(i + 1), radius, offsetrichtung), True)
                    End If

                    Continue For
                End If

                'lineare ecke
                offsetkontur.add(offsetberechnung.zweipunktoffset(kontur.get_punkt(i), kontur.get_punkt(i - 1), radius, offsetrichtung), True)
            Next

            If typ = kt.teil Or typ = kt.loch Then
                ' Closed contours repeat their first point at the end so the path is closed
                ' explicitly.
                offsetkontur.add(offsetkontur.first, True)
            End If

            If typ = kt.gravur Then
                offsetkontur.add(offsetberechnung.zweipunktoffset(kontur.last, kontur.secondlast, radius, offsetrichtung), True)
            End If

            ' The correction runs before the corner spikes are inserted, so the spikes are not
            ' pulled back by the radius check.
            offsetkorrektur(lmatrix, offsetkontur, radius)
            addfreifräsungen(offsetkontur, radius)
        End If

        If typ = kt.gravur Then
            If Me.gravuroffsetrichtung = 0 Then
                offsetkontur = kontur
            End If
        End If

        Return offsetkontur
    End Function

    ''' <summary>
    ''' Moves or drops offset points closer to the source edges than radius minus 0.001. Such points
    ''' arise where offsets of neighbouring edges cross each other.
    ''' </summary>
    Private Sub offsetkorrektur(ByVal lmatrix As struct_linie.linematrix, ByVal kontur As class_konturen, ByVal radius As Single)
        Dim toleranz As Single = 0.001
        Dim y As Single
        ' The flag array has count+1 slots (VB upper bound), so flag(i + 1) stays in range when i
        ' is the last index.
        Dim flag(kontur.count) As Boolean
        Dim flagcount As Int32
        Dim newpoint As stuct_punkt.punktstruktur

        Dim targetdistance As Single
        Dim pos As Single
        Dim newindex As Int32


        ' In text mode, a path with more than 20 percent of its points too close is left
        ' uncorrected instead of being pulled apart.
        If Arbeitsmodusmodul.arbeitsmodus = Arbeitsmodusmodul.am.text Then
            For i As Int32 = 0 To kontur.count - 1
                If lmatrix.abstand(kontur.get_punkt(i), radius) - radius < -toleranz Then
                    flagcount += 1
                End If
            Next

            If flagcount / kontur.count > 0.2 Then
                Exit Sub
            End If
        End If


        For i As Int32 = 0 To kontur.count - 1
            If lmatrix.abstand(kontur.get_punkt(i), radius) - radius < -toleranz Then
                flag(i) = False

                targetdistance = 0.1

                ' Walks from the bad point toward its successor in tenths of the edge. The first
                ' valid sample becomes the anchor to which both endpoints are bisected, and both
                ' are marked valid.
                Do
                    newpoint = stuct_punkt.punkt_interpolate_prozentual(kontur.get_punkt(i), kontur.get_punkt(i + 1), targetdistance)
                    If lmatrix.abstand(newpoint, radius) - radius >= -toleranz Then
                        kontur.punkte(i) = iterate_endpunkt(lmatrix, newpoint, kontur.get_punkt(i), radius)
                        kontur.punkte(i + 1) = iterate_endpunkt(lmatrix, newpoint, kontur.get_punkt(i + 1), radius)

                        flag(i) = True
                        flag(i + 1) = True
                        Exit Do
                    End If
                    targetdistance += 0.1
                Loop While targetdistance <= 1
            Else
                flag(i) = True
            End If
        Next

        ' Points still invalid after the forward pass try the same search toward their
        ' predecessor.
        For i As Int32 = 0 To kontur.count - 1
            If flag(i) = False Then
                targetdistance = 0.1
                Do
                    newpoint = stuct_punkt.punkt_interpolate_prozentual(kontur.get_punkt(i), kontur.get_punkt(i - 1), targetdistance)
                    If lmatrix.abstand(newpoint, radius) - radius >= -toleranz Then
                        kontur.punkte(i) = iterate_endpunkt(lmatrix, newpoint, kontur.get_punkt(i), radius)
                        flag(i) = True
                        Exit Do
                    End If
                    targetdistance += 0.1
                Loop While targetdistance <= 1
            End If
        Next

        ' Compacts the array in place, keeping only flagged points in order; points with no valid
        ' sample in either direction are dropped.
        newindex = 0
        For i As Int32 = 0 To kontur.count - 1
            If flag(i) = True Then
                kontur.punkte(newindex) = kontur.punkte(i)
                newindex += 1
            End If
        Next

        kontur.count = newindex

        y = 0
        For i As Int32 = 0 To kontur.count - 1
            pos = lmatrix.abstand(stuct_punkt.punkt_interpolate_prozentual(kontur.get_punkt(i), kontur.get_punkt(i + 1), 0.5), radius) - radius
            If pos < y Then
                y = pos
            End If
        Next
    End Sub

    ''' <summary>
    ''' Bisection between a valid startpunkt and an invalid endpunkt until they are 0.0005 apart. A
    ''' midpoint counts as valid within 0.00025 of the radius. The last tested midpoint is returned,
    ''' or startpunkt when none is tested.
    ''' </summary>
    Private Function iterate_endpunkt(ByVal lmatrix As struct_linie.linematrix, ByVal startpunkt As stuct_punkt.punktstruktur, ByVal endpunkt As stuct_punkt.punktstruktur, ByVal radius As Single) As stuct_punkt.punktstruktur
        Dim a3 As stuct_punkt.punktstruktur = startpunkt
        ' Each pass halves the gap, so a gap of 1 reaches 0.0005 after 11 passes.
        Do While stuct_punkt.abstand_2d(startpunkt, endpunkt) > 0.0005
            a3 = stuct_punkt.punkt_mittelpunkt(startpunkt, endpunkt)
            If lmatrix.abstand(a3, radius) - radius >= -0.00025 Then
                startpunkt = a3
            Else
                endpunkt = a3
            End If
        Loop
        Return a3
    End Function

    ''' <summary>
    ''' A set approach point overrides every type-specific start.
    ''' </summary>
    Public Function startpunkt() As stuct_punkt.punktstruktur
        Dim punkt As stuct_punkt.punktstruktur

        Select Case typ
            Case kt.bohrung, kt.vcarve, kt.halt, kt.thread
                punkt = original.first()
            Case kt.kreistasche
                ' A pocket no wider than the tool (after allowance on both sides) is entered at
                ' its centre. Otherwise it starts on a ring of 0.9 tool radius, capped at the
                ' largest radius that fits: diameter 20 with a 6 mm tool and no allowance gives
                ' min(2.7, 7) = 2.7.
                If durchmesser - 2 * bearbeitungszugabe <= modul_mainwindow.tools.g(te.durchmesser, werkzeug) Then
                    punkt = original.first()
                Else
                    Dim radius As Single = 0.9 * modul_mainwindow.tools.g(te.durchmesser, werkzeug) / 2
                    Dim maxradius As Single = durchmesser / 2 - modul_mainwindow.tools.g(te.durchmesser, werkzeug) / 2 - bearbeitungszugabe
                    If radius > maxradius Then
                        radius = maxradius
                    End If

                    punkt = stuct_punkt.punkt_winkel_abstand(original.first, 0, radius)
                End If
            Case kt.teil, kt.loch, kt.gravur
                ' Contour types start at the first arc of segment 0, which create_anbindungsliste
                ' places after the wrap-around gap.
                punkt = segmente.bogenkonturen(0).bogenkontur(0).startpunkt
        End Select

        If has_anfahrpunkt Then
            punkt = anfahrpunkt
        End If

        Return punkt
    End Function

    ''' <summary>
    ''' Peck drilling: each cycle rapids to abbremshöhe above the depth reached, feeds one
    ''' zustellung deeper, and retracts to the start level unless the final depth is reached.
    ''' </summary>
    Public Sub prog_bohrung()
        Dim z As Single
        z = starttiefe
        modul_mainwindow.gcode.anfahren(startpunkt)

        Do While z < tatsächlichetiefe
            modul_mainwindow.gcode.g00z(z - modul_mainwindow.einstellungen.abbremshöhe)
            z = next_z(z)
            modul_mainwindow.gcode.g01(z, False)
            If z < tatsächlichetiefe Then
                modul_mainwindow.gcode.g00z(starttiefe - modul_mainwindow.einstellungen.abbremshöhe)
            End If
        Loop

        modul_mainwindow.gcode.ausfahren()
    End Sub

    ''' <summary>
    ''' Rapids to just above the start level, then helixes on the given radius down to the final
    ''' depth.
    ''' </summary>
    Public Sub prog_helixbohrung(ByVal radius As Single)
        modul_mainwindow.gcode.anfahren(startpunkt)
        modul_mainwindow.gcode.g00z(starttiefe - modul_mainwindow.einstellungen.abbremshöhe)

        helix_2_level(original.first, radius, tatsächlichetiefe)

        modul_mainwindow.gcode.ausfahren()
    End Sub

    ''' <summary>
    ''' Thread milling: down to the thread depth in the middle of the hole (beside the pin for an
    ''' outside thread), out to the thread radius, then one full circle per pitch up to the start
    ''' depth. Counter-clockwise while climbing cuts a right-hand thread, clockwise a left-hand one.
    ''' </summary>
    Public Sub prog_gewinde()
        Dim werkzeugradius As Single = modul_mainwindow.tools.g(te.radius, Me.werkzeug)
        ' An internal thread runs the tool centre on half the nominal diameter minus the tool
        ' radius: M10 with a 2 mm radius tool gives 3.
        Dim radius As Single = CSng(gewinde.nenndurchmesser / 2) - werkzeugradius
        Dim frei As stuct_punkt.punktstruktur = original.first()
        If gewinde.external Then
            ' An external thread runs outside the core diameter; the free point lies two tool
            ' radii further out so the tool descends beside the pin.
            radius = CSng(gewinde.nenndurchmesser / 2 - gewinde.thread_height_external) + werkzeugradius
            frei = stuct_punkt.punkt_winkel_abstand(original.first(), 0, radius + 2 * werkzeugradius)
        End If
        Dim z As Single = Math.Min(starttiefe + CSng(gewinde.thread_depth), tatsächlichetiefe)

        modul_mainwindow.gcode.anfahren(frei)
        modul_mainwindow.gcode.g00z(starttiefe - modul_mainwindow.einstellungen.abbremshöhe)
        modul_mainwindow.gcode.g01(z, False)
        modul_mainwindow.gcode.g01(stuct_punkt.punkt_winkel_abstand(original.first(), 0, radius), True)
        ' Climbs one pitch per circle and clamps the last step at starttiefe. Depth 10 with pitch
        ' 1.5 goes 8.5, 7, 5.5, 4, 2.5, 1, 0: seven circles. A pitch of zero or less skips the
        ' circles.
        Do While z > starttiefe AndAlso gewinde.thread_pitch > 0
            z = Math.Max(z - CSng(gewinde.thread_pitch), starttiefe)
            modul_mainwindow.gcode.g23_vollkreis(original.first(), radius, gewinde.lefthand, z, True)
        Loop
        modul_mainwindow.gcode.g01(frei, True)
        modul_mainwindow.gcode.ausfahren()
    End Sub

    ''' <summary>
    ''' Starts from the z of the last emitted move and descends by zustellung per full circle until
    ''' zieltiefe.
    ''' </summary>
    Public Sub helix_2_level(ByVal mitte As stuct_punkt.punktstruktur, ByVal radius As Single, ByVal zieltiefe As Single)
        Dim zustellung As Single = modul_mainwindow.tools.g(te.zustellung, Me.werkzeug)
        ' A plunge angle below 90 sets the descent per revolution to the circumference times the
        ' tangent of that angle. The result is passed through mathematik.limit with the bounds
        ' 0.05 and the tool's zustellung.
        If modul_mainwindow.tools.g(te.eintauchwinkel, Me.werkzeug) < 90 Then
            zustellung = radius * 2 * CSng(Math.PI) * mathematik.tan(modul_mainwindow.tools.g(te.eintauchwinkel, Me.werkzeug))
        End If
        mathematik.limit(zustellung, 0.05, modul_mainwindow.tools.g(te.zustellung, Me.werkzeug))

        Dim z As Single
        z = modul_mainwindow.gcode.lastline.p.z

        Do While z < zieltiefe
            z += zustellung
            mathematik.max(z, zieltiefe)
            modul_mainwindow.gcode.g23_vollkreis(mitte, radius, (modul_einstellungen.gleichlauf = False), z, False)
        Loop

        ' A further full circle at the final z follows the descending circles.
        modul_mainwindow.gcode.g23_vollkreis(mitte, radius, (modul_einstellungen.gleichlauf = False), z, False)
    End Sub

    ''' <summary>
    ''' Three cases: a pocket no wider than the tool is drilled, and one whose spiral radii coincide
    ''' after mathematik.max is helix-drilled. Otherwise each depth level is helixed down on the
    ''' small radius and spiralled out to the wall.
    ''' </summary>
    Public Sub prog_kreistasche()
        Dim maxradius As Single = 0.9 * modul_mainwindow.tools.g(te.radius, Me.werkzeug)
        Dim maxradius2 As Single = Me.durchmesser / 2 - modul_mainwindow.tools.g(te.radius, Me.werkzeug) - bearbeitungszugabe
        mathematik.max(maxradius, maxradius2)

        If durchmesser - 2 * bearbeitungszugabe <= modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) Then
            prog_bohrung()
        ElseIf maxradius = maxradius2 Then
            prog_helixbohrung(maxradius2)
        Else

            Dim z As Single = starttiefe
            modul_mainwindow.gcode.anfahren(startpunkt)
            modul_mainwindow.gcode.g00z(starttiefe - modul_mainwindow.einstellungen.abbremshöhe)

            helix_2_level(original.first, maxradius, z)

            Do While z < tatsächlichetiefe
                z = next_z(z)
                modul_mainwindow.gcode.g00(startpunkt())

                helix_2_level(original.first, maxradius, z)

                Dim lastradius As Single
                Dim radius As Single = maxradius
                lastradius = radius

                ' Each turn has 16 segments of 22.5 degrees. Each segment widens the radius by
                ' diameter*räumzustellung/1600, so a full turn widens by räumzustellung percent of
                ' the diameter: 6 mm at 40 gives 2.4 per turn, 0.15 per segment.
                Do
                    For i As Int32 = 0 To 15
                        radius += modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) * modul_mainwindow.tools.g(te.räumzustellung, Me.werkzeug) / 1600
                        mathematik.max(radius, maxradius2)
                        spiralsegment(lastradius, radius, i * 22.5, (i + 1) * 22.5, z, modul_einstellungen.gleichlauf = False, True)
                        lastradius = radius

                        ' The spiral ends as soon as the radius reaches maxradius2, even mid-turn;
                        ' a full circle at that radius finishes the wall.
                        If radius = maxradius2 Then
                            Exit Do
                        End If
                    Next
                Loop
                modul_mainwindow.gcode.g23_vollkreis(original.punkte(0), maxradius2, modul_einstellungen.gleichlauf = False, z, True)
            Loop

            modul_mainwindow.gcode.ausfahren()
        End If
    End Sub

    ''' <summary>
    ''' Approximates one spiral piece by the arc through the current position, the point at the mean
    ''' angle and mean radius, and the end point. Angles are negated for clockwise so increasing
    ''' segment angles still progress along the spiral.
    ''' </summary>
    Public Sub spiralsegment(ByVal startradius As Single, ByVal endradius As Single, ByVal startwinkel As Single, ByVal endwinkel As Single, ByVal z As Single, ByVal uhrzeigersinn As Boolean, ByVal schnell As Boolean)
        If uhrzeigersinn Then
            startwinkel = -startwinkel
            endwinkel = -endwinkel
        End If

        Dim test As stuct_punkt.punktstruktur = stuct_punkt.punkt_winkel_abstand(original.punkte(0), (startwinkel + endwinkel) / 2, (startradius + endradius) / 2)
        Dim newpoint As stuct_punkt.punktstruktur = stuct_punkt.punkt_winkel_abstand(original.punkte(0), endwinkel, endradius)
        Dim radusmitte As stuct_punkt.punktstruktur = stuct_punkt.punkt_kreismittelpunkt(modul_mainwindow.gcode.lastline.p, test, newpoint)

        modul_mainwindow.gcode.g23(radusmitte, newpoint, stuct_punkt.abstand_2d(radusmitte, newpoint), mathematik.linienwinkel(radusmitte, modul_mainwindow.gcode.lastline.p), mathematik.linienwinkel(radusmitte, newpoint), uhrzeigersinn, z, schnell)
    End Sub

    ''' <summary>
    ''' Cuts the segments level by level down to tatsächlichetiefe. Even segments are cut at the
    ''' level and odd segments (tab gaps) stop at startmachen, which leaves the tabs standing.
    ''' </summary>
    Public Sub prog_kontur()
        modul_mainwindow.gcode.start_floop(Me.werkzeug)

        Dim actualz As Single
        Dim targetz As Single
        actualz = starttiefe
        targetz = next_z(starttiefe)
        modul_mainwindow.gcode.anfahren(startpunkt)

        Dim startmachen As Single
        ' When anbindungshöhe still holds its initial value, tabs are not kept: startmachen falls
        ' to starttiefe. Otherwise the tab is anbindungshöhe tall: final depth 10 with tab height
        ' 2 gives startmachen 8. A negative result also falls back to starttiefe.
        If anbindungshöhe = 100000000 Then
            startmachen = starttiefe
        Else
            startmachen = tatsächlichetiefe - anbindungshöhe
        End If

        If startmachen < 0 Then
            startmachen = starttiefe
        End If

        Do 'target z loop
            ' With an approach point the tool feeds down there at each level and then moves in to
            ' the contour start; after the level it returns there.
            If has_anfahrpunkt Then
                modul_mainwindow.gcode.g01(targetz, False)
                modul_mainwindow.gcode.g01(segmente.bogenkonturen(0).bogenkontur(0).startpunkt, True)
            End If

            For i As Int32 = 0 To segmente.count - 1
                If i Mod 2 = 0 Then
                    modul_mainwindow.gcode.nc_schnitt_an()

                    ' Cut segments ramp in at the first segment and, once the level is below
                    ' startmachen, after every tab, because the tool was raised to startmachen
                    ' over the tab.
                    If targetz > startmachen Or i = 0 Then
                        dive_in(i, actualz, targetz)
                    End If

                    prog_bogensegment(i, targetz)
                Else
                    modul_mainwindow.gcode.nc_schnitt_aus()
                    ' Tab gaps are cut at the current level while it is still above startmachen;
                    ' below it they run at startmachen. With startmachen 8, levels 6 and 10 cross
                    ' the tab at 6 and 8.
                    If targetz < startmachen Then
                        modul_mainwindow.gcode.g00z(targetz)
                        prog_bogensegment(i, targetz)
                    Else
                        modul_mainwindow.gcode.g00z(startmachen)
                        prog_bogensegment(i, startmachen)
                    End If
                End If
            Next

            If has_anfahrpunkt Then
                modul_mainwindow.gcode.g01(anfahrpunkt, True)
            End If

            If typ = kt.gravur Then
                If targetz <> tatsächlichetiefe Then
                    ' An open engraving whose ends lie more than 0.05 apart must go back to its
                    ' start between levels, so the tool retracts and re-approaches.
                    If stuct_punkt.punkt_vergleich(segmente.konturen(0).first, segmente.konturen(segmente.count - 1).last, 0.05) = False Then
                        modul_mainwindow.gcode.ausfahren()
                        modul_mainwindow.gcode.anfahren(startpunkt)
                    End If
                End If
            End If

            actualz = targetz

            ' The loop relies on next_z returning tatsächlichetiefe exactly at the last level.
            If targetz = tatsächlichetiefe Then
                Exit Do
            End If

            targetz = next_z(targetz)
        Loop

        modul_mainwindow.gcode.ausfahren()
        modul_mainwindow.gcode.stop_floop()
    End Sub

    ''' <summary>
    ''' Ramps into the segment: forward along its arcs while descending half the depth, then back
    ''' along the same arcs for the other half, so full depth is reached at the segment start.
    ''' </summary>
    Public Sub dive_in(ByVal segment As Int32, ByVal z_start As Single, ByVal z_end As Single)
        Dim eintauchstrecke As Single = modul_mainwindow.tools.eintauchstrecke(z_start - z_end, Me.werkzeug)

        ' Nothing to do when the last move already ended at the target depth, as after a tab cut
        ' at the same level.
        If modul_mainwindow.gcode.lastline.p.z = z_end Then
            Exit Sub
        End If

        ' A tool still above the braking height is first rapided down to abbremshöhe above
        ' z_start.
        If modul_mainwindow.gcode.lastline.p.z < z_start - modul_mainwindow.einstellungen.abbremshöhe Then
            modul_mainwindow.gcode.g00z(z_start - modul_mainwindow.einstellungen.abbremshöhe)
        End If

        Dim konturlänge As Single

        Dim objekt As class_bogenkontur = segmente.bogenkonturen(segment)
        If eintauchstrecke = 0 Then
            modul_mainwindow.gcode.g01(z_end, False)
        Else
            konturlänge = objekt.konturlänge
            ' The ramp is capped at 99 percent of the segment's length so it fits on the segment.
            If konturlänge * 0.99 < eintauchstrecke Then
                eintauchstrecke = konturlänge * 0.99
            End If

            ' Depth per unit of travel, halved for the out-and-back ramp: going from 0 to 2 over
            ' 10 units gives 0.1 per unit, z 1 at the turn and 2 back at the start.
            Dim zustellung As Single = (z_end - z_start) / (eintauchstrecke * 2)
            Dim strecke As Single
            strecke = 0

            modul_mainwindow.gcode.g01(z_start, False)

            For i As Int32 = 0 To objekt.count - 1
                strecke += objekt.bogenkontur(i).länge

                If strecke < eintauchstrecke Then
                    prog_bogenpunkt(objekt.bogenkontur(i), z_start + strecke * zustellung)
                Else
                    ' The arc that crosses the ramp length is split at the remaining distance. The
                    ' partial arc is cut forward and reversed, then the earlier arcs are cut in
                    ' reverse order back to the start.
                    Dim reststrecke As Single = eintauchstrecke - strecke + objekt.bogenkontur(i).länge
                    If reststrecke > 0 Then
                        Dim temp As bogenkontur.bogenkontur_struct = bogenkontur.bogen_teilstück(objekt.bogenkontur(i), reststrecke)
                        strecke = eintauchstrecke
                        prog_bogenpunkt(temp, z_start + strecke * zustellung)
                        strecke += reststrecke
                        prog_bogenpunkt(bogenkontur.bogen_umdrehen(temp), z_start + strecke * zustellung)
                        i -= 1
                    End If


                    Do While i >= 0
                        strecke += objekt.bogenkontur(i).länge
                        prog_bogenpunkt(bogenkontur.bogen_umdrehen(objekt.bogenkontur(i)), z_start + strecke * zustellung)
                        i -= 1
                    Loop

                    Exit For
                End If
            Next
        End If

        objekt = Nothing
    End Sub

    ''' <summary>
    ''' Adds the tool's zustellung and passes the result through mathematik.max2 with
    ''' tatsächlichetiefe; the level loops stop only when the returned value equals
    ''' tatsächlichetiefe.
    ''' </summary>
    Public Function next_z(ByVal z As Single) As Single
        Dim newz As Single
        newz = z + modul_mainwindow.tools.g(te.zustellung, Me.werkzeug)
        Return mathematik.max2(newz, Me.tatsächlichetiefe)
    End Function

    ''' <summary>
    ''' Sets each point's depth from its stored width via the tool's radius2tiefe, then carves
    ''' recursively from z 0 with depth limit 100.
    ''' </summary>
    Public Sub prog_vcarve()
        Dim spindelstop As Single = 0

        Dim cuttingz As Single = 100

        For i As Int32 = 0 To original.count - 1
            Me.original.punkte(i).z = modul_mainwindow.tools.radius2tiefe(Me.werkzeug, Me.original.punkte(i).r)
        Next

        modul_mainwindow.gcode.anfahren(Me.original.first)
        carve_me(original, original, spindelstop, cuttingz)
        modul_mainwindow.gcode.ausfahren()
    End Sub

    ''' <summary>
    ''' Splits the contour into runs of points at or below lastz. Each run is extended by one point
    ''' on each side so the tool enters and leaves along the surface. The scan ends when the index
    ''' reaches the last point.
    ''' </summary>
    Function track_carves(ByVal kontur As class_konturen, ByVal lastz As Single) As List(Of class_konturen)
        Dim segmente As New List(Of class_konturen)

        Dim seg As New class_konturen
        Dim i As Int32 = 0
        Do
            If kontur.punkte(i).z >= lastz Then
                Dim j As Int32 = i + 1
                Do
                    If kontur.punkte(j).z < lastz Or j = kontur.count - 1 Then
                        If i > 0 Then
                            i -= 1
                        End If
                        If j < kontur.count - 1 Then
                            j += 1
                        End If
                        For k As Int32 = i To j
                            seg.add(kontur.punkte(k), False)
                        Next
                        i = j
                        segmente.Add(seg)
                        seg = New class_konturen
                        Exit Do
                    End If
                    j += 1
                Loop
            Else
                i += 1
            End If
        Loop Until i = kontur.count - 1

        Return segmente
    End Function

    ''' <summary>
    ''' Carves every run one zustellung deeper than z, clamped to 0..maxtiefe. Each point's z is
    ''' clamped to that level. It then recurses on the reversed run with the new level, so the tool
    ''' works back along the run until no point lies deeper.
    ''' </summary>
    Sub carve_me(ByVal ursprungskontur As class_konturen, ByVal kontur As class_konturen, ByVal z As Single, ByVal maxtiefe As Single)
        Dim segmente As List(Of class_konturen) = track_carves(kontur, z)
        If segmente.Count = 0 Then
            Exit Sub
        End If

        Dim targetz As Single
        Dim real_z As Single
        For i As Int32 = 0 To segmente.Count - 1
            With segmente.Item(i)
                targetz = mathematik.limit2(z + modul_mainwindow.tools.g(te.zustellung, Me.werkzeug), 0, maxtiefe)

                ' A straight move from the current position whose anfahrverletzung result is over
                ' 0.1 goes through safe height instead.
                If Me.anfahrverletzung(ursprungskontur, .first) > 0.1 Then
                    modul_mainwindow.gcode.g00_sicher()
                End If

                ' After a safe-height retract, the tool first moves in XY at that height to the
                ' run's start before descending along the run.
                If modul_mainwindow.gcode.lastline.p.z = -modul_einstellungen.sicherheitshöhe() Then
                    modul_mainwindow.gcode.g01(.first, -modul_einstellungen.sicherheitshöhe(), True)
                End If


                For j As Int32 = 0 To .count - 1
                    real_z = mathematik.limit2(.punkte(j).z, 0, targetz)
                    modul_mainwindow.gcode.g01(.punkte(j), real_z, True)
                Next

                carve_me(ursprungskontur, .umdrehen, targetz, maxtiefe)

                If segmente.Count > 0 Then
                    modul_mainwindow.gcode.g00_sicher()
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Samples the straight move from the last position to p at steps of one unit and passes
    ''' kontur.abstand of each sample through mathematik.iflarger with minimum; the resulting value
    ''' is returned.
    ''' </summary>
    Function anfahrverletzung(ByVal kontur As class_konturen, ByVal p As stuct_punkt.punktstruktur) As Single
        Dim minimum As Single = 0
        For k As Single = 0 To stuct_punkt.abstand_2d(modul_mainwindow.gcode.lastline.p, p)
            mathematik.iflarger(kontur.abstand(stuct_punkt.punkt_interpolate_position(modul_mainwindow.gcode.lastline.p, p, k)), minimum)
        Next

        Return minimum
    End Function

    Public Sub prog_stop()
        modul_mainwindow.gcode.g00(original.punkte(0))
        modul_mainwindow.gcode.nc_stop()
    End Sub

    ''' <summary>
    ''' Arc elements are emitted as arcs and straight elements as a line to their end point, both at
    ''' z.
    ''' </summary>
    Public Sub prog_bogenpunkt(ByVal bogenpunkt As bogenkontur.bogenkontur_struct, ByVal z As Single, Optional ByVal schnell As Boolean = False)
        If bogenpunkt.is_bogen Then
            modul_mainwindow.gcode.g23(bogenpunkt, z, schnell)
        Else
            modul_mainwindow.gcode.g01(bogenpunkt.endpunkt, z, schnell)
        End If
    End Sub

    Public Sub prog_bogensegment(ByVal segment As Int32, ByVal z As Single)
        Dim objekt As class_bogenkontur = segmente.bogenkonturen(segment)
        For i As Int32 = 0 To objekt.count - 1
            prog_bogenpunkt(objekt.bogenkontur(i), z, True)
        Next
        objekt = Nothing
    End Sub

    ''' <summary>
    ''' Draws the hatch lines as wide as the cutter plus wirbel; a selected item gets thin white
    ''' lines on top.
    ''' </summary>
    Public Sub paint_räumkontur(ByVal e As Graphics)
        If ausgeblendet Then Exit Sub
        Dim mp As Pen = modul_paint_funktionen.createpen(modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) + modul_mainwindow.tools.wirbeldurchmesser(Me.werkzeug), Me)
        For Each zeile As struct_linie.linienstruktur In räumlinien
            modul_paint_funktionen.drawline(e, mp, zeile.p1, zeile.p2)
        Next

        If Me.selected = True Then
            For Each zeile As struct_linie.linienstruktur In räumlinien
                modul_paint_funktionen.drawline(e, System.Drawing.Pens.White, zeile.p1, zeile.p2)
            Next
        End If
    End Sub

    Public Sub tasche_räumen()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        tasche_räumen_linear()

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


    Public Sub prog_räumen()
        prog_räumen_linear()
    End Sub

    ''' <summary>
    ''' Orders intersections by distance from the scan line's start, so consecutive pairs bound the
    ''' inside spans.
    ''' </summary>
    Private Function schnittpunktsorter(ByVal x As schnittpunktstruct, ByVal y As schnittpunktstruct) As Int32
        If x.position = y.position Then
            Return 0
        End If
        If x.position < y.position Then
            Return -1
        End If
        If x.position > y.position Then
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Intersects the scan line with every edge (point i-1 to i) and records each hit with its
    ''' distance from the line's start.
    ''' </summary>
    Public Sub add_schnittpunkte(ByVal schnittlinie As struct_linie.linienstruktur, ByVal kontur As class_konturen, ByVal schnittpunkte As List(Of schnittpunktstruct))
        For i As Int32 = 0 To kontur.count - 1
            Dim schnitt As struct_linie.schnittpunktinfo = struct_linie.linie_schnittpunkt(schnittlinie, struct_linie.linie_create(kontur.get_punkt(i - 1), kontur.get_punkt(i)))
            If schnitt.schnittpunkt Then
                Dim newpunkt As schnittpunktstruct
                newpunkt.punkt = schnitt.punkt
                newpunkt.position = stuct_punkt.abstand_2d(schnittlinie.p1, schnitt.punkt)

                schnittpunkte.Add(newpunkt)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds parallel hatch lines across the pocket boundary minus the islands. Each scan line
    ''' gets its own block number so later steps can tell neighbouring passes apart.
    ''' </summary>
    Public Sub tasche_räumen_linear()
        Dim rohteilmitte As New minmax(Me.offset)

        ' The step between lines is räumzustellung percent of the tool diameter plus half the
        ' wirbel diameter: 6 mm at 40 gives 2.4.
        Dim werkzeugdurchmesser As Single = modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) * modul_mainwindow.tools.g(te.räumzustellung, Me.werkzeug) / 100 + modul_mainwindow.tools.wirbeldurchmesser(Me.werkzeug) / 2
        ' Half-extent of the scan area: 1.1 times the bounding box diagonal, rounded up to whole
        ' steps and halved. A diagonal of 100 with step 2.4 gives 46 steps, so y = 55.2, which
        ' covers the box at any rotation.
        Dim y As Single = mathematik.ceiling(mathematik.sqrt(rohteilmitte.Delta.x ^ 2 + rohteilmitte.Delta.y ^ 2) * 1.1 / werkzeugdurchmesser) * werkzeugdurchmesser / 2


        Dim blocknummer As Int32 = 0

        Dim rot As New stuct_punkt.rotationsmatrix(Me.räumwinkel, rohteilmitte.mitte)
        Me.räumlinien.Clear()

        Dim räummatrix As New struct_linie.linematrix(New minmax(räumoffset))
        räummatrix.add(räumoffset)
        For i As Int32 = 0 To Me.inseln.Count - 1
            räummatrix.add(modul_mainwindow.fräsobjekte.items(Me.inseln.Item(i)).räumoffset)
        Next

        Dim schnittlinie As struct_linie.linienstruktur
        Dim schnittpunkte As List(Of schnittpunktstruct)
        ' Lines are laid out unrotated around the box centre and then rotated by räumwinkel. The
        ' loop variable offset hides the field of the same name inside this loop.
        For offset As Single = rohteilmitte.mitte.x - y To rohteilmitte.mitte.x + y * 1.01 Step werkzeugdurchmesser
            blocknummer += 1
            Dim verschiebung As Single = 0
            Do
                schnittpunkte = New List(Of schnittpunktstruct)
                schnittlinie = struct_linie.linie_create(rot.rotate(stuct_punkt.punkt_create(offset + verschiebung, rohteilmitte.mitte.y - y, 0, 0)), rot.rotate(stuct_punkt.punkt_create(offset + verschiebung, rohteilmitte.mitte.y + y, 0, 0)))
                add_schnittpunkte(schnittlinie, Me.räumoffset, schnittpunkte)
                For i As Int32 = 0 To Me.inseln.Count - 1
                    add_schnittpunkte(schnittlinie, modul_mainwindow.fräsobjekte.items(Me.inseln.Item(i)).räumoffset, schnittpunkte)
                Next

                schnittpunkte.Sort(AddressOf schnittpunktsorter)

                ' Intersections within 0.01 of their predecessor are merged, so a hit at a shared
                ' vertex of two edges counts once.
                For j As Int32 = schnittpunkte.Count - 1 To 1 Step -1
                    If stuct_punkt.punkt_vergleich(schnittpunkte.Item(j).punkt, schnittpunkte.Item(j - 1).punkt, 0.01) Then
                        schnittpunkte.RemoveAt(j)
                    End If
                Next

                Dim doppelpunkt As Boolean = False
                Dim mittelpunkt As stuct_punkt.punktstruktur
                For j As Int32 = 0 To schnittpunkte.Count - 2
                    mittelpunkt = stuct_punkt.punkt_mittelpunkt(schnittpunkte.Item(j).punkt, schnittpunkte.Item(j + 1).punkt)

                    ' A span whose midpoint lies on a boundary means the line grazes the contour,
                    ' so the pairing of entry and exit hits would be wrong.
                    If räummatrix.abstand(mittelpunkt, 1) < 0.005 Then
                        doppelpunkt = True
                    End If
                Next

                ' Only an even hit count without grazing gives valid inside spans: hits 0-1, 2-3
                ' and so on become lines.
                If schnittpunkte.Count Mod 2 = 0 And doppelpunkt = False Then
                    Dim newline As struct_linie.linienstruktur
                    For k As Int32 = 0 To schnittpunkte.Count - 1 Step 2
                        newline = struct_linie.linie_create(schnittpunkte.Item(k).punkt, schnittpunkte.Item(k + 1).punkt)
                        newline.block = blocknummer
                        räumlinien.Add(newline)
                    Next

                    Exit Do
                End If

                ' Otherwise the line is nudged sideways by 0.00123 and retried, up to 0.5, after
                ' which this scan line is skipped. In text mode failure after 0.1 discards all
                ' lines of the pocket.
                verschiebung += 0.00123

                If Arbeitsmodusmodul.arbeitsmodus = Arbeitsmodusmodul.am.text Then
                    If verschiebung > 0.1 Then
                        räumlinien.Clear()
                        Exit Sub
                    End If
                End If
            Loop While verschiebung < 0.5
        Next
    End Sub

    ''' <summary>
    ''' True when any endpoint of one line projects perpendicularly onto the other, that is, when
    ''' the two parallel lines overlap side by side.
    ''' </summary>
    Public Function linien_überlappend(ByVal l1 As struct_linie.linienstruktur, ByVal l2 As struct_linie.linienstruktur) As Boolean

        If lotpunkt_auf_linie(l1, l2.p1).schnittpunkt Then
            Return True
        End If
        If lotpunkt_auf_linie(l1, l2.p2).schnittpunkt Then
            Return True
        End If
        If lotpunkt_auf_linie(l2, l1.p1).schnittpunkt Then
            Return True
        End If
        If lotpunkt_auf_linie(l2, l1.p2).schnittpunkt Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' True when a line already used in an adjacent block overlaps the given one, meaning material
    ''' next to it is already cleared.
    ''' </summary>
    Public Function next_2_alreadydone(ByVal index As Int32) As Boolean
        For i2 As Int32 = 0 To Me.räumlinien.Count - 1
            If i2 <> index Then
                If Me.räumlinien.Item(i2).used Then
                    If Me.räumlinien.Item(i2).block <> Me.räumlinien.Item(index).block - 1 Then
                        If Me.räumlinien.Item(i2).block <> Me.räumlinien.Item(index).block + 1 Then
                            Continue For
                        End If
                    End If
                    If linien_überlappend(räumlinien(index), räumlinien.Item(i2)) Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Chooses the next unused hatch line nearest to the tool, oriented so p1 is the end to enter
    ''' at. The first pass prefers lines beside cleared material, and later passes accept any unused
    ''' line.
    ''' </summary>
    Public Function search_nearest_räumlinie(ByVal lastline As nearesträumlinienstruktur, ByVal durchmesser As Single, ByVal first As Boolean) As nearesträumlinienstruktur
        Dim passing As Int32 = 0
        Dim lastpoint As stuct_punkt.punktstruktur = modul_mainwindow.gcode.lastline.p
        Dim nextline As nearesträumlinienstruktur
        Dim next_i As Int32

        If first Then
            ' For the first line of a level the reference point is pushed far away, so the pick
            ' starts from the same corner of the pattern each level.
            lastpoint = stuct_punkt.punkt_create(-1000)
        End If

        If räumlinien.Count = 0 Then
            Return Nothing
        End If

        Dim dist As Single = Single.MaxValue
        nextline.gefunden = False
        Dim new1 As Boolean

        Do
            For i As Int32 = 0 To räumlinien.Count - 1
                If räumlinien.Item(i).used = False Then
                    ' With 500 or more lines, the first pass also restricts itself to blocks next
                    ' to the last cut line.
                    If räumlinien.Count >= 500 And passing <= 0 Then
                        If räumlinien.Item(i).block <> lastline.linie.block - 1 Then
                            If räumlinien.Item(i).block <> lastline.linie.block + 1 Then
                                Continue For
                            End If
                        End If
                    End If

                    If passing <= 0 Then
                        If next_2_alreadydone(i) = False Then
                            If passing <= 1 Then
                                Continue For
                            End If

                            If stuct_punkt.abstand_2d(räumlinien.Item(i).p1, räumlinien.Item(i).p2) <= 3 * durchmesser Then
                                Continue For
                            End If
                        End If
                    End If

                    ' Both ends are compared; when p2 is nearer, the copy is swapped so the caller
                    ' enters at p1.
                    new1 = mathematik.iflower(stuct_punkt.abstand_2d(lastpoint, räumlinien.Item(i).p1), dist)
                    If new1 Then
                        nextline.gefunden = True
                        nextline.linie = räumlinien.Item(i)
                        next_i = i
                    End If
                    new1 = mathematik.iflower(stuct_punkt.abstand_2d(lastpoint, räumlinien.Item(i).p2), dist)
                    If new1 Then
                        nextline.gefunden = True
                        nextline.linie = räumlinien.Item(i)
                        mathematik.swap(nextline.linie.p1, nextline.linie.p2)
                        next_i = i
                    End If
                End If
            Next

            If nextline.gefunden Or passing >= 2 Then
                Exit Do
            End If
            passing += 1
        Loop

        ' List items of a structure type are returned as copies, so the used flag is set on a copy
        ' and written back.
        Dim templine As struct_linie.linienstruktur
        templine = räumlinien.Item(next_i)
        templine.used = True
        räumlinien.Item(next_i) = templine

        Return nextline
    End Function

    Public Sub reset_räumlinien()
        For i As Int32 = 0 To räumlinien.Count - 1
            Dim line As struct_linie.linienstruktur = räumlinien.Item(i)
            line.used = False
            räumlinien.Item(i) = line
        Next
    End Sub

    ''' <summary>
    ''' Clears the pocket level by level. For each level it chains hatch lines by nearest entry,
    ''' linking each to the next by the cheapest move that stays in cleared material. It then
    ''' programs the islands and finishes the boundary with prog_kontur.
    ''' </summary>
    Public Sub prog_räumen_linear()
        modul_mainwindow.gcode.start_floop(Me.werkzeug)

        Dim durchmesser As Single
        ' The linking tolerances use the tool diameter plus half the wirbel diameter.
        durchmesser = modul_mainwindow.tools.g(te.durchmesser, Me.werkzeug) + modul_mainwindow.tools.wirbeldurchmesser(Me.werkzeug) / 2

        Dim maxposition As Single
        Dim nextline As nearesträumlinienstruktur
        Dim lastline As nearesträumlinienstruktur


        Dim lastz As Single = starttiefe
        Dim newz As Single = starttiefe
        Dim erstefahrt As Boolean
        Dim forcecontour As Boolean
        Dim line As class_konturen
        Dim bereitsschonmalgefahren As Single
        Dim newzi As Int32
        Dim konturtravel As class_konturen
        Dim currposition As Single
        Do

            erstefahrt = True
            newz = next_z(newz)
            reset_räumlinien()
            ' lastline is uninitialised on the first call; the first pass only needs its block
            ' when there are at least 500 lines.
            nextline = search_nearest_räumlinie(lastline, durchmesser, True)

            Do While nextline.gefunden = True

                forcecontour = False

                If erstefahrt = False Then
                    konturtravel = räumoffset
                    ' Finds the contour the tool stands on, the pocket boundary or an island
                    ' boundary. The True argument gives a negative position when the point is not
                    ' on that contour.
                    currposition = konturtravel.punktposition_prozentual(modul_mainwindow.gcode.lastline.p, True)
                    If currposition < 0 Then
                        For ins As Int32 = 0 To inseln.Count - 1
                            konturtravel = modul_mainwindow.fräsobjekte.items(inseln.Item(ins)).räumoffset
                            currposition = konturtravel.punktposition_prozentual(modul_mainwindow.gcode.lastline.p, True)
                            If currposition >= 0 Then
                                Exit For
                            End If
                        Next
                    End If

                    maxposition = konturtravel.punktposition_prozentual(nextline.linie.p1, True)
                    ' If the next line's p1 is not on that contour but p2 is, the line is flipped
                    ' so it is entered from the contour side.
                    If maxposition = Single.MinValue Then
                        If konturtravel.punktposition_prozentual(nextline.linie.p2, True) <> Single.MinValue Then
                            mathematik.swap(nextline.linie.p1, nextline.linie.p2)
                            maxposition = konturtravel.punktposition_prozentual(nextline.linie.p1, True)
                        End If
                    End If
                    bereitsschonmalgefahren = mathematik.abs(maxposition - currposition)

                    If bereitsschonmalgefahren > 0 And bereitsschonmalgefahren <= 1 Then
                        ' If the next line's entry is less than 5 diameters away along the
                        ' contour, either way round, the tool follows the contour at depth instead
                        ' of lifting. Contour length 200 and diameter 6 give 30 units, so a
                        ' fraction of 0.1 or 0.9 qualifies.
                        If bereitsschonmalgefahren * konturtravel.länge < 5 * durchmesser Or (1 - bereitsschonmalgefahren) * konturtravel.länge < 5 * durchmesser Then
                            forcecontour = True
                            If bereitsschonmalgefahren * konturtravel.länge < 5 * durchmesser Then
                                If currposition < maxposition Then
                                    line = konturtravel.segment_von_bis(currposition, maxposition)
                                Else
                                    line = konturtravel.segment_von_bis(maxposition, currposition)
                                End If
                            Else
                                If currposition < maxposition Then
                                    line = konturtravel.segment_von_bis(maxposition, currposition)
                                Else
                                    line = konturtravel.segment_von_bis(currposition, maxposition)
                                End If
                            End If
                            ' The contour piece is reversed if needed so it starts at the tool's
                            ' position; then the line itself is appended and cut.
                            If stuct_punkt.abstand_2d(line.last, modul_mainwindow.gcode.lastline.p) < stuct_punkt.abstand_2d(line.first, modul_mainwindow.gcode.lastline.p) Then
                                line = line.umdrehen()
                            End If
                            line.add(nextline.linie.p1, False)
                            line.add(nextline.linie.p2, False)

                            For newzi = 1 To line.count - 1
                                modul_mainwindow.gcode.g01(line.punkte(newzi), newz, True)
                            Next
                        End If
                    End If

                    If forcecontour = False Then
                        ' Otherwise the link is tried, in this order: a step onto the next line
                        ' when the tool is within a diameter of it, a step from the previous line
                        ' toward either end of the next, and finally a plunge beside an adjacent
                        ' line that was already cut.
                        forcecontour = check_direkt(nextline.linie, modul_mainwindow.gcode.lastline.p, nextline.linie, durchmesser)
                    End If
                    If forcecontour = False Then
                        forcecontour = check_direkt(lastline.linie, nextline.linie.p1, nextline.linie, durchmesser)
                    End If
                    If forcecontour = False Then
                        forcecontour = check_direkt(lastline.linie, nextline.linie.p2, nextline.linie, durchmesser)
                    End If
                    If forcecontour = False Then
                        forcecontour = check_nebenan(nextline, lastz, newz)
                    End If
                End If

                ' With no link possible, the line is entered at its nearer end by a retract and a
                ' fresh plunge.
                If forcecontour = False Then
                    If stuct_punkt.abstand_2d(modul_mainwindow.gcode.lastline.p, nextline.linie.p2) <= stuct_punkt.abstand_2d(modul_mainwindow.gcode.lastline.p, nextline.linie.p1) Then
                        mathematik.swap(nextline.linie.p1, nextline.linie.p2)
                    End If
                    eintauchen(nextline, lastz, newz)
                End If

                lastline = nextline

                nextline = search_nearest_räumlinie(lastline, durchmesser, False)
                erstefahrt = False
            Loop

            ' lastz feeds the braking height of the next level's plunges.
            lastz = newz
            If newz = tatsächlichetiefe Then
                Exit Do
            End If
        Loop

        modul_mainwindow.gcode.g00_sicher()
        modul_mainwindow.gcode.stop_floop()

        For i2 As Int32 = 0 To Me.inseln.Count - 1
            modul_mainwindow.fräsobjekte.programmieren(Me.inseln.Item(i2))
        Next
        Me.prog_kontur()
    End Sub

    ''' <summary>
    ''' Moves over p1 if not already there, then enters: vertically for a 90-degree plunge angle,
    ''' otherwise by ramping along the line itself, and finally cuts to p2.
    ''' </summary>
    Public Sub eintauchen(ByVal nextline As nearesträumlinienstruktur, ByVal lastz As Single, ByVal z As Single)
        If stuct_punkt.punkt_vergleich_xy(modul_mainwindow.gcode.lastline.p, nextline.linie.p1) = False Then
            modul_mainwindow.gcode.g00_sicher()
            modul_mainwindow.gcode.g00(nextline.linie.p1)
            modul_mainwindow.gcode.g00z(lastz - modul_mainwindow.einstellungen.abbremshöhe)
        End If

        Dim eintauchwinkel As Single = modul_mainwindow.tools.g(te.eintauchwinkel, Me.werkzeug)
        If eintauchwinkel = 90 Then
            modul_mainwindow.gcode.g01(z, False)
        Else
            ' The ramp length is halved because the ramp goes out and back.
            Dim eintauchstrecke As Single = modul_mainwindow.tools.eintauchstrecke(modul_mainwindow.gcode.lastline.p.z - z, Me.werkzeug) / 2
            ' A line long enough takes one V-ramp: out to the ramp length at half depth, then back
            ' to p1 at full depth.
            If stuct_punkt.abstand_2d(nextline.linie) >= eintauchstrecke Then
                Dim test As stuct_punkt.punktstruktur = stuct_punkt.punkt_interpolate_position(nextline.linie.p1, nextline.linie.p2, eintauchstrecke)
                modul_mainwindow.gcode.g01(test, (modul_mainwindow.gcode.lastline.p.z + z) / 2, False)
                modul_mainwindow.gcode.g01(nextline.linie.p1, z, False)
            Else
                ' A short line is zigzagged: the ramp-to-length ratio is rounded up, halved and
                ' stored as an integer with VB rounding. Each pass lowers by the step at both
                ' ends, so 2 passes with depth 2 use steps of 0.5 and end at full depth.
                Dim zustellungen As Int32 = mathematik.ceiling(eintauchstrecke / stuct_punkt.abstand_2d(nextline.linie)) / 2
                Dim zustellung As Single = (modul_mainwindow.gcode.lastline.p.z - z) / zustellungen / 2

                For i As Int32 = 0 To zustellungen - 1
                    modul_mainwindow.gcode.g01(nextline.linie.p1, modul_mainwindow.gcode.lastline.p.z - zustellung, False)
                    modul_mainwindow.gcode.g01(nextline.linie.p2, modul_mainwindow.gcode.lastline.p.z - zustellung, False)
                Next

                modul_mainwindow.gcode.g01(nextline.linie.p1, z, False)
            End If
        End If

        modul_mainwindow.gcode.g01(nextline.linie.p2, z, True)
    End Sub

    ''' <summary>
    ''' Looks for an already cut line in an adjacent block beside the next line. It plunges at a
    ''' point on the cut line facing one end of the next line, or at one end of the cut line facing
    ''' the next line. From there it feeds across and cuts the next line; returns True when it
    ''' programmed such an entry.
    ''' </summary>
    Public Function check_nebenan(ByVal nextline As nearesträumlinienstruktur, ByVal lastz As Single, ByVal z As Single) As Boolean
        For i As Int32 = 0 To räumlinien.Count - 1
            If Me.räumlinien(i).used Then
                If räumlinien.Item(i).block <> nextline.linie.block - 1 Then
                    If räumlinien.Item(i).block <> nextline.linie.block + 1 Then
                        Continue For
                    End If
                End If

                Dim schnitt As struct_linie.schnittpunktinfo
                schnitt = lotpunkt_auf_linie(räumlinien.Item(i), nextline.linie.p1)
                If schnitt.schnittpunkt Then
                    modul_mainwindow.gcode.g00_sicher()
                    modul_mainwindow.gcode.g00(schnitt.punkt)
                    modul_mainwindow.gcode.g00z(lastz - modul_mainwindow.einstellungen.abbremshöhe)
                    modul_mainwindow.gcode.g01(z, True)
                    modul_mainwindow.gcode.g01(nextline.linie.p1, True)
                    modul_mainwindow.gcode.g01(nextline.linie.p2, True)

                    Return True
                End If

                schnitt = lotpunkt_auf_linie(räumlinien.Item(i), nextline.linie.p2)
                If schnitt.schnittpunkt Then
                    modul_mainwindow.gcode.g00_sicher()
                    modul_mainwindow.gcode.g00(schnitt.punkt)
                    modul_mainwindow.gcode.g00z(lastz - modul_mainwindow.einstellungen.abbremshöhe)
                    modul_mainwindow.gcode.g01(z, True)
                    modul_mainwindow.gcode.g01(nextline.linie.p2, True)
                    modul_mainwindow.gcode.g01(nextline.linie.p1, True)

                    Return True
                End If

                schnitt = lotpunkt_auf_linie(nextline.linie, räumlinien.Item(i).p1)
                If schnitt.schnittpunkt Then
                    modul_mainwindow.gcode.g00_sicher()
                    modul_mainwindow.gcode.g00(räumlinien.Item(i).p1)
                    modul_mainwindow.gcode.g00z(lastz - modul_mainwindow.einstellungen.abbremshöhe)
                    modul_mainwindow.gcode.g01(z, True)
                    modul_mainwindow.gcode.g01(schnitt.punkt, True)
                    shorterway(nextline.linie)

                    Return True
                End If

                schnitt = lotpunkt_auf_linie(nextline.linie, räumlinien.Item(i).p2)
                If schnitt.schnittpunkt Then
                    modul_mainwindow.gcode.g00_sicher()
                    modul_mainwindow.gcode.g00(räumlinien.Item(i).p2)
                    modul_mainwindow.gcode.g00z(lastz - modul_mainwindow.einstellungen.abbremshöhe)
                    modul_mainwindow.gcode.g01(z, True)
                    modul_mainwindow.gcode.g01(schnitt.punkt, True)
                    shorterway(nextline.linie)

                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Foot of the perpendicular from p onto l's infinite line, flagged as hit only when it lies on
    ''' the segment within 0.0001.
    ''' </summary>
    Public Function lotpunkt_auf_linie(ByVal l As struct_linie.linienstruktur, ByVal p As stuct_punkt.punktstruktur) As struct_linie.schnittpunktinfo
        Dim r As struct_linie.schnittpunktinfo = struct_linie.gerade_schnittpunkt(l, struct_linie.linie_senkrecht(l, p))
        r.schnittpunkt = struct_linie.punkt_auf_linie(l, r.punkt, 0.0001)
        Return r
    End Function


    ''' <summary>
    ''' If punkt is within durchmesser of linie and its perpendicular foot lies on that segment,
    ''' feeds to the foot and cuts nextline from its nearer end.
    ''' </summary>
    Public Function check_direkt(ByVal linie As struct_linie.linienstruktur, ByVal punkt As stuct_punkt.punktstruktur, ByVal nextline As struct_linie.linienstruktur, ByVal durchmesser As Single) As Boolean
        If geometriefunktionen.abstand_punkt_linie(linie, punkt) < durchmesser Then
            Dim schnitt As struct_linie.schnittpunktinfo = struct_linie.linie_schnittpunkt(linie, struct_linie.linie_senkrecht(linie, punkt))
            If schnitt.schnittpunkt Then
                modul_mainwindow.gcode.g01(schnitt.punkt, True)
                shorterway(nextline)
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Cuts the line starting at the end nearer the tool.
    ''' </summary>
    Public Sub shorterway(ByVal l As struct_linie.linienstruktur)
        If stuct_punkt.abstand_2d(modul_mainwindow.gcode.lastline.p, l.p1) <= stuct_punkt.abstand_2d(modul_mainwindow.gcode.lastline.p, l.p2) Then
            modul_mainwindow.gcode.g01(l.p1, True)
            modul_mainwindow.gcode.g01(l.p2, True)
        Else
            modul_mainwindow.gcode.g01(l.p2, True)
            modul_mainwindow.gcode.g01(l.p1, True)
        End If
    End Sub
End Class
