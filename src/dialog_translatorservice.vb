''' <summary>
''' A dialog for editing one entry's text in the current language, with a reference text from
''' deutsch or englisch beside it and rendered previews of both. start(id) gathers the id and its
''' "_tip" and numbered variants into lst_translationitems, and prepare_translation then loads the
''' editable text and, through show_original, the reference. Whenever aktuelle_id or the language is
''' about to change, or on OK, the edited text is first written back with sprache.change, so
''' switching never discards edits. Typing only restarts a 250 ms timer, so previews refresh once
''' the user pauses.
''' </summary>
Public Class dialog_translatorservice
    ''' <summary>
    ''' basis_id stays at the id given to start, while aktuelle_id follows the selected item; a "me"
    ''' reference jumps back to basis_id.
    ''' </summary>
    Private basis_id$ = "", aktuelle_id$ = ""

    Friend WithEvents t_sprachchange As New Timer

    Private Sub t_sprachchange_tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_sprachchange.Tick
        ' Stopped at once so that each pause in typing causes exactly one refresh.
        t_sprachchange.Stop()
        If IsDisposed Then Exit Sub ' closed (OK) before the refresh was due
        update_previews()
    End Sub

    Private Sub edt_code_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles edt_code.MouseDoubleClick
        ' Edits are stored before start replaces aktuelle_id. Only the first entry counts: "me"
        ' reloads the base entry, any other entry is followed only if deutsch knows it as an id.
        Dim lstKlammern As List(Of String) = sprache.get_klammern(edt_code.SelectedText)
        If lstKlammern.Count > 0 Then

            sprache.change(aktuelle_id, edt_code.Text, True)

            Select Case lstKlammern.Item(0)
                Case "me"
                    start(basis_id)
                Case Else
                    If deutsch.get_index(lstKlammern.Item(0)) > -1 Then
                        start(lstKlammern.Item(0))
                    End If
            End Select

        End If
    End Sub

    Private Sub edt_code_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edt_code.TextChanged
        ' While updating is set, the change schedules no refresh.
        If updating Then Exit Sub
        ' Disabling and re-enabling restarts the countdown; keys typed 100 ms apart keep
        ' postponing the refresh.
        t_sprachchange.Enabled = False
        t_sprachchange.Interval = 250
        t_sprachchange.Enabled = True
    End Sub

    Sub update_previews()
        ct_preview.document = sprache.replace_klammern(edt_code.Text, aktuelle_id)
        ct_preview_en.document = sprache.replace_klammern(edt_code_en.Text, aktuelle_id)

        ' The zoom windows are fed even while hidden, so they are current when shown.
        Calleza.dialog_translatorvorschau1.ct_preview.document = sprache.replace_klammern(edt_code.Text, aktuelle_id)
        Calleza.dialog_translatorvorschau2.ct_preview.document = sprache.replace_klammern(edt_code_en.Text, aktuelle_id)
    End Sub

    Private Sub vorlage_Changed(ByVal info As Object) Handles chk_deutsch.Changed, chk_englisch.Changed
        ' Clearing both and checking the sender makes the two boxes act as a single choice.
        chk_englisch.checked = False
        chk_deutsch.checked = False
        info.checked = True

        show_original()
    End Sub

    Sub show_original()
        ' englisch supplies the reference whenever deutsch is not checked.
        If chk_deutsch.checked Then
            edt_code_en.Text = deutsch.translate(aktuelle_id, Nothing, False, False)
        Else
            edt_code_en.Text = englisch.translate(aktuelle_id, Nothing, False, False)
        End If

        update_previews()
    End Sub

    Sub start(ByVal id As String)
        basis_id = id
        aktuelle_id = id

        lst_translationitems.clear()
        lst_translationitems.add("Text", 0, id)
        If deutsch.get_index(id & "_tip") > -1 Then
            lst_translationitems.add("Tooltip", 0, id & "_tip")
        End If

        ' Numbered items are probed from _0 and stop at the first gap; with id_0 and id_1 but no
        ' id_2, two items are added.
        For i As Integer = 0 To 100
            If deutsch.get_index(id & "_" & i) > -1 Then
                lst_translationitems.add("Item " & i, 0, id & "_" & i)
            Else
                Exit For
            End If
        Next

        lst_translationitems.set_index(0)
        prepare_translation()
    End Sub

    Private Sub lst_translationitems_indexchanged(ByVal info As updown.ud_info) Handles lst_translationitems.indexchanged
        sprache.change(aktuelle_id, edt_code.Text, True)
        aktuelle_id = info.str_tag
        prepare_translation()
    End Sub

    Public Sub prepare_translation()
        edt_code.Text = sprache.translate(aktuelle_id, Nothing, False, False)
        show_original()
    End Sub

    Private Sub btn_copy_en_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_copy.Click
        edt_code.Text = edt_code_en.Text
    End Sub

    ''' <summary>
    ''' The text is saved under the old language before wechseln, then reloaded in the new one.
    ''' </summary>
    Private Sub lst_sprache2_indexchanged(ByVal info As updown.ud_info) Handles lst_sprache2.indexchanged
        sprache.change(aktuelle_id, edt_code.Text, True)
        sprache.wechseln(info)
        prepare_translation()
    End Sub

    Private Sub btn_vorschau_zoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vorschau_zoom.Click
        If Not (Calleza.dialog_translatorvorschau1.Visible) Then
            Calleza.dialog_translatorvorschau1.Show(Me)
        End If
    End Sub

    Private Sub btn_vorschau_en_zoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vorschau_en_zoom.Click
        If Not (Calleza.dialog_translatorvorschau2.Visible) Then
            Calleza.dialog_translatorvorschau2.Show(Me)
        End If
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        sprache.change(aktuelle_id, edt_code.Text, True)
        Calleza.Events.Translation_Events.Translate()
        Me.Close()
    End Sub

    Private Sub btn_abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abbrechen.Click
        Me.Close()
    End Sub
End Class
