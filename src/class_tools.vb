Option Explicit On

Imports System.IO

''' <summary>
''' Enthält alle Werkzeuge
''' </summary>
Public Class class_tools
    ''' <summary>
    ''' List position is the identity that items reference through werkzeug. Any reorder or removal
    ''' must renumber the items.
    ''' </summary>
    Public tools As List(Of c_toolitem)
    Public aktuelleswerkzeug As Integer

    Sub New()
        tools = New List(Of c_toolitem)
        aktuelleswerkzeug = 0
        ' Units and limits of the values the tool list shows and takes (modul_tools.tp).
        init_te_properties_and_presets()
    End Sub


    Public Sub open(ByVal dateiname As String)
        If File.Exists(dateiname) Then
            Dim f As New readfile(dateiname)
            If f.invalid Then Exit Sub
            open(f)
            f.close()
        End If
        ' A missing or empty file still leaves one default tool, so index 0 is valid for
        ' auswählen(0) and check_tool. An unreadable file exits earlier and leaves list and
        ' selection unchanged.
        If tools.Count = 0 Then create_first_tool()
        auswählen(0)
    End Sub

    ''' <summary>
    ''' Öffnet Werkzeuge
    ''' </summary>
    Public Sub open(ByVal f As readfile, Optional ByVal hinzufügen As Boolean = False)
        ' Layout written by save: version, tool count, then for each tool its data followed by a
        ' used flag.
        Dim version As Integer = f.readint32
        If Not hinzufügen Then tools.Clear()
        For i As Integer = 0 To f.readint32 - 1
            Dim t As New c_toolitem(f, version)
            Dim used As Boolean = f.readboolean
            ' When appending, only tools flagged as used are taken, and an equal tool already in
            ' the list is reused instead of added. übersetzungstabelle maps each index in the file
            ' to its index in this list, so references read later can be renumbered. Unused tools
            ' in append mode get no entry.
            If Not hinzufügen Then
                'übersertzungstabelle von index (wie sie in einer textdatei stehen haben kann) aufd en richtigen index
                übersetzungstabelle(i) = tools.Count
                tools.Add(t)
            ElseIf used Then
                übersetzungstabelle(i) = exists(t)
                If übersetzungstabelle(i) = -1 Then
                    übersetzungstabelle(i) = tools.Count
                    tools.Add(t)
                End If
            End If
        Next
        dialog_werkzeugliste.Refresh()
    End Sub

    ''' <summary>
    ''' Werkzeuge speichern
    ''' </summary>
    Public Sub save(ByVal dateiname As String)
        Dim f As New writefile(dateiname)
        If f.invalid Then Exit Sub
        save(f)
        f.close()
    End Sub

    Public Sub save(ByVal f As writefile, Optional ByVal selectedonly As Boolean = False)
        f.io(8000)
        f.io(tools.Count)
        For i As Integer = 0 To tools.Count - 1
            tools(i).save(f)
            ' With selectedonly, a tool counts as used only by selected items, so appending such a
            ' file later imports only those tools.
            f.io(is_used(i, selectedonly))
        Next
    End Sub

    ''' <summary>
    ''' Aufgabe: Ist überprüft, ob das Werkzeug in den Objekten verwendet wird.
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function is_used(ByVal werkzeug As Integer, Optional ByVal selectedonly As Boolean = False) As Boolean
        For i As Integer = 0 To fräsobjekte.items.Count - 1
            ' werkzeug on an item is an index into tools, not the tool number.
            If fräsobjekte.items(i).werkzeug = werkzeug Then
                If fräsobjekte.items(i).selected OrElse Not selectedonly Then Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Aufgabe: Erstellt das erste Werkzeug
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub create_first_tool()
        Dim t As New c_toolitem
        ' Diameter is always stored in mm. 1/8 inch = 3.175 mm.
        If Inch Then
            t.name = sprache.translate("n_fräser", Nothing, True, True) & " 1/8"""
            t.durchmesser = 3.175
        Else
            t.name = sprache.translate("n_fräser", Nothing, True, True) & " 3mm"
            t.durchmesser = 3
        End If
        tools.Add(t)
    End Sub

    ''' <summary>
    ''' Aufgabe: Wählt das Werkzeug 't' aus.
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub select_by_number(ByVal t As Integer)
        For i As Integer = 0 To tools.Count - 1
            ' Every match calls auswählen, so when several tools share a number the last one stays
            ' selected.
            If tools(i).nummer = t Then auswählen(i)
        Next
    End Sub

    ''' <summary>
    ''' Aufgabe: Wählt ein neues Werkzeug zum Fräsen aus und zeigt sie in der Werkzeugleiste an
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub auswählen(ByVal tool As Integer)
        ' No range check here; callers must pass a valid index.
        aktuelleswerkzeug = tool
        dialog_werkzeugliste.cancel_input()
        controller.toolupdate()
    End Sub

    ''' <summary>
    ''' Aufgabe: Löscht das gewählte Werkzeug
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub delete(ByVal tool As Integer)
        ' Items on tools above the removed one move down one index so they keep their tool. Items
        ' on the removed tool keep their number.
        tool = check_tool(tool)
        For Each item As class_items In fräsobjekte.items
            If item.werkzeug > tool Then item.werkzeug = item.werkzeug - 1
        Next
        tools.RemoveAt(tool)
        ' The current tool moves one index down if it was at or above the removed one, never below 0.
        If aktuelleswerkzeug >= tool Then aktuelleswerkzeug -= 1
        If aktuelleswerkzeug < 0 Then aktuelleswerkzeug = 0
    End Sub

    ''' <summary>
    ''' Aufgabe: Prüft, ob zwei Werkzeuge gleich sind
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function is_equal(ByVal t1 As tool_item_class, ByVal t2 As tool_item_class) As Boolean
        If t1.nummer <> t2.nummer Then Return False
        If t1.name <> t2.name Then Return False
        If t1.durchmesser <> t2.durchmesser Then Return False
        If t1.spitzenwinkel <> t2.spitzenwinkel Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Aufgabe: Gibt den Index des selben Werkzeuges zurück, oder -1, falls es nicht existiert.
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function exists(tool As tool_item_class) As Integer
        Dim result As Integer = -1
        For i As Integer = 0 To tools.Count - 1
            ' No early exit, so with several equal tools the highest index wins.
            If is_equal(tool, tools(i)) Then result = i
        Next
        Return result
    End Function

    ''' <summary>
    ''' Aufgabe: Berechnet aus dem Radius die benötigte Tiefe.
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function radius2tiefe(ByVal tool As Integer, ByVal r As Single) As Single
        tool = check_tool(tool)
        Return r / tan(tools(tool).spitzenwinkel / 2)
    End Function

    ''' <summary>
    ''' Aufgabe: Berechnet aus der Tiefe den Radius.
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function tiefe2radius(ByVal tool As Integer, ByVal tiefe As Single) As Single
        tool = check_tool(tool)
        ' V-bit cone: radius = depth * tan(half tip angle). Example: 60° tip, 2 mm deep gives 2 *
        ' tan 30° ≈ 1.15 mm.
        Return tiefe * tan(tools(tool).spitzenwinkel / 2)
    End Function

    Public Function count() As Integer
        Return tools.Count
    End Function


    ''' <summary>
    ''' Aufgabe: Merkt sich in tool.altindex den Index jedes Werkzeuges vor dem Sortieren
    ''' </summary>
    ''' <remarks>end</remarks>
    Private Sub prepare_sort()
        For i As Integer = 0 To tools.Count - 1
            tools(i).altindex = i
        Next
    End Sub
    Private Function new_werkzeugindex(ByVal altindex As Integer) As Integer
        For i As Integer = 0 To tools.Count - 1
            ' If no tool carries this altindex, the function returns 0, the Integer default.
            If tools(i).altindex = altindex Then new_werkzeugindex = i
        Next
    End Function

    ''' <summary>
    ''' Aufgabe: Passt die Werkzeugindizes der Objekte und das aktuelle Werkzeug nach dem Sortieren an
    ''' </summary>
    ''' <remarks>end</remarks>
    Private Sub nacharbeit_sort()
        For Each item As class_items In fräsobjekte.items
            item.werkzeug = new_werkzeugindex(item.werkzeug)
        Next
        aktuelleswerkzeug = new_werkzeugindex(aktuelleswerkzeug)
    End Sub

    Public Sub sort_by_name()
        ' prepare_sort must run before Sort so that altindex still holds each tool's position
        ' before sorting. nacharbeit_sort then renumbers items and the current tool.
        prepare_sort()
        tools.Sort(AddressOf Compare_by_name)
        nacharbeit_sort()
    End Sub

    Public Sub sort_by_nummer()
        prepare_sort()
        tools.Sort(AddressOf Compare_by_nummer)
        nacharbeit_sort()
    End Sub

    Public Sub sort_by_durchmesser()
        prepare_sort()
        tools.Sort(AddressOf Compare_by_durchmesser)
        nacharbeit_sort()
    End Sub

    Private Function Compare_by_name(ByVal x As tool_item_class, ByVal y As tool_item_class) As Integer
        If x.name = y.name Then
            ' Equal names fall back to diameter.
            If x.durchmesser = y.durchmesser Then
                Return 0
            ElseIf x.durchmesser < y.durchmesser Then
                Return -1
            ElseIf x.durchmesser > y.durchmesser Then
                Return 1
            End If
        End If
        If x.name < y.name Then Return -1
        If x.name > y.name Then Return 1
    End Function
    Private Function Compare_by_nummer(ByVal x As tool_item_class, ByVal y As tool_item_class) As Integer
        If x.nummer = y.nummer Then
            If x.durchmesser = y.durchmesser Then
                If x.name = y.name Then
                    Return 0
                ElseIf x.name < y.name Then
                    Return -1
                ElseIf x.name > y.name Then
                    Return 1
                End If
            ElseIf x.durchmesser < y.durchmesser Then
                Return -1
            ElseIf x.durchmesser > y.durchmesser Then
                Return 1
            End If
        End If
        If x.nummer < y.nummer Then Return -1
        If x.nummer > y.nummer Then Return 1
    End Function
    Private Function Compare_by_durchmesser(ByVal x As tool_item_class, ByVal y As tool_item_class) As Integer
        If x.durchmesser = y.durchmesser Then
            If x.name = y.name Then
                Return 0
            ElseIf x.name < y.name Then
                Return -1
            ElseIf x.name > y.name Then
                Return 1
            End If
        End If
        If x.durchmesser < y.durchmesser Then Return -1
        If x.durchmesser > y.durchmesser Then Return 1
    End Function


    ''' <summary>
    ''' Aufgabe: Falls tool == -1 wird das Aktuelle verwendet, andernfalls überprüft, ob es existiert und wenn nicht auf 0 geändert
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function check_tool(ByVal tool As Integer) As Integer
        ' Only -1 means "current tool". Indices past the end fall back to 0, which the list always
        ' has after open. Values below -1 are returned unchanged.
        If tool = -1 Then tool = aktuelleswerkzeug
        If tool = -1 Then tool = 0
        If tool > tools.Count - 1 Then tool = 0
        Return tool
    End Function

    ''' <summary>
    ''' Aufgabe: Gibt den Namen des Werkzeuges zurück
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function get_name(ByVal tool As Integer) As String
        tool = check_tool(tool)
        Return tools(tool).name
    End Function

    ''' <summary>
    ''' Aufgabe: Gibt den Wert eines Werkzeuges als String anstelle einer Zahl zurück
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function get_str(ByVal eigenschaft As te, ByVal tool As Integer, ByVal append_unit As Boolean) As String
        tool = check_tool(tool)
        With tools(tool)
            Select Case eigenschaft
                Case te.nummer : Return .nummer
                Case te.name : Return .name
                Case te.durchmesser : Return s2str(.durchmesser, einheit.länge, "", append_unit, False)
                Case te.zustellung : If gcode.setup.z_ausgeben AndAlso Not gcode.setup.z_hoch_runter Then Return s2str(.zustellung, einheit.länge, "", append_unit, False) Else Return "--"
                Case te.lvorschub : Return s2str(.lvorschub, einheit.vorschub, "", append_unit, False)
                Case te.zvorschub : Return s2str(.zvorschub, einheit.vorschub, "", append_unit, False)
                Case te.drehzahl : Return s2str(.drehzahl, einheit.rpm, "", append_unit, False)
                Case te.eintauchwinkel : If gcode.setup.z_ausgeben AndAlso Not gcode.setup.z_hoch_runter Then Return s2str(.eintauchwinkel, einheit.grad, "", append_unit, False) Else Return "--"
                Case te.spitzenwinkel : Return s2str(.spitzenwinkel, einheit.grad, "", append_unit, False)
                Case te.räumzustellung : Return s2str(.räumzustellung, einheit.prozent, "", append_unit, False)
                Case te.floop : Return s2str(.floop, einheit.prozent, "", append_unit, False)
                Case Else : Return ""
            End Select
        End With
    End Function

    ''' <summary>
    ''' Aufgabe: Gibt den Wert eines Werkzeuges zurück
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function g(ByVal eigenschaft As te, ByVal tool As Integer) As Single
        tool = check_tool(tool)
        With tools(tool)
            Select Case eigenschaft
                Case te.nummer : Return .nummer
                Case te.durchmesser : Return .durchmesser
                ' While Z is not written, or only moved up and down, the stored step-down and
                ' plunge angle are bypassed. get_str shows "--" for the same two values.
                Case te.zustellung : If gcode.setup.z_ausgeben AndAlso Not gcode.setup.z_hoch_runter Then Return .zustellung Else Return 10000
                Case te.lvorschub : Return .lvorschub
                Case te.zvorschub : Return .zvorschub
                Case te.drehzahl : Return .drehzahl
                Case te.eintauchwinkel : If gcode.setup.z_ausgeben AndAlso Not gcode.setup.z_hoch_runter Then Return .eintauchwinkel Else Return 90
                Case te.spitzenwinkel : Return .spitzenwinkel
                Case te.räumzustellung : Return .räumzustellung
                Case te.radius : Return .durchmesser / 2
                Case te.floop : Return .floop
                Case Else : Return Nothing
            End Select
        End With
    End Function

    ''' <summary>
    ''' Aufgabe: Setzt den Wert des aktuellen Werkzeuges aus dem String 'wert'
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub set_from_str(ByVal eigenschaft As te, ByVal wert As String)
        Select Case eigenschaft
            ' Always acts on the current tool. The name is stored as given, with no range check.
            Case te.name : tools(aktuelleswerkzeug).name = wert

            Case te.nummer : s(eigenschaft, str2s(wert, einheit.festkommazahl, 0), -1)
            Case te.zustellung : s(eigenschaft, str2s(wert, einheit.länge, 0), -1)
            Case te.lvorschub : s(eigenschaft, str2s(wert, einheit.vorschub, 0), -1)
            Case te.zvorschub : s(eigenschaft, str2s(wert, einheit.vorschub, 0), -1)
            Case te.drehzahl : s(eigenschaft, str2s(wert, einheit.rpm, 0), -1)
            Case te.eintauchwinkel : s(eigenschaft, str2s(wert, einheit.grad, 0), -1)
            Case te.räumzustellung : s(eigenschaft, str2s(wert, einheit.prozent, 0), -1)
            Case te.durchmesser : s(eigenschaft, str2s(wert, einheit.länge, 0), -1)
            Case te.spitzenwinkel : s(eigenschaft, str2s(wert, einheit.grad, 0), -1)
            Case te.floop : s(eigenschaft, str2s(wert, einheit.prozent, 0), -1)
        End Select
    End Sub

    ''' <summary>
    ''' Aufgabe: Setzt den Wert eines Werkzeuges
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Sub s(ByVal eigenschaft As te, ByVal wert As Single, Optional ByVal tool As Integer = -1)
        tool = check_tool(tool)
        With tools(tool)
            Select Case eigenschaft
                ' Every value is clamped to the min/max from einstellungen. floop is kept within
                ' 0..100. Changes to diameter, floop and räumzustellung recalculate the shapes
                ' that use this tool; the other values do not.
                Case te.nummer : .nummer = zahl_positiv(wert, einstellungen.t_nummer_min, einstellungen.t_nummer_max)
                Case te.durchmesser : .durchmesser = zahl_positiv(wert, einstellungen.t_durchmesser_min, einstellungen.t_durchmesser_max) : fräsobjekte.neuberechnen(True, True, True, False, tool)
                Case te.spitzenwinkel : .spitzenwinkel = zahl_positiv(wert, einstellungen.t_spitzenwinkel_min, einstellungen.t_spitzenwinkel_max)
                Case te.zustellung : .zustellung = zahl_positiv(wert, einstellungen.t_zustellung_min, einstellungen.t_zustellung_max)
                Case te.lvorschub : .lvorschub = zahl_positiv(wert, einstellungen.t_lvorschub_min, einstellungen.t_lvorschub_max)
                Case te.zvorschub : .zvorschub = zahl_positiv(wert, einstellungen.t_zvorschub_min, einstellungen.t_zvorschub_max)
                Case te.drehzahl : .drehzahl = zahl_positiv(wert, einstellungen.t_drehzahl_min, einstellungen.t_drehzahl_max)
                Case te.eintauchwinkel : .eintauchwinkel = zahl_positiv(wert, einstellungen.t_eintauchwinkel_min, einstellungen.t_eintauchwinkel_max)
                Case te.räumzustellung : .räumzustellung = zahl_positiv(wert, einstellungen.t_räumzustellung_min, einstellungen.t_räumzustellung_max) : fräsobjekte.neuberechnen(False, False, True, False, tool)
                Case te.floop : .floop = zahl_positiv(wert, 0, 100) : fräsobjekte.neuberechnen(True, True, True, False, tool)
                Case Else
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Aufgabe: Gibt die Distanz zurück, die abgefahren werden muss um 'höhendifferenz' zu verlieren
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function eintauchstrecke(ByVal höhendifferenz As Single, ByVal tool As Integer) As Single
        ' Horizontal travel = tan(90° - plunge angle) * drop. Example: 45° and a 2 mm drop give 2
        ' mm. With the forced 90° from g the travel is 0, a straight plunge.
        Return abs(tan(90 - g(te.eintauchwinkel, tool)) * höhendifferenz)
    End Function

    ''' <summary>
    ''' Aufgabe: Gibt den Wirbeldurchschmesser zurück
    ''' </summary>
    ''' <remarks>end</remarks>
    Public Function wirbeldurchmesser(ByVal tool As Integer) As Single
        ' Any positive floop gives half the tool diameter. Zero floop gives 0.
        If g(te.floop, tool) > 0 Then Return g(te.durchmesser, tool) / 2
        Return 0
    End Function

    ''' <summary>
    ''' Newer callers (tool list window, thread list) reach the same list by guid instead of index.
    ''' </summary>
    Public ReadOnly Property items As List(Of c_toolitem)
        Get
            Return tools
        End Get
    End Property

    ''' <summary>
    ''' The guid of the current tool; setting it selects that tool.
    ''' </summary>
    Public Property tool As String
        Get
            Return tools(check_tool(aktuelleswerkzeug)).guid
        End Get
        Set(value As String)
            auswählen(check_tool(guid2index(value)))
        End Set
    End Property

    Public Sub init_tool_list()
        If tools.Count = 0 Then create_first_tool()
        auswählen(0)
    End Sub

    Public Sub select_index(ByVal index As Integer)
        auswählen(check_tool(index))
    End Sub

    ''' <summary>
    ''' Replaces the whole list by the file's tools.
    ''' </summary>
    Public Sub replace(ByVal dateiname As String)
        open(dateiname)
    End Sub

    Public Function guid2index(ByVal guid As String) As Integer
        ' An empty or unknown guid means the current tool.
        For i As Integer = 0 To tools.Count - 1
            If tools(i).guid = guid Then Return i
        Next
        Return check_tool(-1)
    End Function

    Public Function index2guid(ByVal index As Integer) As String
        If index < 0 OrElse index > tools.Count - 1 Then Return ""
        Return tools(index).guid
    End Function

    Public Function exists(ByVal guid As String) As Boolean
        For Each t As c_toolitem In tools
            If t.guid = guid Then Return True
        Next
        Return False
    End Function

    Public Sub delete(ByVal guid As String)
        ' The last tool stays, so the list always has a current tool.
        If tools.Count < 2 Then Exit Sub
        delete(guid2index(guid))
    End Sub

    Public Function g(ByVal eigenschaft As e_tp, ByVal guid As String) As Double
        Return get_value(tools(guid2index(guid)), eigenschaft)
    End Function

    Public Function to_str(ByVal eigenschaft As e_tp, ByVal index As Integer, ByVal append_unit As Boolean) As String
        Return to_str(eigenschaft, index2guid(index), append_unit)
    End Function

    Public Function to_str(ByVal eigenschaft As e_tp, ByVal guid As String, ByVal append_unit As Boolean) As String
        Dim t As c_toolitem = tools(guid2index(guid))
        Select Case eigenschaft
            Case e_tp.guid : Return t.guid
            Case e_tp.name : Return t.name
            Case Else : Return s2str(get_value(t, eigenschaft), tp(eigenschaft).unit, "", append_unit, False)
        End Select
    End Function

    ''' <summary>
    ''' Sets a value of the current tool from the text typed in the tool list, held to the
    ''' property's range (modul_tools.tp).
    ''' </summary>
    Public Sub from_str(ByVal eigenschaft As e_tp, ByVal wert As String)
        Dim t As c_toolitem = tools(check_tool(-1))
        If eigenschaft = e_tp.guid Then Exit Sub
        If eigenschaft = e_tp.name Then t.name = wert : Exit Sub
        Dim v As Double = str2s(wert, tp(eigenschaft).unit, tp(eigenschaft).standard)
        If v < tp(eigenschaft).min Then v = tp(eigenschaft).min
        If v > tp(eigenschaft).max Then v = tp(eigenschaft).max
        Select Case eigenschaft
            Case e_tp.number : t.nummer = v
            Case e_tp.diameter : t.durchmesser = v
            Case e_tp.tip_angle : t.spitzenwinkel = v
            Case e_tp.edge_radius : t.edge_radius = v
            Case e_tp.depth_per_pass : t.zustellung = v
            Case e_tp.plunge_angle : t.eintauchwinkel = v
            Case e_tp.feedrate : t.lvorschub = v
            Case e_tp.plunge_feedrate : t.zvorschub = v
            Case e_tp.rpm : t.drehzahl = v
            Case e_tp.stepover : t.räumzustellung = v
            Case e_tp.loop_stepover : t.floop = v
            Case e_tp.loop_width : t.loop_width = v
            Case e_tp.loop_oscillation : t.loop_oscillation = v
        End Select
        ' Diameter, stepover and loops change the paths made with this tool.
        fräsobjekte.neuberechnen(True, True, True, False, check_tool(-1))
    End Sub

    Private Function get_value(ByVal t As c_toolitem, ByVal eigenschaft As e_tp) As Double
        Select Case eigenschaft
            Case e_tp.number : Return t.nummer
            Case e_tp.diameter : Return t.durchmesser
            Case e_tp.tip_angle : Return t.spitzenwinkel
            Case e_tp.edge_radius : Return t.edge_radius
            Case e_tp.depth_per_pass : Return t.zustellung
            Case e_tp.plunge_angle : Return t.eintauchwinkel
            Case e_tp.feedrate : Return t.lvorschub
            Case e_tp.plunge_feedrate : Return t.zvorschub
            Case e_tp.rpm : Return t.drehzahl
            Case e_tp.stepover : Return t.räumzustellung
            Case e_tp.loop_stepover : Return t.floop
            Case e_tp.loop_width : Return t.loop_width
            Case e_tp.loop_oscillation : Return t.loop_oscillation
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' Sorts by up to four properties, the first deciding first; the items keep their tools.
    ''' </summary>
    Public Sub sort(ByVal e1 As e_tp, ByVal e2 As e_tp, ByVal e3 As e_tp, ByVal e4 As e_tp)
        Dim reihenfolge() As e_tp = {e1, e2, e3, e4}
        prepare_sort()
        tools.Sort(Function(x As c_toolitem, y As c_toolitem)
                       For Each e As e_tp In reihenfolge
                           Dim c As Integer
                           If e = e_tp.name Then
                               c = String.Compare(x.name, y.name)
                           Else
                               c = get_value(x, e).CompareTo(get_value(y, e))
                           End If
                           If c <> 0 Then Return c
                       Next
                       Return 0
                   End Function)
        nacharbeit_sort()
    End Sub

End Class
