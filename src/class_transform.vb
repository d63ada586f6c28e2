' Previews and applies moves, rotations and tiling of the selected milling objects, and mirrors or
' scales them. Setting an angle, offset or tile layout stores it in the fields and writes it into
' the matching dialog. The preview is then rebuilt: old temporary objects are deleted, and
' shift_rot appends shifted or rotated copies of the selected items. fertigstellen turns the
' preview into normal objects and abbrechen discards it; both return to selection mode.
Option Explicit On

Public Class class_transform
    Public verschiebung As stuct_punkt.punktstruktur
    Public winkel As Single
    Public basispunkt As stuct_punkt.punktstruktur
    Public kachelung As stuct_punkt.punktstruktur
    Public kachelverschiebung As stuct_punkt.punktstruktur

    ''' <summary>
    ''' Aufgabe: Addiert der Winkel
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub add_winkel(ByVal w As Single)
        ' The sum becomes the new total angle, so 30 plus 15 gives one rotation by 45 about
        ' basispunkt, built afresh by rotieren.
        set_winkel(winkel + w)
    End Sub

    ''' <summary>
    ''' Aufgabe: Setzt der Winkel
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub set_winkel(ByVal w As Single)
        winkel = w
        rotieren()
    End Sub

    ''' <summary>
    ''' Aufgabe: Fügt den X- und Y-variablen ein distanz hinzu
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub add_verschiebung(ByVal x As Single, ByVal y As Single)
        ' Offsets add up the same way: a stored (5,0) plus (2,3) rebuilds the preview at (7,3).
        set_verschiebung(verschiebung.x + x, verschiebung.y + y)
    End Sub

    ''' <summary>
    ''' Aufgabe: Setzt den X- und Y-variablen einen wert ein
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub set_verschiebung(ByVal x As Single, ByVal y As Single)
        verschiebung = punkt_create(x, y, 0, 0)
        verschieben()
    End Sub

    Public Sub add_kachelabstand(ByVal x As Single, ByVal y As Single)
        ' Keeps the tile counts and changes only the spacing.
        set_kacheln(kachelung.x, kachelung.y, kachelverschiebung.x + x, kachelverschiebung.y + y)
    End Sub

    Public Sub set_kacheln(ByVal ax As Integer, ByVal ay As Integer, ByVal x As Single, ByVal y As Single)
        kachelung = punkt_create(ax, ay, 0, 0)
        kachelverschiebung = punkt_create(x, y, 0, 0)
        kacheln()
    End Sub


    Public Sub shift_rot(ByVal verschiebung As stuct_punkt.punktstruktur, ByVal rm As stuct_punkt.rotationsmatrix, Optional ByVal multiplikator As Integer = 1)
        ' The first loop sets altindex on each copy to its source index, so the second loop can
        ' remap island references.
        fräsobjekte.reset_altindex()
        ' The count is taken before copies are appended, so the first loop visits only items that
        ' existed when the call began.
        Dim count As Integer = fräsobjekte.items.Count
        For i As Integer = 0 To count - 1
            With fräsobjekte.items(i)
                If .selected Then
                    Dim t As class_items = .copy
                    t.altindex = i
                    'offsets und originalen +verschieben
                    t.original = .original.shift_rotate(verschiebung, rm)
                    t.offset = .offset.shift_rotate(verschiebung, rm)
                    t.räumoffset = .räumoffset.shift_rotate(verschiebung, rm)
                    t.anfahrpunkt = punkt_plus(.anfahrpunkt, verschiebung)
                    If Not rm Is Nothing Then t.anfahrpunkt = rm.rotate(.anfahrpunkt)
                    t.neuberechnen(False, True, False)
                    'räumlinien und räumkoords verschieben
                    For Each l As struct_linie.linienstruktur In .räumlinien
                        If rm Is Nothing Then
                            t.räumlinien.Add(linie_create(punkt_plus(l.p1, verschiebung), punkt_plus(l.p2, verschiebung)))
                        Else
                            ' Each endpoint of a clearing line is shifted first and then rotated
                            ' by rm.
                            t.räumlinien.Add(linie_create(rm.rotate(punkt_plus(l.p1, verschiebung)), rm.rotate(punkt_plus(l.p2, verschiebung))))
                        End If
                    Next
                    fräsobjekte.items.Add(t)
                End If
            End With
        Next
        ' Only the appended copies are visited. Their is_insel_of and inseln still hold source
        ' indices and are replaced by what suche_altindex returns for those indices.
        For i As Integer = count To fräsobjekte.items.Count - 1
            With fräsobjekte.items(i)
                .is_insel_of = fräsobjekte.suche_altindex(.is_insel_of)
                For j As Integer = 0 To .inseln.Count - 1
                    .inseln(j) = fräsobjekte.suche_altindex(.inseln(j))
                Next
            End With
        Next
    End Sub

    Public Sub rotieren()
        'Aufgabe: Dreht alle ausgewählten Items um den Drehwinkel winkel. Dafür wird eine Kopie der Items angelegt und gedreht um mehrere momentane Vorschaubilder zu haben.
        'Imports: winkel
        fräsobjekte.delete_temporary()
        updating = True
        ' The dialog shows the angle with its sign flipped. updating is True only while this
        ' control is written.
        dialog_drehen.ud_drehwinkel.value = -winkel
        updating = False
        fräsobjekte.delete_temporary()
        ' A zero offset combined with a rotation matrix about basispunkt makes shift_rot rotate
        ' without moving.
        shift_rot(punkt_create(0), New stuct_punkt.rotationsmatrix(winkel, basispunkt))
        neuzeichnen()
    End Sub

    Public Sub verschieben()
        'Aufgabe: Verschiebt alle ausgewählten um verschiebung
        'Imports: verschiebung
        fräsobjekte.delete_temporary()
        updating = True
        dialog_verschieben.ud_x.value = verschiebung.x
        dialog_verschieben.ud_y.value = verschiebung.y
        updating = False
        shift_rot(verschiebung, Nothing)
        neuzeichnen()
    End Sub
    Public Sub kacheln()

        fräsobjekte.delete_temporary()
        dialog_kacheln.ud_anzahl_x.value = kachelung.x
        dialog_kacheln.ud_anzahl_y.value = kachelung.y
        dialog_kacheln.ud_abstand_x.value = kachelverschiebung.x
        dialog_kacheln.ud_abstand_y.value = kachelverschiebung.y
        Dim multiplikator As Integer = 0
        ' Each grid cell gets its own set of copies, including cell (0,0) with no offset. For
        ' example, counts 2×3 with spacing (10,5) call shift_rot six times, with x at 0 or 10 and
        ' y at 0, 5 or 10.
        For a As Integer = 0 To kachelung.x - 1
            For b As Integer = 0 To kachelung.y - 1
                ' This overwrites the verschiebung field, so after tiling it holds the last cell's
                ' offset.
                verschiebung = punkt_create(a * kachelverschiebung.x, b * kachelverschiebung.y, 0, 0)
                multiplikator += 1
                shift_rot(verschiebung, Nothing, multiplikator)
            Next
        Next

        neuzeichnen()

    End Sub

    Public Sub mirror_scale(ByVal x As Single, ByVal y As Single)
        Dim mitte As stuct_punkt.punktstruktur = fräsobjekte.get_selektionsmitte
        For Each item As class_items In fräsobjekte.get_selected
            ' Every item is scaled about the centre of the whole selection, so the items keep
            ' their placement relative to each other. With x=-1 and y=-1 both axes flip, which is
            ' a half turn, so the contour keeps its direction.
            item.original.mirror_scale(mitte, x, y)
            ' Exactly one negative factor mirrors the shape; the contour is then reversed with umdrehen.
            If (x < 0) Xor (y < 0) Then item.original = item.original.umdrehen
        Next
        fräsobjekte.neuberechnen(True, True, True, True, -1)
        arbeitsmodus = am.selektieren
    End Sub


    Public Sub fertigstellen()
        fräsobjekte.temporary_2_normal(True)
        fräsobjekte.neuberechnen(False, True, True, True, -1)
        neuzeichnen()
        arbeitsmodus = am.selektieren
    End Sub

    Public Sub abbrechen()
        fräsobjekte.delete_temporary()
        neuzeichnen()
        arbeitsmodus = am.selektieren
    End Sub
End Class
