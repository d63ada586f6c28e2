''' <summary>
''' Shows and edits the milling values of the contours selected in fräsobjekte. Edits in the
''' controls go straight to the matching fräsobjekte setters. update_eigenschaften reads the
''' selection back into the controls while init.updating is set, so those writes are not sent back
''' to the items. show_konturinfos decides whether the window is visible from blockieren, hide_me,
''' the working mode and the selection count. The buttons either switch the working mode through
''' arbeitsmodusstarten or mark contours for clearing and islands.
''' </summary>
Public Class dialog_properties

    ''' <summary>
    ''' When True, show_konturinfos returns at once and leaves both visibility and the control
    ''' values as they are.
    ''' </summary>
    Public blockieren As Boolean = False

    Private Sub eigenschaften_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edt_name.TextChanged, ud_tiefe.valuechanged, ud_starttiefe.valuechanged, ud_bearbeitungszugabe.valuechanged, ud_reihenfolge.valuechanged, ud_anbindungshöhe.valuechanged, ud_anbindungslänge.valuechanged, ud_räumwinkel.valuechanged

        ' This handler also fires while update_eigenschaften fills the controls, and this check
        ' keeps those writes from being stored back into the items.
        If init.updating = True Then Exit Sub

        ' Dispatches on the sender's name through late binding and passes its text or value to the
        ' matching setter; a name that is not listed does nothing.
        Select Case sender.name
            Case "edt_name" : fräsobjekte.set_name(sender.text)
            Case "ud_tiefe" : fräsobjekte.set_tiefe(sender.value)
            Case "ud_starttiefe" : fräsobjekte.set_starttiefe(sender.value)
            Case "ud_bearbeitungszugabe" : fräsobjekte.set_bearbeitungszugabe(sender.value)
            Case "ud_reihenfolge" : fräsobjekte.set_reihenfolge(sender.value)
            Case "ud_anbindungslänge" : fräsobjekte.set_anbindungslänge(sender.value)
            Case "ud_anbindungshöhe" : fräsobjekte.set_anbindungshöhe(sender.value)
            Case "ud_räumwinkel" : fräsobjekte.set_räumwinkel(sender.value)
        End Select

    End Sub

    Private Sub arbeitsmodusbuttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_eckenfreifräsen.Click, btn_anfahrpunkt.Click, btn_anbinden.Click, btn_startpunkt.Click
        ' Substring(4) drops the four-character "btn_" prefix, so btn_anbinden passes "anbinden"
        ' as the mode name.
        arbeitsmodusstarten(sender.name.ToString().Substring(4))
    End Sub

    Private Sub btn_räumen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_räumen.Click
        fräsobjekte.räumen()
        ' After clearing is toggled, any mode other than selecting, part or hole falls back to
        ' selection mode.
        If Not arbeitsmodus = am.selektieren AndAlso Not arbeitsmodus = am.teil AndAlso Not arbeitsmodus = am.loch Then
            arbeitsmodusstarten(am.selektieren, False)
        End If
    End Sub

    Private Sub btn_insel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_insel.Click
        fräsobjekte.inselbasisobjekt = fräsobjekte.selecteditem()
        ' If an island is already marked, island mode is entered directly and the detection below
        ' is skipped.
        If fräsobjekte.inselmarkiert Then
            arbeitsmodusstarten(am.insel, False)
            Exit Sub
        End If

        If check_only_one_selected() = True Then
            If check_insel_möglich(fräsobjekte.inselbasisobjekt) = False Then Exit Sub
            Dim kon = fräsobjekte.items(fräsobjekte.inselbasisobjekt)

            ' Islands are only detected automatically when Shift is not held and the base has none
            ' yet. Candidates are parts or uncleared holes that are not islands, have no islands,
            ' are not the base itself and lie inside the base contour.
            If tastatur.shiftkey() = False AndAlso kon.inseln.Count() = 0 Then
                For i = 0 To fräsobjekte.items.Count - 1
                    If fräsobjekte.items.Item(i).typ = kt.teil OrElse (fräsobjekte.items.Item(i).typ = kt.loch AndAlso fräsobjekte.items.Item(i).räumen = False) Then
                        If fräsobjekte.items.Item(i).is_insel_of = -1 AndAlso fräsobjekte.items.Item(i).inseln.Count() = 0 AndAlso i <> fräsobjekte.inselbasisobjekt Then
                            If kon.is_kontur_inside(fräsobjekte.items(i).original) = True Then
                                fräsobjekte.make_island(i)
                            End If
                        End If
                    End If
                Next
            End If

            ' The base is marked for clearing and recalculated before island mode starts.
            kon.räumen = True
            kon.neuberechnen(False, False, True)

            arbeitsmodusstarten(am.insel, False)
        End If
    End Sub

    Public Sub show_konturinfos()

        If blockieren Then Exit Sub
        If init.updating = True Then Exit Sub
        If hide_me Then Me.Visible = False : Exit Sub

        ' The dialog hides while moving, rotating or tiling, or when nothing is selected.
        If arbeitsmodus = am.verschieben OrElse arbeitsmodus = am.drehen OrElse arbeitsmodus = am.kacheln OrElse fräsobjekte.count_selected() = 0 Then
            Me.Visible = False
            Exit Sub
        End If

        update_eigenschaften()

        If Not Me.Visible Then
            Me.Show(mainwindow)
        End If

    End Sub
    Public Sub update_eigenschaften()

        ' This flag stays set until the end of the method, so the controls' change events do not
        ' write back.
        init.updating = True

        edt_name.Text = ""
        ' The name is filled in only when exactly one item is selected; otherwise the field stays
        ' empty.
        If fräsobjekte.count_selected = 1 Then edt_name.Text = fräsobjekte.items(fräsobjekte.selecteditem).name

        ' Each werteliste is fed every item with its selected flag. A count of 1 puts its value
        ' into the control; any other count empties the control instead.
        Dim wliste As New werteliste

        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.werkzeug, kon.selected)
        Next

        If wliste.count = 1 Then
            tools.aktuelleswerkzeug = wliste.value
        Else
            ' Any count other than 1 sets the current tool to -1 before the tool list is redrawn.
            tools.aktuelleswerkzeug = -1
        End If
        dialog_werkzeugliste.Refresh()


        'updown werte setzen

        wliste = New werteliste
        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.tiefe, kon.selected)
        Next
        If wliste.count = 1 Then
            ud_tiefe.value = wliste.value
        Else : ud_tiefe.textbox.Text = ""
        End If

        wliste = New werteliste
        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.starttiefe, kon.selected)
        Next
        If wliste.count = 1 Then
            ud_starttiefe.value = wliste.value
        Else : ud_starttiefe.textbox.Text = ""
        End If

        wliste = New werteliste
        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.bearbeitungszugabe, kon.selected)
        Next
        If wliste.count = 1 Then
            ud_bearbeitungszugabe.value = wliste.value
        Else : ud_bearbeitungszugabe.textbox.Text = ""
        End If

        wliste = New werteliste
        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.reihenfolge, kon.selected)
        Next
        If wliste.count = 1 Then
            ud_reihenfolge.value = wliste.value
        Else : ud_reihenfolge.textbox.Text = ""
        End If

        wliste = New werteliste
        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.anbindungslänge, kon.selected)
        Next
        If wliste.count = 1 Then
            ud_anbindungslänge.value = wliste.value
        Else : ud_anbindungslänge.textbox.Text = ""
        End If

        wliste = New werteliste
        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.anbindungshöhe, kon.selected)
        Next
        If wliste.count = 1 Then
            ud_anbindungshöhe.value = wliste.value
        Else : ud_anbindungshöhe.textbox.Text = ""
        End If

        wliste = New werteliste
        For Each kon As class_items In fräsobjekte.items
            wliste.add(kon.räumwinkel, kon.selected)
        Next
        If wliste.count = 1 Then
            ud_räumwinkel.value = wliste.value
        Else : ud_räumwinkel.textbox.Text = ""
        End If

        ' Redraws each mode button against the current working mode once the values are set.
        btn_anbinden.upd(arbeitsmodus)
        btn_eckenfreifräsen.upd(arbeitsmodus)
        btn_räumen.set_pic()
        btn_insel.upd(arbeitsmodus)
        btn_startpunkt.upd(arbeitsmodus)
        btn_anfahrpunkt.upd(arbeitsmodus)

        init.updating = False
    End Sub

    Public Sub andocken()

        Dim p As Point
        ' Takes the bottom-right corner of Anzeige in screen coordinates and places the dialog 10
        ' px inside it. For example, a corner at (1200,800) and a 300x200 dialog give a location
        ' of (890,590).
        p = mainwindow.Anzeige.PointToScreen(New Point(mainwindow.Anzeige.Width, mainwindow.Anzeige.Height))
        Me.SetDesktopLocation(p.X - Me.Width - 10, p.Y - Me.Height - 10)

    End Sub

    Dim _hide_me As Boolean = False

    ''' <summary>
    ''' F2 in the main window hides the window until F2 is pressed again.
    ''' </summary>
    Public Property hide_me As Boolean
        Get
            Return _hide_me
        End Get
        Set(value As Boolean)
            _hide_me = value
            ' Re-evaluates visibility at once, so setting False shows the dialog again if the mode
            ' and selection allow it.
            show_konturinfos()
        End Set
    End Property

    Private Sub dialog_eigenschaften_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Re-docks to the display corner every time the dialog is shown.
        andocken()
    End Sub

End Class
