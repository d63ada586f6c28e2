Public Class class_Automatik

    Public Sub mausklick(punkt As stuct_punkt.punktstruktur)
        automatik(punkt, False)

        Select Case konturtyp
            Case kt.gravur
                If tk.count > 0 Then
                    ' Engravings are reversed so they start at the end nearest the click.
                    If abstand_2d(punkt, tk.first) > abstand_2d(punkt, tk.last) Then tk = tk.umdrehen
                End If
                fräsobjekte.new_fräsobjekt(konturtyp, 0)
            Case kt.teil, kt.loch, kt.vcarve
                ' Parts, holes and carved areas must close within 0.1. Otherwise a hint is shown and
                ' no object is created.
                If tk.geschlossen(0.1) Then
                    If konturtyp = kt.vcarve Then carve() Else fräsobjekte.new_fräsobjekt(konturtyp, 0)
                Else
                    hinweisbox("hw_sackgasse", strlist(sprache.translate("kt_" & konturtyp.ToString, Nothing, True, True), "", ""))
                End If
        End Select

        ' The traced contour is discarded in every case once it has been handed over.
        tk.clear()
    End Sub

    ''' <summary>
    ''' The area inside the closed contour tk is carved like a letter: its centre lines (vcarve,
    ''' radius per point) become the items. The search runs on the left of a counter-clockwise contour.
    ''' </summary>
    Private Sub carve()
        Dim v As New vcarve
        v.add_kontur(If(tk.uhrzeigersinn, tk.umdrehen, tk), kt.loch)
        v.start_vcarve()
        For Each k As c_kontur In v.items
            tk = k
            fräsobjekte.new_fräsobjekt(kt.vcarve, 0)
        Next
    End Sub

    ''' <summary>
    ''' Shows at the cursor the contour a click would take.
    ''' </summary>
    Public Sub preview(punkt As stuct_punkt.punktstruktur)
        automatik(punkt, False)
        neuzeichnen(e_paintoptionen.normal, True)
    End Sub

    Public Sub automatik(punkt As stuct_punkt.punktstruktur, Optional zauberstabmodus As Boolean = False)

        'abbruchbedingungen automatik:
        'wieder zum startpunkt
        'kein anschluss im umkreis von lückentoleranz

        tk.clear()
        ' In wand mode the used flags from earlier traces are kept, so lines already taken are not
        ' traced again.
        If Not zauberstabmodus Then dxf.unuse_all()
        Dim sw As nearest_line_structure = dxf.matrix.nearest_line(punkt, False)
        If Not klick_gültig(sw.abstand, 25) Then Exit Sub

        tk.add(dxf.lines(sw.index))
        dxf.lines(sw.index).used = True
        Dim i As Boolean = True

        While True
            Dim nearest As nearestindexclass
            nearest = dxf.matrix.finde_fortsetzung
            If nearest.abstand < einstellungen.lückentoleranz Then
                tk.add(nearest.punkt, True)
                dxf.lines(nearest.index).used = True
                add_dxfobjekt(nearest.index, nearest.suchrichtung)
                If tk.geschlossen(0.1) Then Exit Sub
            Else
                ' With no continuation within lückentoleranz, the contour is reversed to extend
                ' its other end while was_true(i) holds. Otherwise the trace ends open.
                If was_true(i) Then
                    tk = tk.umdrehen
                Else
                    Exit While
                End If
            End If
        End While

    End Sub

    Sub add_dxfobjekt(index As Integer, suchrichtung As Integer)
        'einen kompletten dxfobjektzug zur toolpath hinzufügen
        If index + suchrichtung < 0 Then Exit Sub
        If index + suchrichtung > dxf.z_lines - 1 Then Exit Sub

        Dim z As Integer = dxf.lines(index).objekt
        While dxf.lines(index + suchrichtung).objekt = z AndAlso Not dxf.lines(index + suchrichtung).used

            index += suchrichtung
            ' Walking forward, the far end of each line is p2. Walking backward, it is p1. Any
            ' suchrichtung other than 1 takes p1.
            If suchrichtung = 1 Then
                tk.add(dxf.lines(index).p2, True)
            Else
                tk.add(dxf.lines(index).p1, True)
            End If

            dxf.lines(index).used = True
            If tk.geschlossen(0.001) Then Exit Sub
            If index = 0 Then Exit Sub
            If index = dxf.z_lines - 1 Then Exit Sub

        End While

    End Sub

End Class
