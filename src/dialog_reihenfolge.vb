''' <summary>
''' Dialog for choosing an ordering mode from five buttons and for resetting the order value of
''' every milling object. Each mode button's click parses the mode from the button's own name into
''' the shared modus field, then update_buttons passes that mode to all five buttons' upd. Closing,
''' whether by Enter, Escape or OK, clears am_blockieren and switches the work mode back to
''' selektieren.
''' </summary>
Public Class dialog_reihenfolge
    Public modus As enumerationen.reihenfolge = enumerationen.reihenfolge.von_start
    Public referenzreihenfolge As Integer ' ist nur temporär und wird während der Bearbeitung als Referenzübergabe benutzt

    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then close()
        If e.KeyCode = Keys.Escape Then close()
    End Sub

    Private Sub dialog_reihenfolge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        am_blockieren = False
        arbeitsmodusstarten(am.selektieren, False)
    End Sub

    Private Sub dialog_reihenfolge_Load(sender As Object, e As EventArgs) Handles Me.Load
        modus = enumerationen.reihenfolge.von_start
        update_buttons()
    End Sub

    Private Sub buttons_Click(sender As Object, e As EventArgs) Handles btn_von_ende.Click, btn_von_start.Click, btn_automatik.Click, btn_an_start.Click, btn_an_ende.Click
        ' The button name after its first four characters must match an enum member name, e.g.
        ' btn_von_ende gives von_ende; otherwise Enum.Parse throws.
        modus = System.Enum.Parse(GetType(enumerationen.reihenfolge), sender.name.ToString.Substring(4))
        update_buttons()
    End Sub

    Sub update_buttons()
        btn_an_ende.upd(modus)
        btn_an_start.upd(modus)
        btn_von_ende.upd(modus)
        btn_von_start.upd(modus)
        btn_automatik.upd(modus)
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        arbeitsmodusstarten(am.selektieren, False)
        Me.close()
    End Sub

    Private Sub btn_reset_Click(sender As Object, e As EventArgs) Handles nrm_zurücksetzen.Click
        For Each sk In fräsobjekte.items
            ' Every object gets the same value, 100000000, before the view is redrawn.
            sk.reihenfolge = 100000000
        Next
        neuzeichnen()
    End Sub


End Class
