Public Class dialog_werkzeugersetzen

    ''' <summary>
    ''' Tool set loaded from the chosen file; it grows as unmatched tools are appended and becomes
    ''' the active tool set in fertigstellen.
    ''' </summary>
    Public temptools As class_tools

    ''' <summary>
    ''' Used tools of the current set that have no counterpart in temptools yet; the dialog stays
    ''' open until this list is empty.
    ''' </summary>
    Public sl As New List(Of sle)

    Private Sub dialog_werkzeugersetzen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ct_hilfe.document = sprache.translate("hw_werkzeugersetzen_text", Nothing, True, True)

    End Sub


    Public Sub werkzeuglisteladen(ByVal dateiname As String)


        temptools = New class_tools
        temptools.open(dateiname)

        Dim tool As tool_item_class

        ' lst_zu mirrors temptools.tools in the same order, so a row index here is also a tool
        ' index in temptools, which lst_zu_Click relies on.
        lst_zu.Items.Clear()

        For Each tool In temptools.tools
            lst_zu.Items.Add(tool.name)
        Next

        '###Tabellen-Reset
        sl.Clear()
        Dim i As Integer

        For i = 0 To tools.count() - 1
            ' Only used tools are mapped; entries of unused tools in übersetzungstabelle are not
            ' touched here.
            If tools.is_used(i, False) = True Then
                übersetzungstabelle(i) = temptools.exists(tools.tools(i))

                ' A negative result from exists is treated as no match, so the tool is queued for
                ' the user to resolve.
                If übersetzungstabelle(i) < 0 Then
                    Dim s As sle
                    s.nummer = i
                    s.name = tools.get_name(i) & " (" & tools.get_str(enumerationen.te.durchmesser, i, True) & ")"
                    sl.Add(s)
                End If
            End If
        Next

        ' The dialog is shown modally only when something is unresolved; otherwise the new tool
        ' set is applied at once.
        If sl.Count > 0 Then
            update_liste()
            Me.ShowDialog()
        Else
            fertigstellen()
        End If


    End Sub

    Public Sub update_liste()

        lst_von.Items.Clear()

        Dim s As sle
        For Each s In sl
            lst_von.Items.Add(s.name)
        Next

        ' Selecting row 0 requires sl to be non-empty, which every caller checks first.
        lst_von.SelectedIndex = 0
    End Sub

    Private Sub fertigstellen()

        tools = temptools

        Dim item As class_items
        For Each item In fräsobjekte.items
            ' Each item's tool number is rewritten from its old index to its new one, so this must
            ' run only after every used tool has been mapped.
            item.werkzeug = übersetzungstabelle(item.werkzeug)
            item.neuberechnen(True, True, True)
        Next

        dialog_werkzeugliste.anzeige.Refresh()
        modul_paint_funktionen.neuzeichnen()

    End Sub

    Private Sub btn_hinzufügen_Click(sender As Object, e As EventArgs) Handles nrm_hinzufügen.Click

        'Alt - Neu
        Dim index As Integer = lst_von.SelectedIndex
        If index < 0 Then Exit Sub

        übersetzungstabelle(sl(index).nummer) = temptools.count()

        ' The mapping above used the count before this append, so the copied tool lands at exactly
        ' that index, e.g. index 5 when temptools held 5 tools.
        temptools.tools.Add(tools.tools(sl(index).nummer))

        lst_zu.Items.Add(sl(index).name)

        sl.RemoveAt(index)
        ' When the last unmatched tool is resolved, the new set is applied and the dialog closes.
        If sl.Count = 0 Then
            fertigstellen()
            Me.Close()
        Else
            update_liste()
        End If

    End Sub


    Private Sub lst_zu_Click(sender As Object, e As EventArgs) Handles lst_zu.Click

        'Alt - Neu
        Dim Index As Integer = lst_von.SelectedIndex
        ' The clicked row of lst_zu equals the tool's index in temptools, so it is stored directly
        ' as the new tool number.
        Dim index2 As Integer = lst_zu.SelectedIndex

        If Index < 0 Then Exit Sub
        If index2 < 0 Then Exit Sub

        übersetzungstabelle(sl(Index).nummer) = index2


        sl.RemoveAt(Index)
        If sl.Count = 0 Then
            fertigstellen()
            Me.Close()
        Else
            update_liste()
        End If

    End Sub

    Public Structure sle
        Dim nummer As Integer
        Dim name As String
    End Structure
End Class
