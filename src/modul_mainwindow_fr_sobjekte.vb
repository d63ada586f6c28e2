''' <summary>
''' Keeps the milling items and their text objects, and does everything that acts on them as a set:
''' building items from the shared temporary contour tk, selection, grouping, islands, machining
''' order, geometric transforms, file I/O and G-code output. Points reach tk through click,
''' liniefolgen, or mm_konturfolgen with konturfolgen, and new_fräsobjekt turns a finished tk into a
''' new item and then clears tk. Items refer to each other by list position (inseln, is_insel_of),
''' so delete_selected renumbers those references after every removal. The selected flag is both the
''' user's selection and, inside berechne_reihenfolge, the marker for items already scheduled, so
''' that method leaves nothing selected.
''' </summary>
Public Class class_fräsobjekte

    ''' <summary>
    ''' All milling items in list order. The list position is an item's identity for the other
    ''' items: inseln and is_insel_of store positions, get_nearest returns one, and programmieren
    ''' takes one.
    ''' </summary>
    Public items As New List(Of class_items)
    ''' <summary>
    ''' One counter per contour type, indexed by the kt value, with ten slots (0 to 9).
    ''' new_fräsobjekt raises the counter to number new item names. write and read store only slots
    ''' 0 to 7.
    ''' </summary>
    Public konturtypenzähler(9) As Integer
    ''' <summary>
    ''' Position of the item that add_insel adds islands to or removes them from. It stays -1 until
    ''' add_insel(basis, insel) or other code sets it, and it keeps its value after the call.
    ''' </summary>
    Public inselbasisobjekt As Integer = -1
    ''' <summary>
    ''' Text objects. An item's textobjekt field is a position in this list, or -1 when the item
    ''' belongs to no text.
    ''' </summary>
    Public texte As New List(Of class_textobjekt)

    ''' <summary>
    ''' Set to True by select_area. No method of this class sets it back.
    ''' </summary>
    Public paint_select_area As Boolean = False
    ''' <summary>
    ''' Rebuilt on each get_nearest call that hits something. It holds every item within 5 screen
    ''' units of the pick point, and it decides whether the selection dialog opens.
    ''' </summary>
    Public mehrdeutigkeitsliste As New List(Of Integer)
    ''' <summary>
    ''' Candidate points that continue the traced contour. The tracing methods read it after calling
    ''' dxf.matrix.finde_fortsetzungsmöglichkeiten, and add_alternative appends to it while skipping
    ''' duplicates.
    ''' </summary>
    Public alternativen As New List(Of nearestindexclass)
    ''' <summary>
    ''' Stack of tk.count values, pushed before each click or liniefolgen step. liniefolgen pops it
    ''' to undo the points one step added when tracing fails, and new_fräsobjekt empties it once a
    ''' contour becomes an item.
    ''' </summary>
    Public tk_oldcounts As New List(Of Integer)
    ''' <summary>
    ''' When True, click no longer creates an item automatically once the manually entered contour
    ''' closes.
    ''' </summary>
    Public dont_autoclose As Boolean = False

    ''' <summary>
    ''' Only the item and text lists are replaced. The type counters, inselbasisobjekt, the tracing
    ''' lists and the flags keep their values.
    ''' </summary>
    Public Sub reset()
        items = New List(Of class_items)
        texte = New List(Of class_textobjekt)
    End Sub
    ''' <summary>
    ''' Sets every item's altindex to -1, which is the value suche_altindex treats as "no index". It
    ''' loops over the global fräsobjekte instance.
    ''' </summary>
    Public Sub reset_altindex()
        For Each item In fräsobjekte.items
            item.altindex = -1
        Next
    End Sub
    ''' <summary>
    ''' Linear search that returns the position of the first item with the given altindex. An
    ''' argument of -1 returns -1 at once, so items that were reset never match.
    ''' </summary>
    Public Function suche_altindex(ByVal altindex As Integer) As Integer
        If altindex = -1 Then Return -1
        For i = 0 To items.Count - 1
            If items(i).altindex = altindex Then Return i
        Next
        Return -1
    End Function
    ''' <summary>
    ''' The layout is the item count, the items, eight type counters, then the text count and the
    ''' texts; read expects exactly this order. With selectedonly, the count comes from
    ''' count_selected, so it matches the number of items the loop writes. Texts are always written
    ''' in full.
    ''' </summary>
    Public Sub write(ByVal f As writefile, Optional ByVal selectedonly As Boolean = False)

        If selectedonly = False Then f.io(items.Count) Else f.io(fräsobjekte.count_selected)

        For Each item In items
            If item.selected OrElse selectedonly = False Then item.write(f)
        Next

        For i = 0 To 7
            f.io(konturtypenzähler(i))
        Next

        f.io(texte.Count)
        For Each text As class_textobjekt In texte

            text.write(f)

        Next

    End Sub
    ''' <summary>
    ''' Appends to the items already present rather than replacing them. The number of old items is
    ''' passed to each item.read, so an item knows where the newly read block starts. texte, on the
    ''' other hand, is cleared and read only for version 5003 or higher, so older files end up with
    ''' no texts.
    ''' </summary>
    Public Sub read(ByVal f As readfile, ByVal version As Integer)

        Dim numitemsold As Integer = items.Count

        ' VB evaluates a For bound once, so readint32 is called a single time here and its value
        ' is the loop count.
        For i = 0 To f.readint32 - 1
            Dim item As New class_items
            item.read(f, numitemsold, version)
            items.Add(item)
        Next

        ' Mirrors the eight counters written by write. In this class io also serves to read,
        ' filling each counter in place.
        For i = 0 To 7 : f.io(konturtypenzähler(i)) : Next

        texte.Clear()
        If version >= 5003 Then
            For i = 0 To f.readint32 - 1
                ' Each text is created with its position in the file, which is also its position
                ' in texte after Clear.
                Dim text As New class_textobjekt(i)
                text.read(f, version)
                texte.Add(text)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Turns the points in tk into a new selected item of type typ. Engravings need at least 2
    ''' points and holes and parts at least 3; with fewer, tk is discarded. Other types pass with a
    ''' single point, as erzeuge_bks uses. The new item gets the current tool, automatic depth and
    ''' order, a default lead-in and a start contour stored in a fixed winding, and is then
    ''' recalculated. Any caller that compares items.Count before and after, as neu does, sees
    ''' whether an item was really created.
    ''' </summary>
    Public Sub new_fräsobjekt(ByVal typ As enumerationen.kt, Optional ByVal durchmesser As Single = 0.0F)

        tk_oldcounts.Clear()


        If typ = enumerationen.kt.gravur Then
            If tk.count < 2 Then
                tk.clear()
            End If
        End If

        If typ = enumerationen.kt.loch OrElse typ = enumerationen.kt.teil Then
            If tk.count < 3 Then
                tk.clear()
            End If
        End If

        ' Reached with an empty tk either when nothing was collected or when one of the
        ' minimum-count checks above has just cleared it.
        If tk.count = 0 Then Exit Sub

        ' Shape text: the traced line becomes the line of a new text, and the text dialog opens for it.
        If Arbeitsmodusmodul.arbeitsmodus = Arbeitsmodusmodul.am.text AndAlso modus_text = e_textmodus.shape AndAlso typ = enumerationen.kt.gravur Then
            dialog_text.start(New c_text(tk.copy))
            tk.clear()
            Exit Sub
        End If

        ' For holes and parts the last point is dropped before the item is built, so a closed
        ' trace does not keep its final point.
        If typ = enumerationen.kt.loch OrElse typ = enumerationen.kt.teil Then
            tk.count -= 1
        End If

        ' Only the new item ends up selected, because it is given selected = True below.
        unselect_all()

        ' The counter is raised before the name is built, so the first part becomes "<translated
        ' kt_teil> 1", and the next "... 2".
        konturtypenzähler(typ) += 1

        'neue Kontur anlegen
        Dim item As New class_items
        With item
            .werkzeug = tools.aktuelleswerkzeug
            .typ = typ
            .name = sprache.translate("kt_" & typ.ToString, , True, True) & " " & konturtypenzähler(typ)

            .tiefe = enumerationen.automatik
            .starttiefe = 0

            .reihenfolge = enumerationen.automatik

            ' The lead-in length defaults to half the diameter that tools.g returns for tool index
            ' -1. For example, a 6 returned diameter gives a 3 lead-in.
            .anbindungslänge = tools.g(enumerationen.te.durchmesser, -1) / 2
            .anbindungshöhe = enumerationen.automatik

            .selected = True
            .temporary = False

            .has_startpunkt = False
            .has_anfahrpunkt = False

            .gravuroffsetrichtung = 0

            ' The default clearing angle follows the contour's bounding box. A contour 100 wide
            ' and 20 tall gets 90; a square or taller one gets 0.
            Dim minmx As New minmax(tk)
            If (minmx.Delta.x > minmx.Delta.y) Then
                .räumwinkel = 90
            Else
                .räumwinkel = 0
            End If

            ' Engraving offset side comes from the global engraving mode: left gives 1, right
            ' gives -1, and any other mode keeps the 0 set above.
            Select Case Modusvariablen.gravurmodus
                Case enumerationen.otyp.links
                    .gravuroffsetrichtung = 1
                Case enumerationen.otyp.rechts
                    .gravuroffsetrichtung = -1
            End Select

            .is_insel_of = -1

            .durchmesser = durchmesser


            ' Parts, holes and the other types are stored counterclockwise: a clockwise tk is
            ' reversed with umdrehen. V-carve and engraving contours keep the direction in which
            ' they were drawn.
            If (tk.uhrzeigersinn = False) OrElse typ = enumerationen.kt.vcarve OrElse typ = enumerationen.kt.gravur Then
                .original = tk.copy
            Else
                .original = tk.umdrehen
            End If
            ' Offset and segments are computed now; pocket clearing is left for the räumen toggle.
            .neuberechnen(True, True, False)

        End With

        items.Add(item)
        ' tk is cleared only after the item has taken its contour, so the next trace starts empty.
        tk.clear()

        dialog_properties.show_konturinfos()
        neuzeichnen()

    End Sub
    Public Sub anbindungen_umdrehen()
        For Each item In items : item.anbindungen_umdrehen() : Next
    End Sub

    ''' <summary>
    ''' Recalculates every item, or only the selected ones, and further only those with tool index
    ''' tool when tool is not -1. With debugrefresh the view is redrawn after each item that passes
    ''' the selection filter, even if the tool filter skipped it.
    ''' </summary>
    Public Sub neuberechnen(ByVal offset As Boolean, ByVal segmente As Boolean, ByVal räumen As Boolean, Optional ByVal selectedonly As Boolean = False, Optional ByVal tool As Integer = -1)
        For Each item In items
            If selectedonly = False OrElse item.selected = True Then
                If tool = -1 OrElse item.werkzeug = tool Then
                    item.neuberechnen(offset, segmente, räumen)
                End If
                If errormodul.debugrefresh = True Then neuzeichnen()
            End If
        Next

        neuzeichnen()

    End Sub
    ''' <summary>
    ''' Centre of the bounding box of the selected items' drawn contours. For min (0,0) and max
    ''' (10,4) it returns (5,2). mirror_selected and stamp use it as their reference point.
    ''' </summary>
    Public Function get_selektionsmitte() As punktstruktur
        Dim bereich As minmax = get_bereich(True)
        Dim p As punktstruktur
        With bereich
            p = punkt_create((.min.x + .max.x) / 2, (.min.y + .max.y) / 2)
        End With
        Return p
    End Function
    ''' <summary>
    ''' Highest group id used by any item, with maxwert starting at 1. gruppieren adds 1 to this, so
    ''' new ids never clash with existing ones.
    ''' </summary>
    Public Function get_max_gruppennummer() As Integer
        Dim maxwert As Integer = 1
        For Each i In items
            For Each gr In i.gruppe
                iflarger(gr, maxwert)
            Next
        Next
        Return maxwert
    End Function

    ''' <summary>
    ''' Deepest group nesting among the selected items, measured as the length of each item's gruppe
    ''' list. It is 0 when no selected item is grouped.
    ''' </summary>
    Public Function get_max_gruppenlevel() As Integer
        Dim maxlevel As Integer = 0
        For Each item In items
            If item.selected Then
                iflarger(item.gruppe.Count, maxlevel)
            End If
        Next
        Return maxlevel
    End Function

    ''' <summary>
    ''' An item's gruppe list is a stack of group ids with the newest last. Grouping pushes one
    ''' fresh id onto every selected item, so already grouped items become a nested group.
    ''' </summary>
    Public Sub gruppieren()
        Dim nextgruppen_id As Integer = get_max_gruppennummer() + 1
        For Each i In items
            If i.selected Then i.gruppe.Add(nextgruppen_id)
        Next
    End Sub

    ''' <summary>
    ''' Removes the newest group id, but only from selected items whose stack is as deep as the
    ''' deepest one. For example, with one selected item holding {2,5} and another holding {5},
    ''' maxlevel is 2, and only the first item loses 5.
    ''' </summary>
    Public Sub gruppierung_aufheben()
        Dim maxlevel As Integer = get_max_gruppenlevel()
        If maxlevel = 0 Then Exit Sub

        For Each i In items
            If i.selected AndAlso i.gruppe.Count = maxlevel Then
                i.gruppe.RemoveAt(maxlevel - 1)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Walks backwards so that RemoveAt does not shift items that are still to be checked. After
    ''' each removal, every island reference above the removed position drops by one. For example,
    ''' removing item 1 while item 4 is an island of item 2 makes it item 3 and an island of item 1.
    ''' </summary>
    Public Sub delete_selected()
        For i = items.Count - 1 To 0 Step -1
            If items(i).selected Then
                items.RemoveAt(i)
                For j = 0 To items.Count - 1
                    For k = 0 To items(j).inseln.Count - 1
                        If items(j).inseln(k) > i Then items(j).inseln(k) -= 1
                    Next
                    If items(j).is_insel_of > i Then items(j).is_insel_of -= 1
                Next
            End If
        Next
    End Sub
    Public Sub select_all()
        items.ForEach(Sub(item) item.selected = True)
    End Sub
    Public Sub unselect_all()
        items.ForEach(Sub(item) item.selected = False)
    End Sub
    Public Sub delete_temporary()
        items.RemoveAll(Function(item) item.temporary)
        neuzeichnen()
    End Sub
    Public Sub untemporary_all()
        items.ForEach(Sub(item) item.temporary = False)
    End Sub
    ''' <summary>
    ''' Order matters here: the old selection is deleted first, if asked. Then exactly the temporary
    ''' items become selected, and only then do they lose their temporary flag. The copies thus
    ''' replace the originals as the new selection.
    ''' </summary>
    Public Sub temporary_2_normal(ByVal delete_selection As Boolean)
        If delete_selection Then delete_selected()
        items.ForEach(Sub(item) item.selected = item.temporary)
        untemporary_all()
    End Sub
    ''' <summary>
    ''' Largest fixed depth among the items; items with automatic depth are skipped. It returns 0
    ''' when no item has a fixed depth.
    ''' </summary>
    Public Function get_deepest_z_level() As Single
        Dim result As Single = 0.0F

        For Each item In items
            If item.tiefe <> enumerationen.automatik Then
                iflarger(item.tiefe, result)
            End If
        Next

        Return result

    End Function
    ''' <summary>
    ''' Smallest item depth strictly greater than actual_z. For depths 1, 3 and 5 and actual_z 1, it
    ''' returns 3. When nothing is deeper, it returns automatik.
    ''' </summary>
    Public Function get_next_z_level(ByVal actual_z As Single) As Single

        Dim result As Single = Single.MaxValue

        For Each item In items
            If item.tiefe < result AndAlso item.tiefe > actual_z Then result = item.tiefe
        Next

        If result = Single.MaxValue Then result = enumerationen.automatik

        Return result

    End Function


    ''' <summary>
    ''' Bounding box over the drawn (original) points of all items, or only of the selected ones.
    ''' Offset paths are not included.
    ''' </summary>
    Public Function get_bereich(ByVal selected_only As Boolean) As minmax

        Dim result As New minmax

        For Each item In items
            If item.selected OrElse selected_only = False Then
                For i = 0 To item.original.count - 1
                    result.check(item.original.punkte(i))

                Next
            End If
        Next

        Return result

    End Function
    ''' <summary>
    ''' The two corners of the drag rectangle go through a minmax, so their order does not matter.
    ''' An item is selected when mmx.inside accepts its area. If that item is an island, its base
    ''' and all the base's islands are selected too, so an island group is never only partly
    ''' selected.
    ''' </summary>
    Public Sub select_area(ByVal bereich As bereichsstruktur, ByVal unselect As Boolean)
        Dim mmx As New minmax
        mmx.check(bereich.p1)
        mmx.check(bereich.p2)

        If unselect Then unselect_all()

        For Each item In items
            If mmx.inside(item.get_area) Then
                item.selected = True
                If item.is_insel_of > -1 Then
                    With items(item.is_insel_of)
                        .selected = True
                        For Each insel In .inseln
                            items(insel).selected = True
                        Next
                    End With
                End If
            End If
        Next

        paint_select_area = True

    End Sub

    ''' <summary>
    ''' nicht_umschalten: ein ausgewähltes Item bleibt ausgewählt; auswahl_ersetzen: ohne Shift ersetzt ein nicht ausgewähltes Item die Auswahl.
    ''' True, wenn das getroffene Item danach ausgewählt ist.
    ''' </summary>
    Public Function select_nearest(ByVal punkt As punktstruktur, Optional ByVal nicht_umschalten As Boolean = False, Optional ByVal auswahl_ersetzen As Boolean = False) As Boolean
        ' The transform id is set before the miss check, so a miss gives "Item -1".
        Dim newstate As Boolean = True
        Dim index As Integer = get_nearest(punkt, True, False).index
        m_transform.transform_id = "Item " & index
        ' Clicking on nothing clears the whole selection and reports False.
        If index = -1 Then
            unselect_all()
            Return False
        End If

        With items(index)
            ' With auswahl_ersetzen, clicking an unselected item without Shift first clears the
            ' old selection; clicking an already selected item keeps the selection.
            If auswahl_ersetzen AndAlso Not .selected AndAlso Not tastatur.shiftkey() Then unselect_all()
            ' newstate is the state the item and everything tied to it will get: False when
            ' clicking an already selected item toggles it off, and True otherwise.
            If .selected AndAlso Not nicht_umschalten Then newstate = False
            If (.is_insel_of > -1) Then index = .is_insel_of
            .selected = newstate
            ' All islands of the clicked item follow its new state.
            For j = 0 To .inseln.Count - 1
                items(.inseln(j)).selected = newstate
            Next

            ' Group members follow too: every item whose gruppe list contains the clicked item's
            ' newest group id gets the same state.
            If .gruppe.Count > 0 Then
                For Each item In items
                    For Each gr In item.gruppe
                        If gr = .gruppe(.gruppe.Count - 1) Then
                            item.selected = newstate
                        End If
                    Next
                Next
            End If

            ' Clicking an item generated from a text object reopens that text for editing, but
            ' only when every selected item belongs to the same text; otherwise the method returns
            ' here. If so, exactly that text's items are selected and deleted, and the text dialog
            ' starts with the stored text object.
            If .textobjekt > -1 Then
                For Each item In fräsobjekte.items
                    If item.selected Then
                        If item.textobjekt <> .textobjekt Then Return newstate
                    End If
                Next
                For Each item In fräsobjekte.items
                    If item.textobjekt = .textobjekt Then
                        item.selected = True
                    Else
                        item.selected = False
                    End If
                Next
                fräsobjekte.delete_selected()

                arbeitsmodus = Arbeitsmodusmodul.am.text
                dialog_text.start(fräsobjekte.texte(.textobjekt))
            End If

        End With
        Return newstate
    End Function

    ''' <summary>
    ''' Pick radius is 25 screen units converted with the zoom, so at zoom 2 it is 12.5 drawing
    ''' units. The radius shrinks to each hit's distance, and because the test is &lt;=, the later
    ''' of two equally near items wins. Point-like types are measured to their first point, parts,
    ''' holes and engravings to the offset or drawn contour depending on offsetkontur, and V-carves
    ''' to the drawn contour.
    ''' </summary>
    Public Function get_nearest(ByVal punkt As punktstruktur, ByVal inselbasisobjekt As Boolean, ByVal selectedonly As Boolean, Optional ByVal offsetkontur As Boolean = True) As struct_nearest


        Dim result As New struct_nearest
        Dim dist As Single
        Dim abstand As Single = 25 / scr.zoom
        mehrdeutigkeitsliste.Clear()
        result.index = -1

        For i = 0 To items.Count - 1
            If selectedonly = False Or items(i).selected = True Then
                Select Case items(i).typ
                    Case enumerationen.kt.bohrung, enumerationen.kt.kreistasche, enumerationen.kt.halt, enumerationen.kt.thread
                        dist = abstand_3d(items(i).original.punkte(0), punkt)
                    Case enumerationen.kt.teil, enumerationen.kt.loch, enumerationen.kt.gravur
                        dist = If(offsetkontur, items(i).offset, items(i).original).abstand(punkt)
                    Case enumerationen.kt.vcarve
                        dist = items(i).original.abstand(punkt)
                End Select
                If dist <= abstand Then
                    abstand = dist
                    result.index = i
                End If

            End If
        Next

        ' The ambiguity check runs only for hits found without selectedonly. It measures every
        ' item again, selected or not.
        If result.index >= 0 AndAlso selectedonly = False Then
            For i = 0 To items.Count - 1
                Select Case items(i).typ
                    Case enumerationen.kt.bohrung, enumerationen.kt.kreistasche, enumerationen.kt.halt, enumerationen.kt.thread
                        dist = abstand_3d(items(i).original.punkte(0), punkt)
                    Case enumerationen.kt.teil, enumerationen.kt.loch, enumerationen.kt.gravur
                        dist = If(offsetkontur, items(i).offset, items(i).original).abstand(punkt)
                    Case enumerationen.kt.vcarve
                        dist = items(i).original.abstand(punkt)
                End Select
                ' Ambiguous items are those closer than 5 screen units, converted with
                ' bildschirmabstand, whatever the pick radius above.
                If umrechnungen.bildschirmabstand(dist) < 5 Then
                    mehrdeutigkeitsliste.Add(i)
                End If
            Next

            ' With two or more nearby items, the user chooses in dialog_selektion. The dialog is
            ' skipped only when all candidates belong to the same text object as the hit, so
            ' overlapping letters of one text do not prompt.
            If mehrdeutigkeitsliste.Count > 1 Then
                For Each ind In mehrdeutigkeitsliste
                    If fräsobjekte.items(ind).textobjekt <> fräsobjekte.items(result.index).textobjekt OrElse _
                    fräsobjekte.items(ind).textobjekt = -1 Then
                        dialog_selektion.ShowDialog()
                        result.index = dialog_selektion.auswahl
                        Exit For
                    End If
                Next

            End If

        End If

        ' When asked, a hit on an island is redirected to its base item: the item whose inseln
        ' list contains the hit's position.
        If inselbasisobjekt Then
            For i = 0 To items.Count - 1
                For j = 0 To items(i).inseln.Count - 1
                    If items(i).inseln(j) = result.index Then
                        result.index = i
                        Exit For
                    End If
                Next
            Next
        End If

        ' abstand ends up as the distance to the hit or, when nothing was hit, as the full pick
        ' radius.
        result.abstand = abstand

        Return result

    End Function

    ''' <summary>
    ''' Emits G-code for one item, and positions past the end are ignored. The counter
    ''' aktuellereihenfolge rises by one per call. A tool change comes first except for stop items,
    ''' then the object start, then either the pocket-clearing program, when räumen is on, or the
    ''' program for the item's type.
    ''' </summary>
    Public Sub programmieren(ByVal kontur As Integer)
        If kontur >= items.Count Then Exit Sub
        With items(kontur)

            gcode.aktuellekontur = kontur
            aktuellereihenfolge += 1

            If (.typ <> enumerationen.kt.halt) Then gcode.nc_toolchange_2d(.werkzeug)

            gcode.nc_objektstart()


            If .räumen = True Then
                .prog_räumen()
            Else
                Select Case .typ
                    Case enumerationen.kt.bohrung : .prog_bohrung()
                    Case enumerationen.kt.kreistasche : .prog_kreistasche()
                    Case enumerationen.kt.halt : .prog_stop()
                    Case enumerationen.kt.teil, enumerationen.kt.gravur, enumerationen.kt.loch : .prog_kontur()
                    Case enumerationen.kt.vcarve : .prog_vcarve()
                    Case enumerationen.kt.thread : .prog_gewinde()
                End Select
            End If

        End With


    End Sub

    ''' <summary>
    ''' Builds an item from the single snapped point. The snapped point is added to tk, so it passes
    ''' new_fräsobjekt's checks, which set minimums only for engravings, holes and parts.
    ''' </summary>
    Public Sub erzeuge_bks(ByVal typ As Integer)
        Dim durchmesser As Single = 0.0
        If punktsammler.punkt_gültig = True Then
            tk.add(punktsammler.punkt)
            ' For typ 5 the diameter is twice the snapped point's radius r. If that is 0 or less,
            ' the user is asked for a length between 0.01 and 1000000.
            If typ = 5 Then
                durchmesser = punktsammler.punkt.r * 2
                If durchmesser <= 0 Then durchmesser = wertabfragen("f_durchmesser", 1, units.einheit.länge, 0.01, 1000000.0)
            End If
            new_fräsobjekt(typ, durchmesser)
        End If
    End Sub

    Public Function count_selected() As Integer
        Dim count As Integer = 0
        For Each item As class_items In items
            If item.selected Then count += 1
        Next
        Return count
    End Function

    ''' <summary>
    ''' Returns the highest selected position, or -1 when nothing is selected. If that item is an
    ''' island, its base's position is returned instead.
    ''' </summary>
    Public Function selecteditem() As Integer
        Dim index As Integer = -1
        For i = 0 To items.Count - 1
            If items(i).selected Then index = i
        Next
        If index > -1 AndAlso items(index).is_insel_of > -1 Then index = items(index).is_insel_of
        Return index
    End Function

    ''' <summary>
    ''' True only when, besides the item that selecteditem reports, at least one other item is
    ''' selected and every such other item is an island of it. A single selected item gives False.
    ''' </summary>
    Public Function inselmarkiert() As Boolean
        Dim result As Boolean = False
        Dim i As Integer = selecteditem()

        For j = 0 To items.Count - 1
            If j <> i Then
                If items(j).selected Then
                    If Not items(j).is_insel_of = i Then Return False
                    result = True
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Selects exactly the items using tool werkzeug. markung_geändert is set on every pass of the
    ''' loop, so the property panel is refreshed whenever the list has any items, even if none uses
    ''' the tool.
    ''' </summary>
    Public Sub markieren(ByVal werkzeug As Integer)

        Dim markung_geändert As Boolean = False
        unselect_all()

        For i = 0 To items.Count - 1
            If items(i).werkzeug = werkzeug Then
                items(i).selected = True
            End If
            markung_geändert = True
        Next

        If markung_geändert Then dialog_properties.show_konturinfos()
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Order numbers count from the start when positive (1 first), from the end when negative (-1
    ''' last), and automatik means automatic. For example, with orders 1,2,3 and a click on the item
    ''' with 2 in "an_start" mode, the others become 2 and 4 and the clicked item 1. Closing the gap
    ''' at 2 then turns 4 into 3.
    ''' </summary>
    Public Sub reihenfolgefestlegen(ByVal punkt As punktstruktur)
        Dim nearest As struct_nearest = get_nearest(punkt, True, False)
        If klick_gültig(nearest.abstand, 25) = False OrElse nearest.index <= -1 Then Exit Sub

        ' The old number is kept so that schließe_reihenfolgenlücke can close the hole it leaves.
        Dim altreihenfolge As Integer = items(nearest.index).reihenfolge

        Select Case dialog_reihenfolge.modus
            Case enumerationen.reihenfolge.an_start
                ' Every positive fixed order moves up one before the clicked item takes 1, so the
                ' earlier first item becomes second.
                For i = 0 To items.Count - 1
                    If Not items(i).reihenfolge = enumerationen.automatik AndAlso items(i).reihenfolge > 0 Then items(i).reihenfolge += 1
                Next
                items(nearest.index).reihenfolge = 1
            Case enumerationen.reihenfolge.von_start
                items(nearest.index).reihenfolge = maxreihenfolge() + 1
            Case enumerationen.reihenfolge.von_ende
                items(nearest.index).reihenfolge = minreihenfolge() - 1
            Case enumerationen.reihenfolge.an_ende
                ' Mirrors an_start for the end: negative orders move one further from the end
                ' before the clicked item becomes -1, the last.
                For i = 0 To items.Count - 1
                    If Not items(i).reihenfolge = enumerationen.automatik AndAlso items(i).reihenfolge < 0 Then items(i).reihenfolge -= 1
                Next
                items(nearest.index).reihenfolge = -1
            Case enumerationen.reihenfolge.automatik
                items(nearest.index).reihenfolge = enumerationen.automatik
        End Select

        'Reihenfolgen-Lücke schließen:
        schließe_reihenfolgenlücke(altreihenfolge)


        ' Islands copy their base's new order, so they are machined in the same slot.
        For i = 0 To items(nearest.index).inseln.Count - 1
            items(items(nearest.index).inseln(i)).reihenfolge = items(nearest.index).reihenfolge
        Next

        neuzeichnen()

    End Sub

    ''' <summary>
    ''' Closes the gap left when an item gives up order number altreihenfolge. On the positive side,
    ''' higher numbers move down by one. On the negative side, lower numbers move up by one. For
    ''' example, removing -2 from -1,-2,-3 turns -3 into -2. Automatic items and an automatic
    ''' argument are left alone.
    ''' </summary>
    Public Sub schließe_reihenfolgenlücke(ByVal altreihenfolge As Integer)
        If altreihenfolge = enumerationen.automatik Then Exit Sub
        For i = 0 To items.Count - 1
            With items(i)
                If Not .reihenfolge = enumerationen.automatik Then
                    If altreihenfolge < 0 Then
                        If .reihenfolge < altreihenfolge Then .reihenfolge += 1
                    Else
                        If .reihenfolge > altreihenfolge Then .reihenfolge -= 1
                    End If
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' True when a drill item lies within 0.01 of pos with a tool diameter within 0.01 of
    ''' durchmesser, or when a circular pocket at that spot has its own diameter within 0.01. Drills
    ''' compare the tool's diameter, and pockets compare the stored item diameter.
    ''' </summary>
    Public Function is_bohrung_vorhanden(ByVal pos As punktstruktur, ByVal durchmesser As Single) As Boolean
        For Each item In items
            If item.typ = enumerationen.kt.bohrung Then
                If abstand_2d(item.original.first, pos) < 0.01 _
                AndAlso
                abs(tools.g(enumerationen.te.durchmesser, item.werkzeug) - durchmesser) < 0.01 Then
                    Return True
                End If
            End If
            If item.typ = enumerationen.kt.kreistasche Then
                If abstand_2d(item.original.first, pos) < 0.01 _
                AndAlso
                abs(item.durchmesser - durchmesser) < 0.01 Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Sets the offset side on selected engravings only and recalculates their offset and segments
    ''' at once.
    ''' </summary>
    Public Sub gravurrichtung(ByVal richtung As Single)
        For Each item As class_items In items
            If item.selected AndAlso item.typ = enumerationen.kt.gravur Then
                item.gravuroffsetrichtung = richtung
                item.neuberechnen(True, True, False)
            End If
        Next
        neuzeichnen()
    End Sub
    Public Function get_selected() As List(Of class_items)
        Dim selecteditemlist As New List(Of class_items)
        For Each item As class_items In items
            If item.selected Then selecteditemlist.Add(item)
        Next
        Return selecteditemlist
    End Function

    ''' <summary>
    ''' Stop and V-carve items have no depth; set_tiefe uses this to skip them.
    ''' </summary>
    Public Function typ_hat_tiefe(ByVal typ As enumerationen.kt) As Boolean
        Return Not (typ = enumerationen.kt.halt Or typ = enumerationen.kt.vcarve)
    End Function

    ''' <summary>
    ''' Only stop items lack a start depth.
    ''' </summary>
    Public Function typ_hat_starttiefe(ByVal typ As enumerationen.kt) As Boolean
        Return Not (typ = enumerationen.kt.halt)
    End Function

    ''' <summary>
    ''' Only parts, holes and engravings, plus any type not listed here, take a lead-in length and
    ''' height.
    ''' </summary>
    Public Function typ_hat_anbindung(ByVal typ As enumerationen.kt) As Boolean
        Return Not (typ = enumerationen.kt.bohrung Or typ = enumerationen.kt.kreistasche Or typ = enumerationen.kt.halt Or typ = enumerationen.kt.vcarve Or typ = enumerationen.kt.thread)
    End Function

    Public Sub set_name(ByVal name As String)
        For Each item As class_items In items
            If item.selected Then
                item.name = name
            End If
        Next
    End Sub
    ''' <summary>
    ''' The value goes through zahl_positiv with 0.001 before being given to selected items that
    ''' have a depth. Items are not recalculated here.
    ''' </summary>
    Public Sub set_tiefe(ByVal tiefe As Single)
        tiefe = zahl_positiv(tiefe, 0.001F)
        For Each item As class_items In items
            If item.selected AndAlso typ_hat_tiefe(item.typ) Then
                item.tiefe = tiefe
            End If
        Next
    End Sub

    Public Sub set_starttiefe(ByVal starttiefe As Single)
        starttiefe = zahl_positiv(starttiefe, 0)
        For Each item As class_items In items
            If item.selected AndAlso typ_hat_starttiefe(item.typ) Then
                item.starttiefe = starttiefe
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike the depth setters, a new lead-in length recalculates each changed item's segments
    ''' right away, but not its offset.
    ''' </summary>
    Public Sub set_anbindungslänge(ByVal anbindungslänge As Single)
        anbindungslänge = zahl_positiv(anbindungslänge, 0)
        For Each item As class_items In items
            If item.selected AndAlso typ_hat_anbindung(item.typ) Then
                item.anbindungslänge = anbindungslänge
                item.neuberechnen(False, True, False)

            End If
        Next
        neuzeichnen()
    End Sub
    Public Sub set_anbindungshöhe(ByVal anbindungshöhe As Single)
        anbindungshöhe = zahl_positiv(anbindungshöhe, 0)
        For Each item As class_items In items
            If item.selected AndAlso typ_hat_anbindung(item.typ) Then
                item.anbindungshöhe = anbindungshöhe
            End If
        Next
    End Sub

    ''' <summary>
    ''' The allowance is passed to limit2 with minus half the item's tool diameter and 1000, so it
    ''' depends on each item's tool. For a 6 diameter tool the lower value is -3. Offsets, segments
    ''' and clearing are all recomputed.
    ''' </summary>
    Public Sub set_bearbeitungszugabe(ByVal bearbeitungszugabe As Single)

        For Each item In items
            If item.selected Then
                item.bearbeitungszugabe = limit2(bearbeitungszugabe, -tools.g(enumerationen.te.durchmesser, item.werkzeug) / 2, 1000)
                item.neuberechnen(True, True, True)
            End If
        Next
        neuzeichnen()

    End Sub

    ''' <summary>
    ''' Pocket clearing is recomputed only for items that currently clear their pocket; the other
    ''' items just store the method.
    ''' </summary>
    Public Sub set_räumverfahren(ByVal verfahren As räumverfahren)
        For Each item In items
            If item.selected Then
                item.räumverfahren = verfahren
                If item.räumen Then item.tasche_räumen()
            End If
        Next
        neuzeichnen()
    End Sub

    Public Sub set_räumoptionen(ByVal optionen As räumoptionen)
        For Each item In items
            If item.selected Then
                item.räumoptionen = optionen
                If item.räumen Then item.tasche_räumen()
            End If
        Next
        neuzeichnen()
    End Sub

    Public Sub set_räumwinkel(ByVal winkel As Single)
        For Each item In items
            If item.selected Then
                item.räumwinkel = winkel
                If item.räumen Then item.tasche_räumen()
            End If
        Next
        neuzeichnen()
    End Sub
    ''' <summary>
    ''' Only stores the number. Unlike reihenfolgefestlegen, it neither closes gaps nor copies the
    ''' value to islands.
    ''' </summary>
    Public Sub set_reihenfolge(ByVal reihenfolge As Single)
        For Each item In items
            If item.selected Then item.reihenfolge = reihenfolge
        Next
    End Sub

    ''' <summary>
    ''' Toggles pocket clearing on selected clearable items that neither are islands nor have
    ''' islands, and recalculates only the clearing.
    ''' </summary>
    Public Sub räumen()

        For Each item In items
            If item.selected AndAlso item.typ_räumbar() AndAlso item.is_insel_of = -1 AndAlso item.inseln.Count = 0 Then
                item.räumen = Not item.räumen
                If item.räumen = False Then item.inseln.Clear()
                item.neuberechnen(False, False, True)
            End If
        Next
        neuzeichnen()

    End Sub
    ''' <summary>
    ''' Toggles insel as an island of inselbasisobjekt. If it already is one, it is released and
    ''' deselected. Otherwise it is added only when its drawn contour lies inside the base. Because
    ''' clearing depends on islands, every item's clearing is recalculated afterwards.
    ''' </summary>
    Public Sub add_insel(ByVal insel As Integer)
        If insel = -1 Then Exit Sub
        If insel = inselbasisobjekt Then Exit Sub
        If Not check_insel_möglich(insel) Then Exit Sub
        If items(insel).is_insel_of = inselbasisobjekt Then
            items(insel).is_insel_of = -1

            items(insel).selected = False
            items(inselbasisobjekt).inseln.Remove(insel)
        ElseIf items(inselbasisobjekt).is_kontur_inside(items(insel).original) Then

            make_island(insel)
        End If

        neuberechnen(False, False, True)
        neuzeichnen()

    End Sub

    ''' <summary>
    ''' An island takes its base's depth and start depth, so both are machined to the same levels.
    ''' It is also selected and listed in the base's inseln.
    ''' </summary>
    Public Sub make_island(ByVal insel As Integer)
        items(insel).is_insel_of = inselbasisobjekt
        items(insel).tiefe = items(inselbasisobjekt).tiefe
        items(insel).starttiefe = items(inselbasisobjekt).starttiefe
        items(insel).selected = True
        items(inselbasisobjekt).inseln.Add(insel)
    End Sub

    '---------------------
    Public Function find_vorzugsalternative(ByVal punkt As punktstruktur, ByVal toleranz As Single) As Integer
        Dim minimumabstand As Single = abstand_2d(tk.last, punkt)
        Dim alternativennr As Integer = -1
        For i = 0 To alternativen.Count - 1
            If alternativen(i).abstand <= toleranz Then
                If punkt_auf_linie(linie_create(tk.last, alternativen(i).punkt), punktsammler.punkt, 0.0001) Then
                    Return -2
                End If
                If tk.includes_point(alternativen(i).punkt) = False Then
                    If iflower(abstand_2d(alternativen(i).punkt, punkt), minimumabstand) Then
                        alternativennr = i
                    End If
                End If
            End If
        Next
        Return alternativennr
    End Function
    ''' <summary>
    ''' Extends tk from its last point toward punkt along the drawing. The first click only places
    ''' the start point. Each later step prefers exact continuations, then ones within 0.1, and
    ''' otherwise jumps to the nearest line end. Such an end must be nearer than the target and
    ''' within 20 of the target direction by punkt_linienwinkel. If no such end exists, or after 100
    ''' jumps, tk is cut back to its length before this call. The result becomes an item once tk
    ''' closes within 0.02.
    ''' </summary>
    Public Sub liniefolgen(ByVal punkt As punktstruktur)
        Dim minimum As Single
        Dim nearestpoint As punktstruktur
        Dim abbruchzähler As Integer = 0

        ' The current length is pushed so that a failed trace can restore it below.
        tk_oldcounts.Add(tk.count)

        If tk.count = 0 Then
            If punktsammler.punkt_gültig Then tk.add(punkt)
        Else
Lspr0:
            alternativen.Clear()
            dxf.matrix.finde_fortsetzungsmöglichkeiten(einstellungen.lückentoleranz)

            Dim punktnr As Integer = find_vorzugsalternative(punkt, 0)

            ' A second pass with 0.1 runs only when the exact search found nothing; a -2 from the
            ' first pass is kept.
            If punktnr = -1 Then punktnr = find_vorzugsalternative(punkt, 0.1)

            If punktnr = -2 Then
                tk.add(punkt)
                GoTo L20
            ElseIf punktnr > -1 Then
                tk.add(alternativen(punktnr).punkt)

                ' Reaching punkt within 0.001 ends the step; otherwise tracing continues from the
                ' added point.
                If (abstand_2d(tk.last, punkt) < 0.001) Then GoTo L20
                GoTo Lspr0
            Else
                minimum = abstand_2d(tk.last, punkt)
                Dim minimalabstand As Single = Single.MaxValue

                ' Both ends of every DXF line are tried. The candidate kept is the one for which
                ' iflower reports a new minimum against minimalabstand.
                For i = 0 To dxf.z_lines - 1

                    Dim dxfp1 As punktstruktur = tk.last
                    Dim dxfp2 As punktstruktur = dxf.lines(i).p1

                    If Not punkt_vergleich(dxfp1, dxfp2) Then
                        If abstand_2d(dxfp1, dxfp2) < minimum Then
                            If abs(punkt_linienwinkel(dxfp1, dxfp2, punkt)) < 20 Then
                                If iflower(abstand_2d(dxfp1, dxfp2), minimalabstand) Then
                                    nearestpoint = dxfp2
                                End If
                            End If
                        End If
                    End If

                    dxfp2 = dxf.lines(i).p2
                    If Not punkt_vergleich(dxfp1, dxfp2) Then
                        If abstand_2d(dxfp1, dxfp2) < minimum Then
                            If abs(punkt_linienwinkel(dxfp1, dxfp2, punkt)) < 20 Then
                                If iflower(abstand_2d(dxfp1, dxfp2), minimalabstand) Then
                                    nearestpoint = dxfp2
                                End If
                            End If
                        End If
                    End If

                Next

                abbruchzähler += 1

                If minimalabstand < Single.MaxValue AndAlso abbruchzähler < 100 Then
                    tk.add(nearestpoint)
                Else
                    ' Rolls tk back to the length pushed at the start of this call and drops that
                    ' stack entry.
                    tk.count = tk_oldcounts(tk_oldcounts.Count - 1)
                    tk_oldcounts.RemoveAt(tk_oldcounts.Count - 1)
                    GoTo L20
                End If

                GoTo Lspr0
            End If
L20:
            alternativen.Clear()

            If tk.geschlossen(0.02) Then fräsobjekte.new_fräsobjekt(konturtyp, 0)

        End If

    End Sub
    '-------------------

    Public Sub paint_tempkontur(ByVal e As Graphics)

        ' In automatic mode the pen is 2 wide and red while the contour is open, except for
        ' engravings, which are never required to close. The default pen is disposed before being
        ' replaced, and the final one at the end.
        Dim pen As Pen
        pen = New Pen(einstellungen.farbe_temporär, einstellungen.tempkonturdicke)
        If Erzeugungsmodus = enumerationen.em.auto Then
            pen.Dispose()
            If tk.geschlossen(0.1) OrElse konturtyp = enumerationen.kt.gravur Then
                pen = New Pen(einstellungen.farbe_temporär, 2)
            Else
                pen = New Pen(Color.Red, 2)
            End If
        End If


        If tk.count > 0 Then
            Dim lastindex As Integer = tk.count - 1
            ' While the cutter has an end index, lines are drawn only up to that point. Below, a
            ' final line goes to the cutter's end point, which previews the trimmed contour.
            If abschneider.tk_endindex > -1 Then lastindex = abschneider.tk_endindex - 1

            For i = 1 To lastindex
                drawline(e, pen, tk.punkte(i - 1), tk.punkte(i))
            Next

            For i = 0 To tk.count - 1
                drawkreis(e, Brushes.Gray, tk.punkte(i), 5)
            Next

            If abschneider.tk_endindex > -1 Then drawline(e, pen, tk.punkte(abschneider.tk_endindex - 1), abschneider.endpunkt)


            ' Outside automatic mode the first point is marked black and the last red over the
            ' grey point marks.
            If Erzeugungsmodus <> enumerationen.em.auto Then
                drawkreis(e, Brushes.Black, tk.first, 5)

                drawkreis(e, Brushes.Red, tk.last, 5)

            End If

            ' In point entry mode a rubber band runs from the last point to the current snapped
            ' point.
            If Erzeugungsmodus = enumerationen.em.add_punkte Then
                drawline(e, verbindungspen, tk.last, punktsammler.punkt)

            End If


        End If

        pen.Dispose()

    End Sub

    ''' <summary>
    ''' Handles one click according to the creation mode. Before anything else, tk.count is pushed
    ''' onto tk_oldcounts.
    ''' </summary>
    Public Sub click(ByVal punkt As punktstruktur)
        Dim bogen As List(Of punktstruktur)
        Dim kreismittelpunkt As punktstruktur
        tk_oldcounts.Add(tk.count)

        Select Case Erzeugungsmodus
            Case enumerationen.em.auto
                modul_mainwindow.automatik.mausklick(punkt)
            Case enumerationen.em.abschneiden
                abschneider.mausklick()
            Case enumerationen.em.konturfolgen
                mm_konturfolgen(punkt)
            Case enumerationen.em.add_punkte
                If punktsammler.punkt_gültig Then
                    ' With Ctrl and at least two points, the last two points are replaced by an
                    ' arc. The arc runs from the second-last point to the new point around the
                    ' centre of the circle through the new point, the last and the second-last.
                    ' Its direction comes from that centre and the two old points.
                    If tastatur.controlkey AndAlso tk.count > 1 Then
                        kreismittelpunkt = punkt_kreismittelpunkt(punktsammler.punkt, tk.last, tk.secondlast)

                        bogen = Bögen.bogen(tk.secondlast, punktsammler.punkt, kreismittelpunkt, drehrichtung_uhrzeigersinn(kreismittelpunkt, tk.last, tk.secondlast), 1)
                        tk.count -= 2

                        For Each p In bogen
                            tk.add(p, False)
                        Next
                    Else
                        ' In engraving mode a point equal to the last one is not added again.
                        ' Other modes add every valid point.
                        If arbeitsmodus = Arbeitsmodusmodul.am.gravur Then
                            If tk.count = 0 OrElse _
                            punkt_vergleich(punktsammler.punkt, tk.last) = False Then _
                            tk.add(punktsammler.punkt, False)
                        Else
                            tk.add(punktsammler.punkt)
                        End If

                    End If
                End If

                ' Only in point entry mode: the trace becomes an item once it closes within 10
                ' screen units, converted with the zoom, unless dont_autoclose is set.
                If tk.geschlossen(10 / scr.zoom) AndAlso dont_autoclose = False Then fräsobjekte.new_fräsobjekt(konturtyp, 0)
        End Select

        neuzeichnen()
    End Sub

    ''' <summary>
    ''' The first click starts a trace on the nearest DXF line, with both its ends, after marking
    ''' all lines unused. A later click picks the valid alternative whose arrow end lies nearest to
    ''' the click in screen coordinates. Either way konturfolgen then continues automatically,
    ''' unless the trace closed.
    ''' </summary>
    Public Sub mm_konturfolgen(ByVal punkt As punktstruktur)
        Dim nearest As struct_misc.nearest_line_structure
        Dim tkindex As Integer

        If tk.count = 0 Then
            dxf.unuse_all()
            nearest = dxf.matrix.nearest_line(punkt, False)
            If klick_gültig(nearest.abstand, 25) = False Then Exit Sub
            tk.add(dxf.lines(nearest.index).p1)
            tk.add(dxf.lines(nearest.index).p2)
            dxf.lines(nearest.index).used = True
        Else
            If alternativen.Count > 0 Then
                Dim dist As Single = Single.MaxValue
                For i = 0 To alternativen.Count - 1
                    ' tkindex starts at 0, so if no alternative is valid, alternative 0 is taken.
                    If abstand_3d(p2screen(punkt), alternativen(i).pfeilende) < dist AndAlso alternativen(i).gültig Then
                        dist = abstand_3d(p2screen(punkt), alternativen(i).pfeilende)
                        tkindex = i
                    End If
                Next

                tk.add(alternativen(tkindex).punkt, False)
                dxf.lines(alternativen(tkindex).index).used = True
                If tk.geschlossen(0.02) Then
                    fräsobjekte.new_fräsobjekt(konturtyp, 0)
                    Exit Sub
                End If
            End If
        End If

        konturfolgen()

    End Sub

    ''' <summary>
    ''' Follows the drawing automatically from tk.last for as long as the continuation is clear. The
    ''' loop takes a step when there is only one alternative, or when exactly one alternative turns
    ''' by at most 135 and lies within the preferred tolerance. It stops with the alternatives left
    ''' for the user to choose when there are several. With none at all, it switches to manual point
    ''' entry. It also ends when the trace closes, or after Esc is pressed.
    ''' </summary>
    Public Sub konturfolgen()
        Dim time As Date = Now
        If tk.count < 1 Then Exit Sub
        Dim ind As Integer
        Do
            If tk.count > 1 Then dxf.schnittlinienmatrix.finde_schnittlinien()

            ' Alternatives still listed on entry mean the user must choose. They are recomputed
            ' with 0.001 and the loop stops, and mm_konturfolgen takes the next click.
            If alternativen.Count > 0 Then
                dxf.matrix.finde_fortsetzungsmöglichkeiten(0.001)
                Exit Do
            Else
                ' Exact continuations are searched first. The user's gap tolerance is tried only
                ' if none exist.
                dxf.matrix.finde_fortsetzungsmöglichkeiten(0.0001)
                If alternativen.Count = 0 Then dxf.matrix.finde_fortsetzungsmöglichkeiten(einstellungen.lückentoleranz)

                Dim kandidaten As Integer = 0
                For i = 0 To alternativen.Count - 1
                    If abs(alternativen(i).linienwinkel) <= 135 Then
                        If abstand_punkt_tempkonturende(alternativen(i).punkt) < einstellungen.vorzugstoleranz Then
                            ind = i
                            kandidaten += 1
                        End If

                    End If
                Next

                If alternativen.Count = 0 Then
                    Erzeugungsmodus = enumerationen.em.add_punkte
                    punktsammler.modus = enumerationen.pm.konturpunkt
                    mainwindow.update_steuerelemente()
                    Exit Sub
                ElseIf alternativen.Count = 1 Then
                    tk.add(alternativen(0).punkt)
                    dxf.lines(alternativen(0).index).used = True
                ElseIf kandidaten = 1 Then
                    tk.add(alternativen(ind).punkt)
                    dxf.lines(alternativen(ind).index).used = True
                Else
                    Exit Do
                End If

            End If
            If tk.geschlossen(0.02) Then
                fräsobjekte.new_fräsobjekt(konturtyp)
                Exit Sub
            End If

            ' About once per clock second the view is redrawn and Esc is checked, so a long trace
            ' stays visible and can be stopped.
            If time.Second <> Now.Second Then
                neuzeichnen()
                time = Now
                If tastatur.esckey = True Then
                    Exit Sub
                End If

            End If
        Loop

    End Sub


    ''' <summary>
    ''' Rejects a candidate at tk.last and a second entry with the same line index and point. Every
    ''' other candidate is appended.
    ''' </summary>
    Public Sub add_alternative(ByVal alternative As nearestindexclass)

        If punkt_vergleich(alternative.punkt, tk.last) Then Exit Sub

        For i = 0 To alternativen.Count - 1
            If alternativen(i).index = alternative.index Then
                If punkt_vergleich(alternativen(i).punkt, alternative.punkt) Then Exit Sub
            End If
        Next

        alternativen.Add(alternative)

    End Sub

    ''' <summary>
    ''' Matches an item type to the current ordering phase. In the hole phase (loch True) every type
    ''' except 1 matches, and in the other phase only type 1 does. The Integer result of Or becomes
    ''' True when non-zero, so typ 1 with loch False gives 0 Or 1, which is True.
    ''' </summary>
    Public Function typ_korrekt(ByVal typ As Integer, ByVal loch As Boolean) As Boolean
        Dim loch_item As Integer = If(loch = True AndAlso typ <> 1, 1, 0)
        Dim teil_item As Integer = If(loch = False AndAlso typ = 1, 1, 0)

        Return loch_item Or teil_item

    End Function

    ''' <summary>
    ''' Moves an item's start. A nearest point sets the start position as a percentage along the
    ''' offset path and rebuilds the segments. A nearest segment above 0 rotates the segment array
    ''' so that it comes first: with 5 segments and nearestsegment 2, the order becomes 2,3,4,0,1.
    ''' </summary>
    Public Sub optimiere_anfahrweg(ByVal item As Integer, ByVal anfahrinfo As items.anfahrinfostruktur)

        If anfahrinfo.nearestpoint <> -1 Then
            With items(item)
                .startposition = .offset.punktposition_prozentual(anfahrinfo.punkt, False)
                .neuberechnen(False, True, False)
            End With
        End If
        If anfahrinfo.nearestsegment > 0 Then
            Dim neueSegmente As New class_segmente, ind As Integer = 0
            neueSegmente.count = items(item).segmente.count
            ReDim neueSegmente.bogenkonturen(neueSegmente.count)
            For i = anfahrinfo.nearestsegment To neueSegmente.count - 1
                neueSegmente.bogenkonturen(ind) = items(item).segmente.bogenkonturen(i)
                ind += 1
            Next
            For i = 0 To anfahrinfo.nearestsegment - 1
                neueSegmente.bogenkonturen(ind) = items(item).segmente.bogenkonturen(i)
                ind += 1
            Next
            For i = 0 To neueSegmente.count - 1
                items(item).segmente.bogenkonturen(i) = neueSegmente.bogenkonturen(i)
            Next
        End If

    End Sub
    '-----------------------------------
    Private Function abstand_punkt_tempkonturende(ByVal punkt As punktstruktur) As Single
        Return CSng(abstand_2d(tk.last, punkt))
    End Function

    ''' <summary>
    ''' Computes the machining order and returns suche.tatsächlichereihenfolge. Items with NaN
    ''' coordinates are deleted first. The selected flag then marks items already scheduled, and
    ''' islands are marked up front with order -1. Fixed positive orders are scheduled first, then
    ''' automatic holes, then the automatic remaining types, then fixed negative orders. Each
    ''' automatic phase goes through start depths from low to high.
    ''' </summary>
    Public Function berechne_reihenfolge() As Integer

        Dim result As Integer

        Dim nearestindex As Integer = -1
        Dim tiefe As Single = 0.0
        Dim loch As Boolean = True
        Dim suche As New reihenfolgensuchklasse

        unselect_all()

        ' Items with NaN coordinates in the drawn or offset contour are selected and then removed
        ' by delete_selected.
        For Each item In items
            For i = 0 To item.original.count - 1
                If Single.IsNaN(item.original.punkte(i).x) OrElse Single.IsNaN(item.original.punkte(i).y) Then
                    item.selected = True
                End If
            Next

            For i = 0 To item.offset.count - 1
                If Single.IsNaN(item.offset.punkte(i).x) OrElse Single.IsNaN(item.offset.punkte(i).y) Then
                    item.selected = True
                End If
            Next
        Next
        delete_selected()

        unselect_all()

        For i = 0 To items.Count - 1
            If (items(i).is_insel_of > -1) Then
                items(i).selected = True
                items(i).tatsächlichereihenfolge = -1
            End If
        Next

        'Für alle Reihenfolgen-Felder werden passende Items gesucht.
        'Erst kommen alle Items mit Reihenfolge bis zur maximalen Reihenfolge
        'Massgeblich ist eine ebene nur, wenn innerhalb dieser alle itmes mit gleicher, vorgegebener reihenfolge bearbeitet werden können.
        'Beispiel: Es wurden mehrere Konturen z.B. in Reihenfolge 2 vorgegeben, dann muss die komplette Ebene bearbeitet werden, bevor die Konturen
        'mit der nächsten höheren reihenfolge auf dieser Ebene bearbeitet werden dürfen; danach geht es beim ersten erlaubten Werkzeug-Leitwerkzeug erst
        'wieder mit der nachfolgende Ebene weiter.
        For reihenfolge = 0 To maxreihenfolge()
            suche.search(reihenfolge, -2, 0, False)
        Next


L0:
        Do
            'Hier erreicht, sind alle vorgegebenen Reihenfolgen bearbeitet, entweder es wird jetzt abgebrochen (falls nur loch ist) oder
            'Lochkonturen werden gesucht.

            'fetch objects for all z-layers
            suche.search(enumerationen.automatik, nearestindex, tiefe, loch)

            Dim abstand As Single = Single.MaxValue

            ' Looks for the unscheduled automatic item at the current start depth and phase whose
            ' approach distance from suche.lastpos is smallest.
            For j = 0 To items.Count - 1
                If items(j).selected = False _
                AndAlso
                items(j).reihenfolge = enumerationen.automatik AndAlso
                tiefe = items(j).starttiefe AndAlso
                typ_korrekt(items(j).typ, loch) Then

                    Dim local_abstand As Single = items(j).anfahrabstand(suche.lastpos).abstand
                    ' An item whose approach distance is NaN is marked done with order -1, and the
                    ' round starts over.
                    If Single.IsNaN(local_abstand) Then
                        items(j).selected = True
                        items(j).tatsächlichereihenfolge = -1

                        GoTo L0

                    End If
                    If local_abstand < abstand Then
                        abstand = local_abstand
                        nearestindex = items(j).werkzeug
                    End If

                End If
            Next

            If abstand < Single.MaxValue Then
                Continue Do
            Else
                ' When no item is left at this depth, the next depth is the smallest start depth
                ' among the remaining automatic items of this phase.
                tiefe = Single.MaxValue
                For j = 0 To items.Count - 1
                    If items(j).selected = False _
                    AndAlso
                    items(j).reihenfolge = enumerationen.automatik _
                    AndAlso
                    typ_korrekt(items(j).typ, loch) _
                    AndAlso
                    items(j).starttiefe < tiefe Then
                        tiefe = items(j).starttiefe
                    End If
                Next
            End If
            If tiefe < Single.MaxValue Then Continue Do

            ' The hole phase ends by switching to the other phase at depth 0; the end of that
            ' second phase ends the loop.
            If loch = False Then
                Exit Do
            Else
                loch = False
                tiefe = 0
            End If
        Loop

        For reihenfolge = minreihenfolge() To 0
            suche.search(reihenfolge, -2, 0, False)
        Next
        result = suche.tatsächlichereihenfolge

        unselect_all()

        Return result

    End Function

    ''' <summary>
    ''' Largest positive fixed order, or 0 when none exists. reihenfolgefestlegen and
    ''' berechne_reihenfolge use it as the top of the range counted from the start.
    ''' </summary>
    Public Function maxreihenfolge() As Integer
        Dim max As Integer = 0
        For i = 0 To items.Count - 1
            If fräsobjekte.items(i).reihenfolge <> enumerationen.automatik AndAlso fräsobjekte.items(i).reihenfolge > max Then
                max = fräsobjekte.items(i).reihenfolge
            End If
        Next
        Return max
    End Function

    ''' <summary>
    ''' Most negative fixed order, or 0 when none exists. It marks the last slot counted from the
    ''' end.
    ''' </summary>
    Public Function minreihenfolge() As Integer
        Dim min As Integer = 0
        For i = 0 To items.Count - 1
            If fräsobjekte.items(i).reihenfolge <> enumerationen.automatik AndAlso fräsobjekte.items(i).reihenfolge < min Then
                min = fräsobjekte.items(i).reihenfolge
            End If
        Next
        Return min
    End Function

    ''' <summary>
    ''' Bogenschritt der Handeingabe; Backspace setzt ihn zurück.
    ''' </summary>
    Public bogenstep As Integer = 0

    ''' <summary>
    ''' Verschiebt die ausgewählten Items um x, y; Fräsbahnen und Räumlinien wandern mit.
    ''' </summary>
    Public Sub shift_selected(ByVal x As Double, ByVal y As Double)
        ' Every stored path, clearing line and point is shifted directly, so only the segments
        ' need rebuilding afterwards.
        Dim verschiebung As punktstruktur = punkt_create(x, y)
        For Each item As class_items In get_selected()
            item.original.shift(verschiebung)
            item.offset.shift(verschiebung)
            item.räumoffset.shift(verschiebung)
            For Each k As class_konturen In item.räumkonturen : k.shift(verschiebung) : Next
            For i = 0 To item.räumlinien.Count - 1
                item.räumlinien(i) = linie_create(punkt_plus(item.räumlinien(i).p1, verschiebung), punkt_plus(item.räumlinien(i).p2, verschiebung))
            Next
            item.anfahrpunkt = punkt_plus(item.anfahrpunkt, verschiebung)
            item.räumeintauchpunkt = punkt_plus(item.räumeintauchpunkt, verschiebung)
            item.neuberechnen(False, True, False)
        Next
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Dreht die ausgewählten Items um den Transformationsmittelpunkt, Winkel in Grad (positiv gegen den Uhrzeigersinn).
    ''' </summary>
    Public Sub rotate_selected(ByVal winkel As Double)
        ' Only the drawn contour and the approach point are rotated. Offsets, segments and
        ' clearing of the selected items are then rebuilt from them.
        Dim rm As New rotationsmatrix(winkel, m_transform.transform_center)
        For Each item As class_items In get_selected()
            item.original = item.original.shift_rotate(punkt_create(0), rm)
            item.anfahrpunkt = rm.rotate(item.anfahrpunkt)
        Next
        neuberechnen(True, True, True, True)
    End Sub

    ''' <summary>
    ''' Spiegelt (Faktor -1) oder skaliert die ausgewählten Items um die Selektionsmitte; gespiegelte Konturen werden umgedreht.
    ''' </summary>
    Public Sub mirror_selected(ByVal x As Double, ByVal y As Double)
        ' Mirroring exactly one axis flips the winding, so the contour is reversed to keep it
        ' counterclockwise. With both factors negative (a 180 degree turn) or both positive, it
        ' keeps its direction.
        Dim mitte As punktstruktur = get_selektionsmitte()
        For Each item As class_items In get_selected()
            item.original.mirror_scale(mitte, CSng(x), CSng(y))
            If (x < 0) Xor (y < 0) Then item.original = item.original.umdrehen
            item.anfahrpunkt = punkt_mirror_scale(item.anfahrpunkt, mitte, x, y)
        Next
        neuberechnen(True, True, True, True)
    End Sub

    Public Sub scale_selected(ByVal faktor As Double)
        ' Uniform scaling about the selection centre; a negative factor scales both axes, so no
        ' reversal takes place.
        mirror_selected(faktor, faktor)
    End Sub

    ''' <summary>
    ''' Legt temporäre Kopien der Auswahl im Raster an (anzahl_x mal anzahl_y, Abstand abstand_x/abstand_y); die Kachel (0,0) ist das Original.
    ''' </summary>
    Public Sub tile_selected(ByVal anzahl_x As Integer, ByVal anzahl_y As Integer, ByVal abstand_x As Double, ByVal abstand_y As Double)
        ' Tile (0,0) is skipped because the selection itself fills it. A 3 by 2 grid with spacing
        ' 10 and 5 makes five copies, at offsets (0,5), (10,0), (10,5), (20,0) and (20,5).
        For a As Integer = 0 To anzahl_x - 1
            For b As Integer = 0 To anzahl_y - 1
                If a > 0 OrElse b > 0 Then transform.shift_rot(punkt_create(a * abstand_x, b * abstand_y), Nothing)
            Next
        Next
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Kopiert die Auswahl so, dass ihre Mitte auf punkt liegt; temporary lässt die Kopien als Vorschau temporär.
    ''' </summary>
    Public Sub stamp(ByVal punkt As punktstruktur, ByVal temporary As Boolean)
        Dim mitte As punktstruktur = get_selektionsmitte()
        ' The shift is the click point minus the selection centre. With the centre at (5,2) and a
        ' click at (20,10), the copy moves by (15,8).
        transform.shift_rot(punkt_create(punkt.x - mitte.x, punkt.y - mitte.y), Nothing)
        If Not temporary Then untemporary_all()
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Legt temporäre Kopien der ausgewählten Items an derselben Stelle an.
    ''' </summary>
    Public Sub selected_2_temporary()
        transform.shift_rot(punkt_create(0), Nothing)
    End Sub

    ''' <summary>
    ''' Handeingabe: die Verbindungslinie vom letzten Punkt zum Mauspunkt folgt der Maus.
    ''' </summary>
    Public Sub linienvorschau()
        ' Redraws only while tk has a point for the line to start from.
        If tk.count > 0 Then neuzeichnen()
    End Sub

    ''' <summary>
    ''' Hidden items are also deselected, so later actions on the selection do not affect them.
    ''' </summary>
    Public Sub hide_selected()
        For Each item As class_items In get_selected()
            item.ausgeblendet = True
            item.selected = False
        Next
        neuzeichnen()
    End Sub

    Public Sub unhide_all()
        items.ForEach(Sub(item) item.ausgeblendet = False)
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Legt ein Item vom Typ typ auf der Kontur an und gibt es zurück (Nothing, wenn die Kontur zu kurz ist).
    ''' </summary>
    Public Function neu(ByVal kontur As class_konturen, ByVal typ As enumerationen.kt, ByVal durchmesser As Single, ByVal auswählen As Boolean) As class_items
        ' Any contour still in tk is replaced by a copy of kontur. The new item must be the last
        ' one appended, so it is found at position anzahl. new_fräsobjekt selects it alone, and
        ' auswählen then overrides that state. A count that stays the same means nothing was
        ' created.
        Dim anzahl As Integer = items.Count
        tk = kontur.copy
        new_fräsobjekt(typ, durchmesser)
        If items.Count = anzahl Then Return Nothing
        items(anzahl).selected = auswählen
        Return items(anzahl)
    End Function

    ''' <summary>
    ''' Gibt den ausgewählten Items das Werkzeug guid.
    ''' </summary>
    Public Sub set_werkzeug(ByVal guid As String)
        ' The guid is resolved to a tool index once. The selected items' offsets, segments and
        ' clearing are then rebuilt for the new tool.
        Dim werkzeug As Integer = tools.guid2index(guid)
        For Each item As class_items In get_selected()
            item.werkzeug = werkzeug
        Next
        neuberechnen(True, True, True, True)
    End Sub

    ''' <summary>
    ''' Nächstes Item; offsetkontur misst bei Teilen, Löchern und Gravuren zur Fräsbahn, sonst zur gezeichneten Kontur.
    ''' </summary>
    Public Function nearest_items(ByVal punkt As punktstruktur, ByVal inselbasisobjekt As Boolean, ByVal selectedonly As Boolean, ByVal offsetkontur As Boolean) As struct_nearest
        Return get_nearest(punkt, inselbasisobjekt, selectedonly, offsetkontur)
    End Function

    ''' <summary>
    ''' Fügt insel als Insel zum Basisobjekt basis hinzu (oder löst sie).
    ''' </summary>
    Public Sub add_insel(ByVal basis As Integer, ByVal insel As Integer)
        ' Stores basis as the island base before delegating, and it stays the base for later
        ' add_insel calls.
        inselbasisobjekt = basis
        add_insel(insel)
    End Sub

    ''' <summary>
    ''' index is -1 when nothing was hit. abstand is the final pick radius, which is the hit
    ''' distance or, without a hit, the full radius.
    ''' </summary>
    Public Structure struct_nearest
        Public abstand As Single
        Public index As Integer
    End Structure



End Class
