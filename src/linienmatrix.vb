' Spatial grids over the drawing's range speed up searches among dxf.lines around the current tool
' path tk. class_schnittlinienmatrix fills a 101 by 101 grid up front through add. Its
' finde_schnittlinien then looks for unused lines crossing the last path segment, trims the path
' to the crossing and offers the crossed line's ends as alternatives. class_linienmatrix fills its
' 51 by 51 cells only on first lookup and answers nearest-line, nearest-point and continuation
' queries. Candidate continuations are wrapped by snis, which records the next point, the reached
' end, the line index, the gap and the direction.
Imports System.Drawing.Drawing2D
Public Module snismod
    ''' <summary>
    ''' punkt is the point the path would move to next, so the line angle is measured from tk.last
    ''' towards it; abstand and richtung are stored as given.
    ''' </summary>
    Public Function snis(ByVal punkt As punktstruktur, ByVal gegenpunkt As punktstruktur, ByVal index As Integer, ByVal abstand As Single, ByVal richtung As Single) As nearestindexclass
        snis = New nearestindexclass
        With snis
            .punkt = punkt
            .gegenpunkt = gegenpunkt
            .index = index
            .abstand = abstand
            .suchrichtung = richtung
            .linienwinkel = linienwinkel(tk.last, punkt)
        End With
        If abstand_2d(punkt, tk.last) < 0.0001 Then
            snis.gültig = False 'Der neue Punkt soll der gleiche wie der letzte Punkt sein.
        Else
            snis.gültig = True
        End If
    End Function
End Module

''' <summary>
''' A line's index is stored in every cell its endpoint bounding box touches, so one line can appear
''' in many cells; indices run 0..100 on both axes.
''' </summary>
Public Class class_schnittlinienmatrix
    Public Const matrixsize As Integer = 100
    Public matrix As List(Of Integer)(,)
    Public bereich As New minmax
    Public rasterx As Single
    Public rastery As Single
    Public Sub New()

        ReDim matrix(matrixsize, matrixsize)

        For i = 0 To matrixsize
            For j = 0 To matrixsize
                matrix(i, j) = New List(Of Integer)
            Next
        Next

        ' Without a loaded drawing the cells stay empty and bereich and the raster widths keep
        ' their defaults.
        If dxf Is Nothing = True Then Return

        bereich = dxf.get_dxf_bereich
        rasterx = bereich.Delta.x / 100
        rastery = bereich.Delta.y / 100
    End Sub
    ''' <summary>
    ''' Rounds the point's fraction of the range scaled to 0..100: with min.x 0 and Delta.x 300, x
    ''' 100 gives 33.3, rounded to cell 33; points outside bereich give indices outside 0..100.
    ''' </summary>
    Public Function segment(punkt As punktstruktur) As punktstruktur
        segment.x = round((punkt.x - bereich.min.x) / bereich.Delta.x * 100)
        segment.y = round((punkt.y - bereich.min.y) / bereich.Delta.y * 100)
    End Function
    ''' <summary>
    ''' Cells are taken from the bounding box, not from the cells the line passes through: a
    ''' diagonal line from cell (0,0) to cell (3,2) is entered in 12 cells.
    ''' </summary>
    Public Sub add(linie As linienstruktur, linienindex As Integer)
        Dim minmax = New minmax
        minmax.check(linie.p1)
        minmax.check(linie.p2)

        For lx As Integer = segment(minmax.min).x To segment(minmax.max).x
            For ly As Integer = segment(minmax.min).y To segment(minmax.max).y
                matrix(lx, ly).Add(linienindex)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Tests the segment from tk.secondlast to tk.last against unused, non-zero-length lines listed
    ''' in the cells of its bounding box.
    ''' </summary>
    Public Sub finde_schnittlinien()
        Dim letzter As punktstruktur = tk.last
        Dim letzterindex As Integer
        Dim letzteLinie As linienstruktur
        Dim minmax As minmax
        Dim anfangspunkt As punktstruktur = tk.last
        Dim vorletzter As punktstruktur = tk.secondlast
        letzteLinie = linie_create(tk.last, tk.secondlast)
        minmax = New minmax
        minmax.check(letzteLinie.p1)
        minmax.check(letzteLinie.p2)
        letzterindex = -1
        ' Emptied first, so the list stays empty when nothing crosses the segment.
        fräsobjekte.alternativen.Clear()
        ' The cell range comes from the original segment and is not narrowed when the segment is
        ' later shortened.
        For lx As Integer = segment(minmax.min).x To segment(minmax.max).x
            For ly As Integer = segment(minmax.min).y To segment(minmax.max).y
                For Each foundindex As Integer In matrix(lx, ly)
                    If Not dxf.lines(foundindex).used Then
                        If linie_länge(dxf.lines(foundindex)) > 0 Then


                            ' Lines touching either end of the segment within 0.01 are skipped, so
                            ' the path's own neighbouring lines do not count as crossings.
                            If abstand_3d(letzter, dxf.lines(foundindex).p1) > 0.01 AndAlso abstand_3d(letzter, dxf.lines(foundindex).p2) > 0.01 Then
                                If abstand_3d(vorletzter, dxf.lines(foundindex).p1) > 0.01 AndAlso abstand_3d(vorletzter, dxf.lines(foundindex).p2) > 0.01 Then


                                    Dim schnittpunkt As schnittpunktinfo
                                    schnittpunkt = linie_schnittpunkt(dxf.lines(foundindex), letzteLinie)

                                    If schnittpunkt.schnittpunkt Then
                                        ' Only the latest hit stays marked used: the previous hit
                                        ' is released before the new one is taken.
                                        If letzterindex > -1 Then
                                            dxf.lines(letzterindex).used = False
                                        End If

                                        dxf.lines(foundindex).used = True
                                        letzterindex = foundindex
                                        letzter = schnittpunkt.punkt
                                        tk.punkte(tk.count - 1) = letzter
                                        ' The segment is shortened to the crossing, so later lines
                                        ' are tested against the shorter segment.
                                        letzteLinie = linie_create(letzter, vorletzter)
                                        ' Each hit replaces the alternatives, so only those of the
                                        ' last hit remain, including both ends of the crossed line
                                        ' with directions -1 and +1.
                                        fräsobjekte.alternativen.Clear()
                                        fräsobjekte.alternativen.Add(snis(dxf.lines(foundindex).p1, punkt_create(-99999, -99999, 0, 0), foundindex, 0, -1))
                                        fräsobjekte.alternativen.Add(snis(dxf.lines(foundindex).p2, punkt_create(-99999, -99999, 0, 0), foundindex, 0, 1))
                                        fräsobjekte.alternativen.Add(snis(anfangspunkt, punkt_create(-99999, -99999, 0, 0), 3, foundindex, 1))
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Next
    End Sub
End Class

''' <summary>
''' Cells start as Nothing and are filled on first lookup, so scanning all lines costs once per
''' visited cell.
''' </summary>
Public Class class_linienmatrix

    Public Const size As Integer = 50
    Public matrix As List(Of Integer)(,)
    Public raster_x, raster_y, suchabstand As Double
    Private bereich_min As punktstruktur
    Public Sub New()
        ReDim matrix(size, size)

        Dim bereich = dxf.get_dxf_bereich()
        bereich_min = bereich.min
        raster_x = bereich.Delta.x / size
        raster_y = bereich.Delta.y / size
        ' suchabstand is derived from both cell sizes by vektorlänge and is the radius around each
        ' cell centre in aktualisiere_block.
        suchabstand = vektorlänge(raster_x, raster_y)

    End Sub
    ''' <summary>
    ''' Keeps every drawing line closer than suchabstand to the cell centre; the list is built once
    ''' and not rebuilt when line geometry changes later.
    ''' </summary>
    Public Sub aktualisiere_block(x As Integer, y As Integer)
        Dim m As punktstruktur
        matrix(x, y) = New List(Of Integer)
        ' The cell centre is measured from the drawing minimum, the same origin get_liste uses.
        m = punkt_create(bereich_min.x + (x + 0.5) * raster_x, bereich_min.y + (y + 0.5) * raster_y, 0, 0)
        For i = 0 To dxf.z_lines - 1
            If abstand_punkt_linie(dxf.lines(i), m) < suchabstand Then
                matrix(x, y).Add(i)
            End If
        Next
    End Sub

    Public Function get_liste(p As punktstruktur) As List(Of Integer)
        Dim mx As Integer
        Dim my As Integer

        ' Example: min.x 10, raster_x 2, p.x 15 gives floor(2.5) = 2. limit2 bounds the result to
        ' 0..size, and a point on the maximum gives 50, which exists because the array runs
        ' 0..size.
        mx = limit2(floor((p.x - bereich_min.x) / raster_x), 0, size)
        my = limit2(floor((p.y - bereich_min.y) / raster_y), 0, size)
        If matrix(mx, my) Is Nothing Then
            aktualisiere_block(mx, my)
        End If
        get_liste = matrix(mx, my)
    End Function
    ''' <summary>
    ''' The running minimum is nearest_line.abstand and changes only through iflower; with
    ''' ignore_used True used lines count too. With an empty cell list abstand stays
    ''' Single.MaxValue.
    ''' </summary>
    Public Function nearest_line(p As punktstruktur, ignore_used As Boolean) As nearest_line_structure
        nearest_line.abstand = Single.MaxValue

        For Each index In get_liste(p)
            If Not dxf.lines(index).used OrElse ignore_used Then
                If iflower(abstand_punkt_linie(dxf.lines(index), p), nearest_line.abstand) Then
                    nearest_line.index = index
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Reaching a line at p1 gives direction +1 with p2 as the next point, and reaching it at p2
    ''' gives -1 with p1 as the next point. The result's abstand bounds the next comparison and
    ''' stays Single.MaxValue when nothing qualifies.
    ''' </summary>
    Public Function finde_fortsetzung() As nearestindexclass
        Dim m As Single
        finde_fortsetzung = New nearestindexclass
        finde_fortsetzung.abstand = Single.MaxValue
        For Each index In get_liste(tk.last)
            With dxf.lines(index)
                If Not .used AndAlso linie_länge(dxf.lines(index)) > 0 Then
                    m = abstand_2d(tk.last, .p1)
                    If iflower(m, finde_fortsetzung.abstand) Then
                        finde_fortsetzung = snis(.p2, .p1, index, m, +1)
                    End If
                    m = abstand_2d(tk.last, .p2)
                    If iflower(m, finde_fortsetzung.abstand) Then
                        finde_fortsetzung = snis(.p1, .p2, index, m, -1)
                    End If
                End If
            End With
        Next
    End Function
    ''' <summary>
    ''' l1 is the line that last lowered the distance and l2 the one that held that place before it;
    ''' with fewer than two improvements l2 keeps its default value.
    ''' </summary>
    Public Function nearest_schnittpunkt(p As punktstruktur) As schnittpunktinfo
        Dim l1, l2 As linienstruktur
        Dim abstand As Single
        abstand = Single.MaxValue
        For Each index In get_liste(p)
            If iflower(abstand_punkt_linie(dxf.lines(index), p), abstand) Then
                l2 = l1
                l1 = dxf.lines(index)
            End If
        Next
        nearest_schnittpunkt = gerade_schnittpunkt(l1, l2)
    End Function
    ''' <summary>
    ''' Endpoints of used lines count too; an empty cell list returns the default punktstruktur.
    ''' </summary>
    Public Function nearest_point(p As punktstruktur) As punktstruktur
        Dim mindist As Single
        mindist = Single.MaxValue
        For Each index In get_liste(p)
            With dxf.lines(index)

                If iflower(abstand_2d(.p1, p), mindist) Then
                    nearest_point = .p1
                End If
                If iflower(abstand_2d(.p2, p), mindist) Then
                    nearest_point = .p2
                End If

            End With
        Next
    End Function
    ''' <summary>
    ''' Unlike finde_fortsetzung, every endpoint within lückentoleranz is offered, both ends of a
    ''' short line can be offered, and zero-length lines are not filtered out.
    ''' </summary>
    Public Sub finde_fortsetzungsmöglichkeiten(lückentoleranz As Single)
        Dim m As Single
        For Each i As Integer In get_liste(tk.last)
            With dxf.lines(i)
                If Not .used Then
                    m = abstand_2d(tk.last, .p1)
                    If m <= lückentoleranz Then

                        fräsobjekte.add_alternative(snis(.p2, .p1, i, m, 1))

                    End If
                    m = abstand_2d(tk.last, .p2)
                    If m <= lückentoleranz Then

                        fräsobjekte.add_alternative(snis(.p1, .p2, i, m, -1))

                    End If
                End If
            End With
        Next
    End Sub
    Public Sub paint(e As Graphics)
    End Sub

End Class
