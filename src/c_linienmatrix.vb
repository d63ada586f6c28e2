''' <summary>
''' Speeds up proximity queries on dxf.lines by splitting dxf.bereich into a 50 by 50 grid. Each
''' cell caches the indices of the lines near its centre. Cells are filled lazily by get_liste,
''' which every search method here calls first, so a search only scans the lines cached for the cell
''' that holds the query point. The grid geometry is read from dxf.bereich when the object is built,
''' so it has to be created after that range is set. Several methods set a line's used flag, and
''' later searches honour it.
''' </summary>
Public Class c_linienmatrix

    Private size As Integer = 50
    Private matrix As List(Of Integer)()()
    ''' <summary>
    ''' Cell size along each axis: a range of 500 by 250 mm gives cells of 10 and 5 mm.
    ''' </summary>
    Private raster_x As Double = dxf.bereich.Delta.x / size     'Ein Feld in mm
    Private raster_y As Double = dxf.bereich.Delta.y / size     'Ein Feld in mm
    ''' <summary>
    ''' Search radius around a cell centre, taken from vektorlänge of both cell sizes; lines closer
    ''' than this to a cell centre are cached for that cell.
    ''' </summary>
    Private suchabstand As Double = vektorlänge(raster_x, raster_y)


    Public Sub New()
        ' Cells start as Nothing, and aktualisiere_block fills each one the first time it is
        ' queried.
        redim_2d_intlistarray(matrix, size, size)
    End Sub

    Private Sub aktualisiere_block(ByVal x As Integer, ByVal y As Integer)
        matrix(x)(y) = New List(Of Integer)
        ' The cell centre lies x + 0.5 cells from the range minimum, so with 10 mm cells, cell 3
        ' sits at min.x + 35.
        Dim p As stuct_punkt.punktstruktur = punkt_create(CSng(x + 0.5) * raster_x + dxf.bereich.min.x, CSng(y + 0.5) * raster_y + dxf.bereich.min.y, 0, 0)
        ' Scans every line once per cell, so this cost is paid only for cells that are actually
        ' queried.
        For i As Integer = 0 To dxf.z_lines - 1
            If abstand_punkt_linie(dxf.lines(i), p) < suchabstand Then
                matrix(x)(y).Add(i)
            End If
        Next
    End Sub

    Public Function get_liste(ByVal p As stuct_punkt.punktstruktur) As List(Of Integer)
        get_liste = New List(Of Integer)
        ' Cell index from the offset to the range minimum: with 10 mm cells, a point 37 mm right
        ' of min.x lands in cell Int(3.7) = 3, and limit pulls points outside the range to the
        ' grid border.
        Dim a As Integer = limit(Int((p.x - dxf.bereich.min.x) / raster_x), 0, size)
        Dim b As Integer = limit(Int((p.y - dxf.bereich.min.y) / raster_y), 0, size)
        If matrix(a)(b) Is Nothing Then
            aktualisiere_block(a, b)
        End If
        ' The aktiv filter is applied on every query rather than when the cell is cached, so
        ' changing aktiv needs no rebuild of the cells.
        For Each i As Integer In matrix(a)(b)
            If dxf.lines(i).aktiv Then
                get_liste.Add(i)
            End If
        Next i
    End Function

    Public Function nearest_line(ByVal p As stuct_punkt.punktstruktur, ByVal ignore_used As Boolean) As linienstruktur
        nearest_line = dxf.lines(nearest_index(p, ignore_used))
    End Function

    Public Function nearest(ByVal p As stuct_punkt.punktstruktur, ByVal ignore_used As Boolean) As nearest_line_structure
        ' Bundles the nearest index with the line itself and that line's distance to p.
        nearest.index = nearest_index(p, ignore_used)
        nearest.linie = dxf.lines(nearest.index)
        nearest.abstand = abstand_punkt_linie(nearest.linie, p)
    End Function
    Public Function nearest_point(ByVal p As stuct_punkt.punktstruktur) As stuct_punkt.punktstruktur
        Dim abstand As Double = Double.MaxValue
        For Each i As Integer In get_liste(p)
            ' abstand only changes through iflower, which keeps the smallest endpoint distance
            ' seen so far; both endpoints of every candidate line are tried.
            If iflower(abstand_2d(p, dxf.lines(i).p1), abstand) Then
                nearest_point = dxf.lines(i).p1
            End If
            If iflower(abstand_2d(p, dxf.lines(i).p2), abstand) Then
                nearest_point = dxf.lines(i).p2
            End If
        Next i
    End Function


    Private Function nearest_index(ByVal p As stuct_punkt.punktstruktur, ByVal ignore_used As Boolean) As Integer
        Dim abstand As Double = Double.MaxValue
        For Each i As Integer In get_liste(p)
            ' Lines already marked used are skipped unless ignore_used is set.
            If Not dxf.lines(i).used OrElse ignore_used Then
                If iflower(abstand_punkt_linie(dxf.lines(i), p), abstand) Then
                    nearest_index = i
                End If
            End If
        Next i
    End Function


#Region " Kette schließen "
    Public Function finde_fortsetzung(ByVal p As stuct_punkt.punktstruktur) As c_fortsetzung
        finde_fortsetzung = New c_fortsetzung
        finde_fortsetzung.abstand = 0.1     'Nicht 0 wegen Doppelverwendung

        For Each i As Integer In get_liste(p)
            With dxf.lines(i)
                ' Only unused lines qualify, and an endpoint must beat the current best distance,
                ' which starts at 0.1, to be taken.
                If Not .used Then
                    Dim d As Double = abstand_2d(p, .p1)
                    If iflower(d, finde_fortsetzung.abstand) Then
                        ' Here p meets p1, so the chain continues towards p2 and the line is
                        ' walked forwards with direction 1; the p2 case below stores the reverse
                        ' with -1.
                        finde_fortsetzung = New c_fortsetzung(.p2, .p1, i, d, 1)
                    End If
                    d = abstand_2d(p, .p2)
                    If iflower(d, finde_fortsetzung.abstand) Then
                        finde_fortsetzung = New c_fortsetzung(.p1, .p2, i, d, -1)
                    End If
                End If
            End With
        Next i


        ' Marking the found line as used keeps the next call from returning it again, so repeated
        ' calls walk along a chain.
        If finde_fortsetzung.index > -1 Then
            dxf.lines(finde_fortsetzung.index).used = True
        End If
    End Function

#End Region

    Public Function linienvorschau_start(ByVal p As stuct_punkt.punktstruktur) As List(Of c_kontur)
        linienvorschau_start = New List(Of c_kontur)
        For Each i As Integer In get_liste(p)
            ' Only lines that pass through p within 0.0001 start a preview.
            If punkt_auf_linie(dxf.lines(i), p, 0.0001) Then
                ' Each endpoint that tk.includes_point does not report gives its own two-point
                ' contour from p, so a line hit in its middle can yield two previews.
                If Not tk.includes_point(dxf.lines(i).p1) Then
                    Dim k As c_kontur = New c_kontur(p)
                    k.add(dxf.lines(i).p1, True)
                    linienvorschau_start.Add(k)
                    dxf.lines(i).used = True
                End If

                If Not tk.includes_point(dxf.lines(i).p2) Then
                    Dim k As c_kontur = New c_kontur(p)
                    k.add(dxf.lines(i).p2, True)
                    linienvorschau_start.Add(k)
                    dxf.lines(i).used = True
                End If
            End If
        Next
    End Function

#Region " nearest schnittpunkt "
    Public Function nearest_schnittpunkt(ByVal p As stuct_punkt.punktstruktur) As schnittpunktinfo

        Dim nahe_linien As New List(Of linienstruktur)
        Dim radius = 400

        ' Halves the radius until at most 25 nearby lines remain, trying 400, 200, 100, 50, 25 and
        ' one last pass below 20; this bounds the pairwise loop below.
        Do
            nahe_linien.Clear()
            For Each i As Integer In get_liste(p)
                If klick_gültig(abstand_punkt_linie(dxf.lines(i), p), radius) Then nahe_linien.Add(dxf.lines(i))
                ' Stops collecting once 26 lines are found, since that count already forces
                ' another halving.
                If nahe_linien.Count > 25 Then Exit For
            Next
            If nahe_linien.Count <= 25 OrElse radius <= 20 Then Exit Do
            radius /= 2
        Loop

        Dim nearest_punkt_abstand As Double = Double.MaxValue

        For i As Integer = 0 To nahe_linien.Count - 1
            For j As Integer = 0 To nahe_linien.Count - 1
                ' Skips pairs from the same objekt and segments joined end to start, so joints
                ' along a polyline are not reported as intersections; every remaining pair is
                ' visited in both orders.
                If i = j Then Continue For
                If nahe_linien(i).objekt = nahe_linien(j).objekt Then Continue For
                If punkt_vergleich(nahe_linien(i).p1, nahe_linien(j).p2) Then Continue For
                If punkt_vergleich(nahe_linien(i).p2, nahe_linien(j).p1) Then Continue For

                ' gerade_schnittpunkt intersects the two lines, and the result closest to p is
                ' kept in the return value.
                Dim schnittpunkt As punktstruktur = gerade_schnittpunkt(nahe_linien(i), nahe_linien(j)).punkt

                If iflower(abstand_2d(schnittpunkt, p), nearest_punkt_abstand) Then
                    nearest_schnittpunkt.punkt = schnittpunkt
                    nearest_schnittpunkt.linie1 = nahe_linien(i)
                    nearest_schnittpunkt.linie2 = nahe_linien(j)
                End If
            Next
        Next

    End Function

#End Region


End Class
