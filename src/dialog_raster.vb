''' <summary>
''' Edits the grid spacing held in scr.raster. On load, the current x and y values are copied into
''' two up-downs. Each change rebuilds scr.raster through punkt_create and redraws, so the grid
''' updates live. Escape only closes, so any change already applied stays.
''' </summary>
Public Class dialog_grid
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub dialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ud_raster_x.value = scr.raster.x
        ud_raster_y.value = scr.raster.y
    End Sub

    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then ok()
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ok()
    End Sub
    Private Sub udc(ByVal info As Object) Handles ud_raster_x.indexchanged, ud_raster_y.indexchanged
        aktualisieren()
    End Sub
    Public Sub aktualisieren()
        scr.raster = punkt_create(ud_raster_x.value, ud_raster_y.value, 0, 0)
        neuzeichnen()
    End Sub
    Public Sub ok()
        ' Applies the current values once more before closing, even if no change event fired.
        aktualisieren()
        Me.Close()
    End Sub
End Class
