''' <summary>
''' Lets the user pick a diameter and tolerance, then turns matching full circles into drilling
''' objects. On load, the diameter box is filled from a stored value. OK, by button or Enter, runs
''' autobohrungen and then closes. autobohrungen scans every ellipse in dxf.ellipsen and adds a
''' drilling for each full circle whose diameter lies in the band and where none exists yet. It then
''' redraws.
''' </summary>
Public Class dialog_bohrungen

    Private Sub dialog_bohrungen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ud_dia.value = tools.g(te.durchmesser, -1)
    End Sub

    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then ok()
        If e.KeyCode = Keys.Escape Then abbrechen()
    End Sub

    Private Sub buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click, btn_abbrechen.Click
        Select Case sender.name.ToString.ToLower
            Case "btn_ok"
                ok()
            Case "btn_abbrechen"
                abbrechen()
        End Select
    End Sub

    Private Sub ok()
        autobohrungen()
        Me.Close()
    End Sub

    Private Sub abbrechen()
        Me.Close()
    End Sub

    Public Sub autobohrungen()
        Dim min, max As Single
        ' The extra 0.001 on each side keeps diameters on the exact limits inside the band despite
        ' Single rounding; e.g. dia 5, minus 0.1, plus 0.2 gives min 4.899 and max 5.201.
        min = ud_dia.value - ud_minus.value - 0.001
        max = ud_dia.value + ud_plus.value + 0.001
        For Each c As class_ellipse In dxf.ellipsen
            ' The existing-drilling check keeps repeated runs from adding a second drilling at the
            ' same centre.
            If c.vollkreis AndAlso c.d >= min AndAlso c.d <= max AndAlso Not fräsobjekte.is_bohrung_vorhanden(c.p, tools.g(te.durchmesser, -1)) Then
                tk.add(c.p, True)
                fräsobjekte.new_fräsobjekt(kt.bohrung, 0.0!)
            End If
        Next
        ' The redraw happens once, after all circles are handled.
        neuzeichnen()
    End Sub

End Class
