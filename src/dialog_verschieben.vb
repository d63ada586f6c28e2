''' <summary>
''' Lets the user shift the main window's transform live, committing or discarding the shift on
''' close. Each up-down change sends the full x/y pair to the transform. OK (button or Enter)
''' finishes it and Cancel (button or Escape) aborts it; both then close and unblock the work mode.
''' </summary>
Public Class dialog_verschieben
    ''' <summary>
    ''' Once set, later up-down events send no offsets to a finished or cancelled transform.
    ''' </summary>
    Dim schließen As Boolean = False


    Private Sub dialog_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            ok()
        End If

        If e.KeyCode = Keys.Escape Then
            abbrechen()
        End If
    End Sub

    Private Sub udc(ByVal info As Object) Handles ud_x.indexchanged, ud_y.indexchanged
        If schließen Then Exit Sub

        modul_mainwindow.transform.set_verschiebung(ud_x.value, ud_y.value)
    End Sub
    Private Sub buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abbrechen.Click, btn_ok.Click
        ' Matched by lower-cased control name, so renaming a button silently breaks this.
        Select Case sender.name.ToString.ToLower
            Case "btn_ok"
                ok()
            Case "btn_abbrechen"
                abbrechen()
        End Select
    End Sub

    Public Sub ok()
        schließen = True

        modul_mainwindow.transform.fertigstellen()

        Close()
        Arbeitsmodusmodul.unblock()
    End Sub
    Public Sub abbrechen()
        schließen = True

        modul_mainwindow.transform.abbrechen()

        Close()
        Arbeitsmodusmodul.unblock()
    End Sub

    Private Sub dialog_verschieben_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reset here so a reopened instance sends offsets again.
        schließen = False
    End Sub
End Class
