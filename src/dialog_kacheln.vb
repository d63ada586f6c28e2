''' <summary>
''' Drives a tiling step on modul_mainwindow.transform. Each change in the four up-down controls
''' sends the tile counts and spacings through set_kacheln. Enter or OK calls fertigstellen, and
''' Escape or Cancel calls transform.abbrechen. Both paths then close the form and call unblock.
''' </summary>
Public Class dialog_kacheln
    Dim schließen As Boolean = False
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then ok()
        If e.KeyCode = Keys.Escape Then abbrechen()
    End Sub

	Private Sub uds_Changed(ByVal info As Object) Handles ud_abstand_y.indexchanged, ud_anzahl_y.indexchanged, ud_abstand_x.indexchanged, ud_anzahl_x.indexchanged
		' Once ok or abbrechen has set this flag, any change events raised while the form closes
		' stop here and cannot re-apply tiling after it was finished or cancelled.
		If schließen Then Exit Sub
		' CInt rounds the counts to whole numbers, half to even, so 2.5 becomes 2. The spacings
		' are passed on unrounded.
		modul_mainwindow.transform.set_kacheln(CInt(ud_anzahl_x.value), CInt(ud_anzahl_y.value), ud_abstand_x.value, ud_abstand_y.value)

	End Sub
    Private Sub buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abbrechen.Click, btn_ok.Click
        ' The name is lowercased before matching, so the case of the button names does not matter.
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
        Me.Close()
        unblock()
    End Sub
    Public Sub abbrechen()
        schließen = True
        modul_mainwindow.transform.abbrechen()
        Me.Close()
        unblock()
    End Sub
    Private Sub dialog_kacheln_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing the flag lets a reopened dialog push changes again.
        schließen = False
    End Sub
End Class
