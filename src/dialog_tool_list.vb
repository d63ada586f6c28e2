''' <summary>
''' Shows the tool list as a table painted onto anzeige, with one row per tool, text columns 0 to 12
''' for tool properties and two image columns, and edits a single cell through a textbox laid over
''' it. Every paint first runs measure_werkzeugliste, which sizes each column to its widest header
''' or value, lays the columns out left to right, resizes anzeige and sets up the scrollbar. The
''' other methods then read positions from the spalten array and map rows to tools through the
''' scrollbar value. Clicks turn into a tool and column, select that tool and open the textbox. A
''' pending edit is committed by save_tool_input before another click, key navigation or focus loss,
''' and each change to the list ends in send_tool_event. Column visibility and the unit flag come
''' from the view menu and are stored by opensave.
''' </summary>
Public Class dialog_tool_list


    Public Const max_tools_visible As Integer = 10
    Public Const zeilenhöhe As Integer = 20
    Public Const headerhöhe As Integer = 20
    ''' <summary>
    ''' A unit change only needs a repaint, because drawstr formats every value with the current
    ''' units at paint time.
    ''' </summary>
    Private WithEvents unitchangeevent As New Unit_Change_Events
    ''' <summary>
    ''' Header column whose tooltip was shown last; it starts at -1 so that hovering over any header
    ''' column shows its tip the first time.
    ''' </summary>
    Dim last_tt_spalte As Integer = -1
    Public schrift As New Font("Arial", 9)
    ''' <summary>
    ''' Set to right alignment in Load; drawstr passes the column's right edge as the x position, so
    ''' values end flush at that edge.
    ''' </summary>
    Public rechtsbündig As New StringFormat
    ''' <summary>
    ''' Column the textbox currently edits; save_tool_input writes the text back into this column's
    ''' property.
    ''' </summary>
    Public edit_spalte As e_spalte
    Public display_units As Boolean = True

    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '###############################################################################
        'Modul Lade werkzeugliste.Menüeinträge:  
        '###############################################################################

        init_werkzeuglistenspalten()
        ' Only the text columns 0 to 12 get a visibility entry; the two image columns cannot be
        ' hidden from the menu. The tag is the property name, which mnu_ansicht_changed parses
        ' back into e_tp.
        For i = 0 To 12
            add_menuitem("tp_" & spalten(i).eigenschaft.ToString, spalten(i).eigenschaft.ToString, Not spalten(i).hidden)
        Next

        mnu_tools_view.DropDownItems.Add(New ToolStripSeparator)
        add_menuitem("mnu_units", "units", display_units)
        rechtsbündig.Alignment = StringAlignment.Far

    End Sub

    Private Sub Unit_change() Handles unitchangeevent.Unit_Change_Event
        anzeige.Refresh()
    End Sub

    Private Sub add_menuitem(ByVal name As String, ByVal controltag As String, ByVal checked As Boolean)
        Dim i = New my_MenuItem(name, controltag, checked)
        AddHandler i.Changed, AddressOf Me.mnu_ansicht_changed
        mnu_tools_view.DropDownItems.Add(i)
    End Sub

    Private Sub mnu_ansicht_changed(ByVal info As eventinfo)

        ' Changes that arrive while init.updating is set are ignored.
        If init.updating Then Exit Sub

        ' Any open edit is discarded first, because hiding a column moves every column after it
        ' and would leave the textbox over the wrong cell.
        cancel_input()
        If info.control_tag <> "units" Then
            ' The menu tag is parsed back into the e_tp property and te_2_spalte finds its column,
            ' so the menu order and the spalten order need not match.
            spalten(te_2_spalte(System.Enum.Parse(GetType(e_tp), info.control_tag))).hidden = Not info.sender.checked
        Else
            display_units = info.sender.checked
        End If
        anzeige.Refresh()
    End Sub


    Sub opensave(ByVal r As readfile, ByVal w As writefile)

        '###############################################################################
        'Modul Lade werkzeugliste.opensave:  
        '###############################################################################


        For i = 0 To 12
            ' Reading and writing use the same sequence (the 13 hidden flags, then display_units),
            ' so stored data depends on this order and count staying the same.
            io(r, w, spalten(i).hidden)
        Next
        io(r, w, display_units)

    End Sub

    Private Sub anzeige_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles anzeige.MouseLeave
        tipwrapper.tip_hide()
    End Sub

    Sub p_werkzeugliste_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles anzeige.Paint
        '###############################################################################
        'Modul Lade werkzeugliste.p_werkzeugliste_Paint:  WERKZEUGLISTE ZEICHNEN
        '###############################################################################

        Dim markiertes_werkzeug_zeile As Integer = get_zeile(tools.tool)
        ' Measuring must come first, because it sets links, rechts and breite of every column and
        ' the scrollbar range that the drawing below uses.
        measure_werkzeugliste(e.Graphics)
        'Hintergrund
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, anzeige.Width, headerhöhe)

        ' get_zeile gives -1 or less when the selected tool is scrolled above the view. The
        ' highlight spans from 0 to the right edge of the last text column.
        If markiertes_werkzeug_zeile > -1 Then e.Graphics.FillRectangle(Brushes.Crimson, 0, headerhöhe + markiertes_werkzeug_zeile * zeilenhöhe, spalten(12).rechts, zeilenhöhe)

        'Überschriften
        For x = 0 To 14
            If Not spalten(x).hidden Then
                e.Graphics.DrawLine(Pens.Gray, spalten(x).links, 0, spalten(x).links, anzeige.Height)
                draw_header(e.Graphics, x)
            End If
        Next


        '###############################################################################
        'Zeilen
        For y = 0 To max_tools_visible - 1
            e.Graphics.DrawLine(Pens.Gray, 0, headerhöhe + y * zeilenhöhe, anzeige.Width, headerhöhe + y * zeilenhöhe)
            ' Row y shows the tool at index y plus the scrollbar value. Rows past the last tool
            ' stay empty, and one of them is the blank row that a click turns into a new tool.
            Dim werkzeugnummer As Integer = get_werkzeug(y)
            If werkzeugnummer < tools.count Then
                '###############################################################################
                For x = 0 To 12
                    drawstr(e.Graphics, werkzeugnummer, x, y, markiertes_werkzeug_zeile)
                Next
                '###############################################################################
                drawpic(e.Graphics, 13, y)
                drawpic(e.Graphics, 14, y)
                '###############################################################################
            End If
        Next
    End Sub

    Sub drawstr(ByVal e As System.Drawing.Graphics, ByVal werkzeug As Integer, ByVal spalte As e_spalte, ByVal zeile As Integer, ByVal markierungszeile As Integer)

        '###############################################################################
        'hier wird je Spalte und Zeile der String ausgegeben zeichnen
        '###############################################################################


        If spalten(spalte).hidden Then Exit Sub


        ' The selected row is painted crimson, so its text is drawn in white and all other rows in
        ' black. The text starts 3 pixels below the row's top line.
        e.DrawString(tools.to_str(spalten(spalte).eigenschaft, werkzeug, display_units), schrift, bedingungen.iftrue(zeile = markierungszeile, Brushes.White, Brushes.Black), spalten(spalte).rechts, headerhöhe + zeile * zeilenhöhe + 3, rechtsbündig)

    End Sub

    Public Sub cancel_input()
        ' Hides the textbox without calling tools.from_str, so the typed text is thrown away;
        ' save_tool_input is the path that keeps it.
        textbox.Visible = False
        anzeige.Refresh()
    End Sub

    ''' <summary>
    ''' The textbox is placed over a fixed row, so scrolling would leave it over a different tool.
    ''' Closing it without saving avoids that.
    ''' </summary>
    Private Sub scrollbar_Scroll(ByVal info As eventinfo) Handles scrollbar.changed
        '###############################################################################
        'Modul Lade werkzeugliste.scrollbar_Scroll:  Provides feedback as the scroll box (also known as the thumb box or the elevator) is moved.
        '###############################################################################


        cancel_input()
    End Sub

    Sub new_tool()
        '###############################################################################
        'Modul Lade werkzeugliste.new_tool:  Neues Werkzeug anhängen
        '###############################################################################


        arbeitsmodusstarten(am.selektieren)
        ' The new item is created by the add method of the current last item, so this needs at
        ' least one tool in the list.
        tools.items.Add(tools.items.Item(tools.count - 1).add)
        anzeige.Refresh()
        send_tool_event()

    End Sub

    Private Sub anzeige_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles anzeige.MouseClick
        '###############################################################################
        'Modul Lade werkzeugliste.pb_Mouse_Click:
        '###############################################################################

        '###############################################################################

        save_tool_input()

        ' A click on the header gives a negative row and is ignored below.
        Dim trowindex As Integer = maus_2_zeile(e.Y)
        Dim spalte As e_spalte = get_spalte(e.X)

        '###############################################################################

        If trowindex >= 0 Then
            Dim trow As Integer = get_werkzeug(trowindex)

            '###############################################################################
            Dim guid As String = tools.index2guid(trow)
            ' Deleting only removes the tool when the row holds one; a click on the delete icon of
            ' the blank row just repaints and notifies.
            If spalte = e_spalte.delete Then
                '###############################################################################
                arbeitsmodusstarten(am.selektieren)
                If trow < tools.count Then tools.delete(guid)
                anzeige.Refresh()
                send_tool_event()
                Exit Sub
            End If
            ' A click on the blank row past the end creates a tool first. The guid is then looked
            ' up again, because before that call the index had no tool.
            If trow >= tools.count Then new_tool() : guid = tools.index2guid(trow)
            tools.select_index(trow)
            '###############################################################################
            'If it is on the search symbol then search the item in
            'the item list and set it choosen
            '###############################################################################
            If spalte = e_spalte.search Then
                arbeitsmodusstarten(am.selektieren)
                objekte.markieren(guid)
            End If
            '###############################################################################
            If spalte < 13 Then
                objekte.set_werkzeug(guid)
                tools.tool = guid
                start_tool_input(spalte)
            End If
            '###############################################################################


            neuzeichnen(e_paintoptionen.normal, True)
        End If
        '###############################################################################


    End Sub

    ''' <summary>
    ''' Commits the current cell, then steps edit_spalte in the given direction, kept within 0 to 12
    ''' by int_loop. It repeats until it reaches a column that is not hidden.
    ''' </summary>
    Public Sub next_spalte(ByVal richtung As Integer)
        save_tool_input()
        Do
            edit_spalte = int_loop(edit_spalte + richtung, 0, 12)
        Loop While spalten(edit_spalte).hidden
    End Sub
    Sub next_zeile(ByVal richtung As Integer)
        save_tool_input()
        ' Moves the current tool up or down through tools.guid2index and tools.index2guid, with
        ' int_loop keeping the index within 0 and count - 1.
        tools.tool = tools.index2guid(int_loop(tools.guid2index(tools.tool) + richtung, 0, tools.count - 1))
    End Sub

    Private Sub tool_input_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textbox.KeyUp
        '###############################################################################
        'Modul Lade werkzeugliste.tool_input_KeyUp:
        '###############################################################################


        '###############################################################################
        Select Case e.KeyCode
            Case Keys.Escape
                cancel_input()
                Exit Sub

            ' Tab, Enter and Right all step to the next visible column of the same tool; Left
            ' steps back.
            Case Keys.Tab, Keys.Enter, Keys.Right
                next_spalte(1)

            Case Keys.Left
                next_spalte(-1)
            Case Keys.Up
                next_zeile(-1)
            Case Keys.Down
                next_zeile(1)
            ' Other keys are ordinary typing and must not reopen the editor, which would reset the
            ' text and select it all.
            Case Else
                Exit Sub
        End Select

        anzeige.Refresh()
        ' After navigating, the textbox reopens on the new cell with that cell's current value.
        start_tool_input(edit_spalte)
    End Sub

    Private Sub tool_input_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textbox.LostFocus
        save_tool_input()

        textbox.Visible = False
    End Sub

    Sub save_tool_input()
        '###############################################################################
        'Modul Lade werkzeugliste.Eingabe.fertigstellen:  Daten aus textbox übertragen und sichtbarkeit zurücksetzen.
        '###############################################################################


        '###############################################################################
        If textbox.Visible Then

            ' The text is parsed by tools.from_str for the property of the column being edited.
            tools.from_str(spalten(edit_spalte).eigenschaft, textbox.Text)
            textbox.Visible = False
            send_tool_event()
        End If
        '###############################################################################

    End Sub

    Sub start_tool_input(ByVal spalte As e_spalte)
        '###############################################################################
        'Modul Lade werkzeugliste.Eingabe.starten:  Die Punkte zuweisen für die Textbox und sichtbarkeit zuweisen.
        '###############################################################################

        edit_spalte = spalte

        ' The value is shown without units (False), so the user edits the bare value that from_str
        ' reads back.
        textbox.Text = tools.to_str(spalten(spalte).eigenschaft, tools.tool, False)
        ' The textbox sits on the form, not inside anzeige, so anzeige's location is added.
        ' Example: with anzeige at (10, 30), a column at links 40 and the tool in row 2, the box
        ' goes to (51, 90).
        textbox.Location = New Point(anzeige.Location.X + spalten(spalte).links + 1, anzeige.Location.Y + headerhöhe + get_zeile(tools.tool) * zeilenhöhe)
        textbox.Width = spalten(spalte).breite - 1
        textbox.Visible = True
        textbox.Focus()
        ' Selecting everything lets the first keystroke replace the old value.
        textbox.SelectAll()

    End Sub

    Private Sub dialog_werkzeugliste_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        andocken(-1)

    End Sub

    ''' <summary>
    ''' Linear search over spalten for the column showing a property. If no column matches, the
    ''' function's default result 0 is returned.
    ''' </summary>
    Function te_2_spalte(ByVal eigenschaft As e_tp) As Integer
        '###############################################################################
        'Modul Lade werkzeugliste.te_2_spalte: Spalte von Eigenschaft ermitteln:
        '###############################################################################


        '###############################################################################
        For i = 0 To UBound(spalten)
            If spalten(i).eigenschaft = eigenschaft Then
                te_2_spalte = i
                Exit For
            End If
        Next

    End Function
    Sub menues(ByVal info As eventinfo) Handles mnu_tool_open.Changed, mnu_tool_save.Changed, mnu_by_name.Changed, mnu_by_number.Changed, mnu_by_diameter.Changed, mnu_save_standard.Changed, mnu_restore_standard.Changed
        cancel_input()


        ' The file and standard cases leave with Exit Sub when the user cancels or the file is
        ' missing, so the list is then neither repainted nor announced.
        Select Case info.control_tag
            Case "open"
                If openfiledialog(filter.tl, dir_tools) Then
                    tools.replace(dlg_file_open.FileName)
                Else
                    Exit Sub
                End If
            Case "save"

                If savefiledialog(filter.tl, dir_tools, "", "") Then
                    tools.save(dlg_file_save.FileName)
                Else
                    Exit Sub
                End If

            Case "save standard"


                If yesnobox("msg_confirm_tool_list_standard_save", Nothing) Then
                    ' f_ts is the standard tool list file; it is written only after the user
                    ' confirms.
                    tools.save(f_ts)
                Else
                    Exit Sub
                End If
            Case "restore standard"


                If Not file_exists(f_ts) Then Exit Sub
                tools.replace(f_ts)


            Case "by name"
                ' Each sort passes the chosen property first, followed by the other properties.
                tools.sort(e_tp.name, e_tp.diameter, e_tp.number, e_tp.number)
            Case "by number"
                tools.sort(e_tp.number, e_tp.diameter, e_tp.name, e_tp.name)
            Case "by diameter"
                tools.sort(e_tp.diameter, e_tp.number, e_tp.name, e_tp.name)

        End Select


        anzeige.Refresh()
        send_tool_event()


    End Sub


    Private Sub anzeige_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles anzeige.MouseMove

        Dim trow As Integer = maus_2_zeile(e.Y)

        ' Over a tool row any tooltip is hidden; tips are only shown for the header.
        If trow > -1 Then tip_hide()

        If trow <= -1 Then

            Dim GPS As e_spalte = get_spalte(e.X)
            ' The tip is shown again only when the pointer enters a different header column, so
            ' moving within one column does not redisplay it.
            If GPS <> last_tt_spalte Then
                last_tt_spalte = GPS
                anzeige.Focus()

                tip("tp_" & GPS.ToString)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Example: with the scrollbar at 5, row 2 holds the tool at index 7.
    ''' </summary>
    Function get_werkzeug(ByVal zeile As Integer) As Integer
        '###############################################################################
        'Modul Lade werkzeugliste.get_werkzeug: Verhältnis zwischen Zeile und Werkzeugnummer
        '###############################################################################


        '###############################################################################
        get_werkzeug = zeile + scrollbar.value
    End Function

    ''' <summary>
    ''' The inverse of get_werkzeug, through the guid's index. Example: index 3 with the scrollbar
    ''' at 5 gives -2, a row above the visible area.
    ''' </summary>
    Function get_zeile(ByVal werkzeug As String) As Integer
        '###############################################################################
        'Modul Lade werkzeugliste.get_zeile: Verhältnis zwischen Werkzeugnummer und Zeile
        '###############################################################################


        '###############################################################################
        get_zeile = tools.guid2index(werkzeug) - scrollbar.value
    End Function

    ''' <summary>
    ''' The image columns draw a 16 by 16 icon 3 pixels from the column's left edge and 2 pixels
    ''' below the row's top line.
    ''' </summary>
    Sub drawpic(ByVal e As System.Drawing.Graphics, ByVal spalte As Integer, ByVal zeile As Integer)
        '###############################################################################
        'Modul Lade werkzeugliste.drawpic: Bild zeichen und Position setzen.
        '###############################################################################


        '###############################################################################
        e.DrawImage(spalten(spalte).image, spalten(spalte).links + 3, headerhöhe + zeile * zeilenhöhe + 2, 16, 16)
    End Sub

    Sub draw_header(ByVal e As System.Drawing.Graphics, ByVal spalte As e_spalte)
        '###############################################################################
        'Modul Lade werkzeugliste.draw_header:  Überschriften aufmalen
        '###############################################################################


        If spalte >= 13 Then Exit Sub
        '###############################################################################
        If spalten(spalte).image IsNot Nothing Then
            e.DrawImage(spalten(spalte).image, spalten(spalte).links + 1, 0)
        End If
        '###############################################################################
        e.DrawString(sprache.translate("header_" & spalte.ToString, Nothing, True, True), font_9b, Brushes.Black, spalten(spalte).links + spalten(spalte).imagebreite, 3)
        '###############################################################################

    End Sub

    ''' <summary>
    ''' Returns the column before the first column whose left edge lies right of x. Example: with
    ''' lefts 0, 40 and 90, x = 50 first fails at column 2 and gives 1. A hidden column has width 0
    ''' and shares its left edge with the next one, so it is skipped. Past every left edge the
    ''' result is e_spalte.delete.
    ''' </summary>
    Function get_spalte(ByVal x As Integer) As e_spalte
        '###############################################################################
        'Modul Lade werkzeugliste.get_spalte: Mausposition Bestimmen
        '###############################################################################


        For a = 0 To 14

            If x < spalten(a).links Then
                get_spalte = a - 1
                Exit Function
            End If

        Next
        get_spalte = e_spalte.delete

    End Function
    ''' <summary>
    ''' Example: y = 10 gives Floor(-0.5) = -1, the header; y = 45 gives Floor(1.25) = 1, the second
    ''' tool row.
    ''' </summary>
    Function maus_2_zeile(ByVal y As Integer) As Integer
        '###############################################################################
        'Modul Lade werkzeugliste.maus_2_zeile: Mausposition Zeile bestimmen
        '###############################################################################


        '###############################################################################
        Return Math.Floor((y - headerhöhe) / zeilenhöhe)
    End Function


    Sub strl(ByVal g As Graphics, ByVal werkzeug As Integer, ByVal spalte As e_spalte)
        '###############################################################################
        'Modul Lade werkzeugliste.strl: String Länge messen
        '###############################################################################


        Dim sz As SizeF = g.MeasureString(tools.to_str(spalten(spalte).eigenschaft, werkzeug, display_units), schrift, 250)
        iflarger(sz.Width, spalten(spalte).breite)
    End Sub

    Sub measure_werkzeugliste(ByVal g As Graphics)
        '###############################################################################
        'Modul Lade werkzeugliste.measure_werkzeugliste: Messen der Werkzeugliste um Tabelle aufzubauen.



        '###############################################################################
        Dim tbw As Integer = 0

        '###############################################################################
        'Messen der Spaltenbreite:
        '###############################################################################

        Dim sz As SizeF
        ' Each column starts as wide as its image plus its translated header in the bold header
        ' font; strl below then compares every tool value against that width.
        For a As e_spalte = 0 To 14

            With spalten(a)
                .breite = spalten(a).imagebreite + g.MeasureString(sprache.translate("header_" & a.ToString, Nothing, True, True), font_9b).Width
            End With
        Next

        For werkzeug = 0 To tools.count - 1

            For spalte = 0 To 12
                strl(g, werkzeug, spalte)
            Next
        Next

        '###############################################################################
        'Positionen der spalten auslesen und gesamtbreite der werkzeugliste berechnen:
        '###############################################################################
        For spalte = 0 To 14
            If Not spalten(spalte).hidden Then
                ' Visible columns get 2 pixels of padding. Hidden ones get width 0, so they take
                ' no space and the following columns move left.
                spalten(spalte).breite += 2
            Else
                spalten(spalte).breite = 0
            End If
            If spalte > 0 Then
                ' Columns are laid out left to right from column 0's left edge. Example: widths 40
                ' and 50 starting at 0 put column 1 at 40 and column 2 at 90.
                spalten(spalte).links = spalten(spalte - 1).links + spalten(spalte - 1).breite
            End If

            spalten(spalte).mitte = spalten(spalte).links + spalten(spalte).breite / 2
            spalten(spalte).rechts = spalten(spalte).links + spalten(spalte).breite
            tbw += spalten(spalte).breite
        Next


        anzeige.Width = tbw


        If tools.count < max_tools_visible Then
            '###############################################################################
            'Wenn weniger als max_tools_visible werkzeuge in der Liste sind, dann werden weniger anGezeigt:
            '###############################################################################

            anzeige.Height = (tools.count + 2) * zeilenhöhe + 1
            scrollbar.value = 0
            scrollbar.max = 0
            scrollbar.Visible = False
            '###############################################################################
        Else
            '###############################################################################
            'Maximal max_tools_visible Zeilen anzeigen:
            scrollbar.Visible = True
            ' The header plus max_tools_visible rows plus one pixel: 20 + 10 * 20 + 1 = 221.
            anzeige.Height = headerhöhe + max_tools_visible * zeilenhöhe + 1
            ' One more than count minus max_tools_visible. Example: 15 tools give 6; at value 6
            ' the rows show indexes 6 to 15, and the last of these is the blank row past the end.
            scrollbar.max = tools.count - max_tools_visible + 1
            '###############################################################################
        End If

        scrollbar.Height = anzeige.Height
        ' The scrollbar sits one pixel right of anzeige, so it follows the table when column
        ' widths change.
        scrollbar.Location = New System.Drawing.Point(anzeige.Width + 1, scrollbar.Location.Y)

    End Sub


    ''' <summary>
    ''' Tells the parts of the program that use the tool values that the list has changed: the
    ''' controller takes feed and speed of the current tool, the drawing shows the new paths.
    ''' </summary>
    Sub send_tool_event()
        controller.toolupdate()
        neuzeichnen()
    End Sub

End Class
