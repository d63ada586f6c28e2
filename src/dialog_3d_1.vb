''' <summary>
''' Shows a rendered preview of the loaded stl model on the main window's display and lets the user
''' rotate, mirror, rescale it proportionally and choose a work area. The abbrechen flag, set again
''' by init_me, decides how closing ends: leaving by any route other than nrm_weiter returns to DXF
''' mode, while nrm_weiter applies the chosen scale and starts STL_FREI mode.
''' </summary>
Public Class dialog_3d_preview

    ''' <summary>
    ''' Stays True while closing means cancel; only nrm_weiter clears it before calling Close.
    ''' </summary>
    Dim abbrechen As Boolean = True

    Private Sub dialog_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If abbrechen Then modus_start(progmode.DXF)
    End Sub

    Private Sub dialog_3d_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Selects the first work area before the first preview is rendered.
        lst_arbeitsbereich.set_index(0)
        create_preview()

    End Sub

    ''' <summary>
    ''' Each start of the preview mode begins a new preparation, which closing cancels.
    ''' </summary>
    Public Sub init_me()
        abbrechen = True
    End Sub

    ''' <summary>
    ''' Shows the model again, e.g. when the parameters dialog steps back.
    ''' </summary>
    Public Sub init_preview()
        init_me()
        create_preview()
    End Sub

    Sub create_preview()

        Dim alt As System.Drawing.Image = stl.vorschau
        ' The preview takes 80% of the display size, e.g. a 1000 x 500 display gives an 800 x 400
        ' image.
        stl.vorschau = stl.preview_bmp(mainwindow.Anzeige.Width * 0.8, mainwindow.Anzeige.Height * 0.8)
        mainwindow.Anzeige.BackgroundImage = stl.vorschau
        ' The old image is disposed only after the display holds the new one, and never when it is
        ' the same object.
        If alt IsNot Nothing AndAlso alt IsNot stl.vorschau Then alt.Dispose()

        ud_stl_scale_x.value = stl.size.x
        ud_stl_scale_y.value = stl.size.y
        ud_stl_scale_z.value = stl.size.z

    End Sub

    Private Sub ud_skalierung_valuechanged(ByVal info As Object) Handles ud_stl_scale_x.indexchanged, ud_stl_scale_y.indexchanged, ud_stl_scale_z.indexchanged

        Dim faktor As Single
        ' The changed axis sets one ratio for all three, e.g. size x 10 entered as 20 gives 2, so
        ' a y size of 5 shows 10.
        Select Case info.name
            Case "ud_stl_scale_x" : faktor = ud_stl_scale_x.value / stl.size.x
            Case "ud_stl_scale_y" : faktor = ud_stl_scale_y.value / stl.size.y
            Case "ud_stl_scale_z" : faktor = ud_stl_scale_z.value / stl.size.z
        End Select

        ud_stl_scale_x.value = stl.size.x * faktor
        ud_stl_scale_y.value = stl.size.y * faktor
        ud_stl_scale_z.value = stl.size.z * faktor

    End Sub

    Private Sub buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_stl_mirror_y.Click, btn_stl_mirror_x.Click, btn_stl_drehen.Click, btn_stl_links.Click, btn_stl_rechts.Click, btn_stl_vor.Click, btn_stl_zurück.Click

        Select Case sender.name
            Case "btn_stl_drehen" : stl.rotate(0, 0, 90)
            Case "btn_stl_links" : stl.rotate(0, -90, 0)
            Case "btn_stl_rechts" : stl.rotate(0, 90, 0)
            Case "btn_stl_vor" : stl.rotate(90, 0, 0)
            Case "btn_stl_zurück" : stl.rotate(-90, 0, 0)
            Case "btn_stl_mirror_x" : stl.scale(-1, 1, 1)
            Case "btn_stl_mirror_y" : stl.scale(1, -1, 1)
        End Select

        ' Re-renders and refreshes the spinners after each rotation or mirroring.
        Call create_preview()

    End Sub

    Private Sub nrm_weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nrm_weiter.Click

        abbrechen = False

        ' Reading x alone suffices because all three spinners keep the same ratio.
        Dim faktor As Single = ud_stl_scale_x.value / stl.size.x
        If faktor <> 1 Then stl.scale(faktor, faktor, faktor)

        Me.Close()
        modus_start(progmode.STL_FREI)

    End Sub

    Private Sub llst_arbeitsbereich_SelectedIndexChanged(ByVal info As Object) Handles lst_arbeitsbereich.indexchanged

        ' Re-renders with the same disposal steps as create_preview but leaves the size spinners
        ' untouched.
        stl.arbeitsbereich = info.index
        Dim alt As System.Drawing.Image = stl.vorschau
        stl.vorschau = stl.preview_bmp(mainwindow.Anzeige.Width * 0.8, mainwindow.Anzeige.Height * 0.8)
        mainwindow.Anzeige.BackgroundImage = stl.vorschau
        If alt IsNot Nothing AndAlso alt IsNot stl.vorschau Then alt.Dispose()

    End Sub
End Class
