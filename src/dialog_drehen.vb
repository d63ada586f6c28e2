''' <summary>
''' Rotation dialog that drives transform live. Each change of the angle box writes the negated
''' angle to transform.winkel. OK applies the final value and calls fertigstellen, while cancel
''' calls abbrechen. Both paths close the form and call unblock.
''' </summary>
Public Class dialog_drehen
    ''' <summary>
    ''' Set before closing, so indexchanged events raised while the form shuts down cannot overwrite
    ''' the angle after the transform is finished or aborted.
    ''' </summary>
    Private schließen As Boolean = False

    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then ok()
        If e.KeyCode = Keys.Escape Then abbrechen()
    End Sub

    Private Sub uds_Changed(ByVal info As Object) Handles ud_drehwinkel.indexchanged
        If Me.schließen Then Exit Sub
        ' The sign is inverted: entering 30 sets winkel to -30.
        transform.winkel = -ud_drehwinkel.value
    End Sub

    Private Sub buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click, btn_abbrechen.Click
        Select Case sender.name.ToString.ToLower
            Case "btn_ok"
                ok()
            Case "btn_abbrechen"
                abbrechen()
        End Select
    End Sub

    Public Sub ok()
        Me.schließen = True
        ' The box's text is read into the value before it is applied.
        ud_drehwinkel.read_textbox()
        transform.winkel = -ud_drehwinkel.value
        transform.fertigstellen()
        Me.Close()
        unblock()
    End Sub

    Public Sub abbrechen()
        Me.schließen = True
        transform.abbrechen()
        Me.Close()
        unblock()
    End Sub

    Private Sub dialog_drehen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on each load, so a form shown again reacts to angle changes.
        Me.schließen = False
    End Sub
End Class
