''' <summary>
''' Draws the tool list as an owner-drawn table on the anzeige panel, with one row per tool and one
''' column per tool property, followed by a search icon column and a delete icon column. Cells are
''' edited in place through a floating textbox. Every paint first calls measure_werkzeugliste, which
''' recomputes the spalten layout and resizes the panel and scrollbar, so hit tests, editor
''' placement and docking all use the positions from the last paint. Clicks are mapped from pixels
''' to a row and a column, commit any pending edit, and then select, add, delete or search tools, or
''' assign them to selected milling objects. Column visibility and the units flag are read and
''' written by open and save, and the menus toggle columns, sort the list, and load or store tool
''' lists.
''' </summary>
Public Class dialog_werkzeugliste
    Inherits Calleza.my_dialog

    ''' <summary>
    ''' Pixel layout of one column, filled in by measure_werkzeugliste. A hidden column keeps its
    ''' slot but gets width 0, so its links equals the links of the next column.
    ''' </summary>
    Public Structure spaltenstruktur
        Dim breite As Integer
        Dim links As Integer
        Dim mitte As Integer
        Dim rechts As Integer
        Dim hidden As Boolean
    End Structure

    ''' <summary>
    ''' Column whose tooltip was shown last, so that MouseMove only re-shows the tip when the
    ''' pointer enters a different header column; -1 means none has been shown yet.
    ''' </summary>
    Dim last_tt_spalte As Integer = -1
    Public Const max_tools_visible As Integer = 10
    Public Const zeilenhöhe As Integer = 20
    Public Const headerhöhe As Integer = 20
    ''' <summary>
    ''' Minimum width of each of the 13 columns before the text is measured. Indexes follow the te
    ''' column order, and entries 11 and 12 are the icon columns.
    ''' </summary>
    Public headerbreiten() As Integer = {20, 55, 18, 44, 32, 26, 32, 32, 34, 34, 30, 17, 17}
    ''' <summary>
    ''' Horizontal offset of the header text, which leaves room for a header icon drawn at the
    ''' column's left edge. Columns with 0 have no icon.
    ''' </summary>
    Public headerimagebreiten() As Integer = {0, 0, 0, 20, 20, 20, 20, 20, 20, 20, 20, 0, 0}
    Public headerimages(13) As Bitmap
    Public schrift As New Font("Arial", 9)
    Public rechtsbündig As New StringFormat
    Public img_suchen As Bitmap
    Public img_löschen As Bitmap
    ''' <summary>
    ''' Indexed by te values; only entries 0 to 12 are used by the loops below.
    ''' </summary>
    Public spalten(13) As Calleza.dialog_werkzeugliste.spaltenstruktur
    ''' <summary>
    ''' Column of the cell currently being edited in the textbox; save_tool_input writes to this
    ''' column.
    ''' </summary>
    Public edit_spalte As te
    Public display_units As Boolean = True

    Private Sub dialog_werkzeugliste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        rechtsbündig.Alignment = StringAlignment.Far
        Dim strs() As String = {"", "", "", "img_zustellung", "img_arrow", "img_arrow", "img_drehen", "img_arrow", "img_spitzenwinkel", "img_räumabstand", "img_floop"}
        Dim angle() As Single = {0, 0, 0, 0, 0, -90, 0, -45, 0, 0, 0}
        ' Only columns 3 to 10 get a header icon. The strs and angle arrays are indexed by column,
        ' so entries 5 and 7 reuse the arrow image rotated by -90 and -45 degrees.
        For i As Integer = 3 To max_tools_visible
            headerimages(i) = (New vectorrenderer(bilderliste.get_vectorimage(strs(i)), "")).render_bmp(20, 20, False, angle(i))
        Next
        img_suchen = (New vectorrenderer(bilderliste.get_vectorimage("img_suchen"), "")).render_bmp(20, 20, False, 0)
        img_löschen = (New vectorrenderer(bilderliste.get_vectorimage("img_no"), "")).render_bmp(20, 20, False, 0)
    End Sub

    ''' <summary>
    ''' Reads each column's hidden flag and then display_units, in the same order that save writes
    ''' them. The menu array covers only the first ten columns, so the other columns update no check
    ''' mark.
    ''' </summary>
    Public Sub open(ByVal f As readfile)
        Dim menü() As my_ToolStripMenuItem = {mnu_nummer, mnu_name, mnu_durchmesser, mnu_zustellung, mnu_lvorschub, mnu_zvorschub, mnu_drehzahl, mnu_eintauchwinkel, mnu_spitzenwinkel, mnu_räumzustellung}
        For i As te = te.nummer To te.löschen

            f.io(spalten(i).hidden)
            If i <= UBound(menü) Then menü(i).Checked = Not spalten(i).hidden
        Next
        f.io(display_units)
        mnu_einheiten.Checked = display_units
    End Sub
    ''' <summary>
    ''' The write order must match open exactly, because the stream holds no field markers.
    ''' </summary>
    Public Sub save(ByVal f As writefile)
        For i As te = te.nummer To te.löschen
            f.io(spalten(i).hidden)
        Next
        f.io(display_units)
    End Sub

    Private Sub anzeige_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles anzeige.MouseLeave
        tip_hide()
    End Sub

    Private Sub p_werkzeugliste_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles anzeige.Paint
        ' Can be negative or 10 or more when the current tool is scrolled out of view. The crimson
        ' highlight is then drawn outside the visible rows.
        Dim aktuell_werkzeug_zeile As Integer = get_zeile(tools.aktuelleswerkzeug)
        ' Must run before anything else reads spalten, since it refreshes every column position
        ' and the panel size for the current tool data.
        measure_werkzeugliste(e.Graphics)
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, anzeige.Width, 20)
        If aktuell_werkzeug_zeile > -1 Then e.Graphics.FillRectangle(Brushes.Crimson, 0, 20 + aktuell_werkzeug_zeile * 20, spalten(te.floop).rechts, 20)
        For i As Integer = 0 To 12
            If Not spalten(i).hidden Then
                e.Graphics.DrawLine(Pens.Gray, spalten(i).links, 0, spalten(i).links, anzeige.Height)
                draw_header(e.Graphics, i)
            End If
        Next
        For i As Integer = 0 To 9
            e.Graphics.DrawLine(Pens.Gray, 0, 20 + i * 20, anzeige.Width, 20 + i * 20)
            Dim werkzeug As Integer = get_werkzeug(i)
            ' Rows beyond the last tool stay blank. With fewer than ten tools the panel is sized
            ' to show exactly one such empty row, and clicking it adds a tool.
            If werkzeug < tools.count Then
                For j As te = te.nummer To te.floop
                    drawstr(e.Graphics, werkzeug, j, i)
                Next
                drawpic(e.Graphics, img_suchen, 11, i)
                drawpic(e.Graphics, img_löschen, 12, i)
            End If
        Next
    End Sub

    Sub drawstr(ByVal e As Graphics, ByVal werkzeug As Integer, ByVal eigenschaft As Integer, ByVal zeile As Integer)
        If spalten(eigenschaft).hidden Then Exit Sub
        ' Text is right-aligned against the column's right edge and lowered 3 pixels inside the
        ' 20-pixel row.
        e.DrawString(tools.get_str(CType(eigenschaft, te), werkzeug, display_units), schrift, Brushes.Black, spalten(eigenschaft).rechts, 20 + zeile * 20 + 3, rechtsbündig)
    End Sub

    Sub cancel_input()
        textbox.Visible = False
        anzeige.Refresh()
    End Sub

    Private Sub scrollbar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles scrollbar.Scroll
        cancel_input()
    End Sub

    ''' <summary>
    ''' Adds a copy of the current tool with the next free number (count + 1) and a translated
    ''' default name, then appends it at the end of the list.
    ''' </summary>
    Sub new_tool()
        Arbeitsmodusmodul.arbeitsmodusstarten(Arbeitsmodusmodul.am.selektieren, False)
        Dim neuesWerkzeug As New tool_item_class
        neuesWerkzeug = tools.tools(tools.aktuelleswerkzeug).copy
        neuesWerkzeug.nummer = tools.count + 1
        neuesWerkzeug.name = Calleza.sprachmodul.sprache.translate("t_neu", Nothing, True, True)
        tools.tools.Add(neuesWerkzeug)
        anzeige.Refresh()
    End Sub

    ''' <summary>
    ''' Refuses to delete a tool that is still in use or is the last remaining one, and shows a hint
    ''' instead; the panel is refreshed either way.
    ''' </summary>
    Sub delete_tool(ByVal werkzeug As Integer)
        If tools.is_used(werkzeug, False) Then
            dialoge.hinweisbox("hw_werkzeug_benutzt", Nothing)
        ElseIf tools.count = 1 Then
            dialoge.hinweisbox("hw_werkzeug_benötigt", Nothing)
        Else
            tools.delete(werkzeug)
        End If
        anzeige.Refresh()
    End Sub

    Private Sub anzeige_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles anzeige.MouseClick
        Dim zeile As Integer = maus_2_zeile(e.Y)
        Dim spalte As te = get_spalte(e.X)
        ' A negative row means the click landed in the header, which has no click action.
        If zeile < 0 Then Exit Sub
        Dim werkzeug As Integer = get_werkzeug(zeile)
        ' Commits any open edit before the click changes the current tool or the layout. Otherwise
        ' the typed text would be applied to the wrong cell.
        save_tool_input()
        If spalte = te.löschen Then
            Arbeitsmodusmodul.arbeitsmodusstarten(Arbeitsmodusmodul.am.selektieren, False)
            If werkzeug < tools.count Then delete_tool(werkzeug)
            Exit Sub
        End If
        ' Clicking the empty row below the list first creates that tool, so the selection and
        ' editing below always address an existing index.
        If werkzeug >= tools.count Then new_tool()
        tools.auswählen(werkzeug)
        If spalte = te.suchen Then
            Arbeitsmodusmodul.arbeitsmodusstarten(Arbeitsmodusmodul.am.selektieren, False)
            fräsobjekte.markieren(werkzeug)
        End If
        ' Clicking any property column also assigns this tool to every selected milling object
        ' that uses a different tool and recalculates those objects. Clicks in the icon columns
        ' skip this.
        If spalte < te.suchen Then
            For item As Integer = 0 To fräsobjekte.items.Count - 1
                With fräsobjekte.items(item)
                    If .selected AndAlso .werkzeug <> werkzeug Then
                        .werkzeug = werkzeug
                        .neuberechnen(True, True, True)
                    End If
                End With
            Next
        End If
        ' Only property columns open the editor; the search column falls through to the redraw.
        If spalte <= te.floop Then
            modul_mainwindow.tools.aktuelleswerkzeug = werkzeug
            start_tool_input(spalte)
        End If
        modul_paint_funktionen.neuzeichnen()
    End Sub

    Private Sub tool_input_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textbox.KeyUp
        Select Case e.KeyCode
            ' Moving right wraps from the last property column back to the first, because
            ' edit_spalte reaching te.suchen is reset to te.nummer. Moving left wraps from the
            ' first column to te.floop.
            Case Keys.Return, Keys.Right, Keys.Tab
                save_tool_input()
                edit_spalte += 1
                If edit_spalte = te.suchen Then edit_spalte = te.nummer
            Case Keys.Left
                save_tool_input()
                edit_spalte -= 1
                If edit_spalte = -1 Then edit_spalte = te.floop
            Case Keys.Up
                save_tool_input()
                tools.aktuelleswerkzeug -= 1
                ' Up and Down move the edited row but are clamped to the first and last tool, so
                ' the editor never points past the list.
                If tools.aktuelleswerkzeug = -1 Then tools.aktuelleswerkzeug = 0
            Case Keys.Down
                save_tool_input()
                tools.aktuelleswerkzeug += 1
                If tools.aktuelleswerkzeug = tools.count Then tools.aktuelleswerkzeug = tools.count - 1
            Case Keys.Escape
                cancel_input()
                Exit Sub
            Case Else
                ' Other keys return here, so ordinary typing never commits or repositions the
                ' editor.
                Exit Sub : End Select
        anzeige.Refresh()
        start_tool_input(edit_spalte)
    End Sub

    Private Sub tool_input_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textbox.LostFocus
        save_tool_input()
        textbox.Visible = False
    End Sub

    Public Sub save_tool_input()
        ' The visibility check makes repeated calls harmless. Once LostFocus or a click has
        ' committed and hidden the box, a later call writes nothing.
        If textbox.Visible = False Then Exit Sub
        tools.set_from_str(edit_spalte, textbox.Text)
        textbox.Visible = False
    End Sub

    Public Sub start_tool_input(ByVal eigenschaft As te)
        edit_spalte = eigenschaft
        ' The editor shows the value without units (last argument False), whatever the
        ' display_units setting is.
        textbox.Text = tools.get_str(eigenschaft, tools.aktuelleswerkzeug, False)
        ' Panel coordinates are shifted by the panel's location because the textbox sits on the
        ' form, not on the panel. The result covers the cell of the current tool's row.
        textbox.Location = New Point(anzeige.Location.X + spalten(eigenschaft).links + 1, anzeige.Location.Y + 20 + get_zeile(tools.aktuelleswerkzeug) * 20)
        textbox.Width = spalten(eigenschaft).breite - 1
        textbox.Visible = True
        textbox.Focus()
        textbox.SelectAll()
    End Sub

    Sub andocken()
        ' The refresh repaints and so re-measures the columns before spalten(te.löschen).rechts is
        ' used as the table width.
        Me.Refresh()
        Dim punkt As Point = mainwindow.Anzeige.PointToScreen(New Point(mainwindow.Anzeige.Width, 0))
        ' Places the dialog inside the top-right corner of the main display area: table width plus
        ' 35 pixels left of its right edge, and 10 pixels below its top.
        SetDesktopLocation(punkt.X - spalten(te.löschen).rechts - 35, punkt.Y + max_tools_visible)
        Me.Refresh()
    End Sub

    Private Sub dialog_werkzeugliste_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        andocken()
    End Sub

    Private Sub mnu_nummer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_einheiten.Click, mnu_zvorschub.Click, mnu_zustellung.Click, mnu_spitzenwinkel.Click, mnu_räumzustellung.Click, mnu_name.Click, mnu_lvorschub.Click, mnu_drehzahl.Click, mnu_eintauchwinkel.Click, mnu_durchmesser.Click, mnu_nummer.Click
        ' Menu check states are also changed programmatically, for example in open, and
        ' init.updating suppresses the handler during that.
        If init.updating Then Exit Sub
        cancel_input()
        ' The column is found by dropping the four-character "mnu_" prefix and parsing the rest as
        ' a te name. For example, mnu_drehzahl selects column te.drehzahl, so every menu item name
        ' must match an enum member.
        If sender.name <> "mnu_einheiten" Then spalten(System.Enum.Parse(GetType(te), sender.name.ToString.Substring(4))).hidden = Not (sender.checked)
        display_units = mnu_einheiten.Checked
        anzeige.Refresh()
    End Sub

    Public Sub menüs(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_öffnen.Click, mnu_sortieren_durchmesser.Click, mnu_sortieren_nummer.Click, mnu_sortieren_name.Click, mnu_standard_speichern.Click, mnu_standard_wiederherstellen.Click, mnu_speichern.Click
        cancel_input()

        Select Case sender.name.ToString.ToLower
            Case "mnu_öffnen"
                Dim f As dateidialoge.filter = dateidialoge.filter.werkzeug
                Dim dateiname As String = ""
                If dateidialoge.openfiledialog(f, dateiname) Then dialog_werkzeugersetzen.werkzeuglisteladen(dateidialoge.dlg_file_open.FileName)
            Case "mnu_speichern"
                Dim f As dateidialoge.filter = dateidialoge.filter.werkzeug
                Dim dateiname As String = ""
                ' Files saved here get the extension .wzl by default.
                If dateidialoge.savefiledialog(f, dateiname, "", ".wzl") Then tools.save(dateidialoge.dlg_file_save.FileName)
            Case "mnu_standard_speichern"
                tools.save(dir_daten & "\werkzeugliste_standard.dat")
            Case "mnu_standard_wiederherstellen"
                ' Restoring the standard list does nothing when no standard file has been saved
                ' yet.
                If System.IO.File.Exists(dir_daten & "\werkzeugliste_standard.dat") Then dialog_werkzeugersetzen.werkzeuglisteladen(dir_daten & "\werkzeugliste_standard.dat")
            Case "mnu_sortieren_name"
                tools.sort_by_name()
            Case "mnu_sortieren_nummer"
                tools.sort_by_nummer()
            Case "mnu_sortieren_durchmesser"
                tools.sort_by_durchmesser()
        End Select

        anzeige.Refresh()
    End Sub

    Private Sub anzeige_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles anzeige.MouseMove
        Dim zeile As Integer = maus_2_zeile(e.Y)
        ' Tooltips are only shown over the header row. Moving over the data rows hides any tip.
        If zeile > -1 Then tip_hide() : Exit Sub
        Dim spalte As te = get_spalte(e.X)
        If spalte = last_tt_spalte Then Exit Sub
        last_tt_spalte = spalte
        anzeige.Focus()
        tip(anzeige, "werkzeugliste_" & spalte.ToString, e.X, e.Y, spalten(spalte).breite, 15)
    End Sub

    ''' <summary>
    ''' Converts a visible row to a tool index by adding the scroll offset. For example, scroll
    ''' value 3 and row 2 give tool 5. get_zeile below is the inverse.
    ''' </summary>
    Function get_werkzeug(ByVal zeile As Integer) As Integer
        Return zeile + scrollbar.Value
    End Function

    Function get_zeile(ByVal werkzeug As Integer) As Integer
        Return werkzeug - scrollbar.Value
    End Function

    Sub drawpic(ByVal e As Graphics, ByVal bild As Bitmap, ByVal spalte As Integer, ByVal zeile As Integer)
        e.DrawImage(bild, spalten(spalte).links + 3, 20 + zeile * 20 + 2, 16, 16)
    End Sub

    Sub draw_header(ByVal e As Graphics, ByVal spalte As te)
        ' The icon columns 11 and 12 have no header.
        If spalte >= 11 Then Exit Sub
        If Not headerimages(spalte) Is Nothing Then e.DrawImage(headerimages(spalte), spalten(spalte).links, 0)
        e.DrawString(sprache.translate("werkzeugliste_" & spalte.ToString, Nothing, True, True), font_9_bold, Brushes.Black, CType(spalten(spalte).links + headerimagebreiten(spalte), Single), 3)
    End Sub

    ''' <summary>
    ''' Returns the column before the first one whose left edge lies right of x. A hidden column
    ''' shares its left edge with the next column, so it is skipped: with column 3 hidden, an x
    ''' inside column 4 first fails at column 5 and returns 4. Positions past the last left edge
    ''' give 12.
    ''' </summary>
    Function get_spalte(ByVal x As Integer) As Integer
        For i As Integer = 0 To 12
            If x < spalten(i).links Then Return i - 1
        Next
        Return 12
    End Function

    Function maus_2_zeile(ByVal y As Integer) As Integer
        ' Header pixels map to -1. For example, y = 45 gives floor(25 / 20) = 1, the second tool
        ' row.
        Return floor((y - headerhöhe) / zeilenhöhe)
    End Function

    Sub strl(ByVal g As Graphics, ByVal werkzeug As Integer, ByVal eigenschaft As te)
        ' Passes the width of the cell text, measured with the list font and laid out within 250
        ' pixels, to iflarger together with the column's current width.
        iflarger(g.MeasureString(tools.get_str(eigenschaft, werkzeug, display_units), schrift, 250).Width, spalten(eigenschaft).breite)
    End Sub

    Public Sub measure_werkzeugliste(ByVal e As Graphics)
        For i As te = te.nummer To te.löschen
            spalten(i).breite = headerbreiten(i)
        Next
        ' Every tool is measured, not only the visible rows, so column widths do not change while
        ' scrolling.
        For werkzeug As Integer = 0 To tools.count - 1
            For eigenschaft As te = te.nummer To te.floop
                strl(e, werkzeug, eigenschaft)
            Next
        Next
        For i As Integer = 0 To 12
            If Not spalten(i).hidden Then
                ' Visible columns get 3 pixels of padding. Hidden ones collapse to width 0, which
                ' keeps the following column positions contiguous.
                spalten(i).breite += 3
            Else
                spalten(i).breite = 0
            End If
        Next
        spalten(0).links = 0
        spalten(0).mitte = spalten(0).breite / 2
        spalten(0).rechts = spalten(0).breite
        Dim breite As Integer = spalten(0).breite
        ' Positions are accumulated left to right from column 0. Hidden columns therefore repeat
        ' the left edge of their neighbour, and breite ends up as the full table width.
        For i As te = te.name To te.löschen
            spalten(i).links = spalten(i - 1).links + spalten(i - 1).breite
            spalten(i).mitte = spalten(i).links + spalten(i).breite / 2
            spalten(i).rechts = spalten(i).links + spalten(i).breite
            breite += spalten(i).breite
        Next
        anzeige.Width = breite
        ' A short list shows the header, every tool and one empty row. For example, 4 tools give
        ' (4 + 2) * 20 + 1 = 121 pixels, and scrolling is reset to 0. From ten tools on, the
        ' height is fixed at ten rows (221 pixels); for example, 15 tools give a scrollbar maximum
        ' of 6.
        If tools.count < max_tools_visible Then
            anzeige.Height = (tools.count + 2) * zeilenhöhe + 1
            scrollbar.Value = 0
            scrollbar.Maximum = 0
        Else
            anzeige.Height = headerhöhe + max_tools_visible * zeilenhöhe + 1
            scrollbar.Maximum = tools.count - max_tools_visible + 1
        End If
        scrollbar.Height = anzeige.Height
        scrollbar.Location = New Point(anzeige.Width + 1, scrollbar.Location.Y)
    End Sub

End Class
