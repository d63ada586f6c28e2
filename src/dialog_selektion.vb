''' <summary>
''' Dialog that resolves an ambiguous pick by choosing one entry of
''' fräsobjekte.mehrdeutigkeitsliste. Loading lists those objects' names, and each selection change
''' marks the chosen object and its islands as temporary and redraws as a preview. ok maps the list
''' index back to an object index in auswahl, or -1 when nothing is selected, and closing clears all
''' temporary marks.
''' </summary>
Public Class dialog_selektion
    Public auswahl As Integer

    Private Sub selektionsliste_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles selektionsliste.SelectedIndexChanged
        Dim currentobject As Integer = fräsobjekte.mehrdeutigkeitsliste(selektionsliste.SelectedIndex)

        fräsobjekte.untemporary_all()
        fräsobjekte.items(currentobject).temporary = True
        For i = 0 To fräsobjekte.items(currentobject).inseln.Count - 1
            ' inseln holds indices into fräsobjekte.items, so each island is highlighted along
            ' with its parent object.
            fräsobjekte.items(fräsobjekte.items(currentobject).inseln(i)).temporary = True
        Next
        neuzeichnen()
    End Sub

    Private Sub selektionsliste_DoubleClick(sender As Object, e As EventArgs) Handles selektionsliste.DoubleClick
        ok()

    End Sub

    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then Call ok()
        ' Escape also goes through ok, so the current selection is still returned.
        If e.KeyCode = Keys.Escape Then Call ok()
    End Sub

    Sub ok()
        If selektionsliste.SelectedItem IsNot Nothing Then
            auswahl = fräsobjekte.mehrdeutigkeitsliste(selektionsliste.SelectedIndex)
        Else
            auswahl = -1
        End If

        close()
    End Sub

    Private Sub selektionsdialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        fräsobjekte.untemporary_all()
    End Sub

    Private Sub selektionsdialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        updating = True

        selektionsliste.Items.Clear()
        For Each i In fräsobjekte.mehrdeutigkeitsliste
            selektionsliste.Items.Add(fräsobjekte.items(i).name)
        Next
        ' Selecting the first entry fires the preview immediately.
        selektionsliste.SelectedIndex = 0

        updating = False
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ok()
    End Sub
End Class
