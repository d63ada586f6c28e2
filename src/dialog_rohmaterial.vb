''' <summary>
''' Dialog for editing the raw material size. It loads the x and y of scr.rohmaterial into two
''' up-down controls; each change rebuilds scr.rohmaterial and redraws, so edits show at once.
''' </summary>
Public Class dialog_workarea

    Private Sub dialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ud_material_x.value = scr.rohmaterial.x
        ud_material_y.value = scr.rohmaterial.y

    End Sub

    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then Call ok()
        ' Escape skips ok, yet changes already made through aktualisieren stay applied.
        If e.KeyCode = Keys.Escape Then Call close()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Call ok()
    End Sub


    Private Sub xy_Changed(info As Object) Handles ud_material_x.indexchanged, ud_material_y.indexchanged

        aktualisieren()
    End Sub

    Sub aktualisieren()
        ' The last two point coordinates are always set to zero.
        scr.rohmaterial = punkt_create(ud_material_x.value, ud_material_y.value, 0, 0)
        neuzeichnen()
    End Sub

    Sub ok()
        aktualisieren()
        close()
    End Sub


End Class
