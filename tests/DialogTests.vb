''' <summary>
''' Dialogs whose values change the model, reached as the main window reaches them: through the
''' program's default form instances (My.Forms.dialog_grid …), which the main window's menu
''' handlers open.
''' </summary>
Public Class DialogTests

    Public Sub New()
        ' No main window is shown here, so the dialogs' redraw requests are left out.
        scr.suppress_paint = True
    End Sub

    <Fact>
    Public Sub Rasterdialog_setzt_das_Fangraster()
        Dim dlg As dialog_grid = CType(standardinstanz("dialog_grid"), dialog_grid)
        dlg.ud_raster_x.value = 5
        dlg.ud_raster_y.value = 2.5
        ' OK (or Enter) applies the fields to scr.raster, which the point collector snaps to.
        dlg.ok()
        Assert.Equal(5.0, CDbl(scr.raster.x), 4)
        Assert.Equal(2.5, CDbl(scr.raster.y), 4)
    End Sub

    <Fact>
    Public Sub Arbeitsbereichsdialog_setzt_das_Rohmaterial()
        Dim dlg As dialog_workarea = CType(standardinstanz("dialog_workarea"), dialog_workarea)
        dlg.ud_material_x.value = 300
        dlg.ud_material_y.value = 200
        dlg.ok()
        Assert.Equal(300.0, CDbl(scr.rohmaterial.x), 4)
        Assert.Equal(200.0, CDbl(scr.rohmaterial.y), 4)
    End Sub

    <Fact>
    Public Sub Transformwerte_stehen_im_Dialog_des_Hauptfensters()
        m_dialog_transforms.set_transformvalues(3, 4, 30, 150, 2, 5)
        Dim dlg As dialog_transforms = CType(standardinstanz("dialog_transforms"), dialog_transforms)
        Assert.Equal(3.0, dlg.ud_transform_x.value, 6)
        Assert.Equal(4.0, dlg.ud_transform_y.value, 6)
        Assert.Equal(30.0, dlg.ud_transform_angle.value, 6)
        Assert.Equal(150.0, dlg.ud_transform_scale.value, 6)
        Assert.Equal(2.0, dlg.ud_transform_copy_x.value, 6)
        Assert.Equal(5.0, dlg.ud_transform_copy_y.value, 6)

        ' -1 keeps the copy counts; offset, angle and scale are always written.
        m_dialog_transforms.set_transformvalues(0, 0, 0, 100)
        Assert.Equal(0.0, dlg.ud_transform_x.value, 6)
        Assert.Equal(100.0, dlg.ud_transform_scale.value, 6)
        Assert.Equal(2.0, dlg.ud_transform_copy_x.value, 6)
        Assert.Equal(5.0, dlg.ud_transform_copy_y.value, 6)
    End Sub

    <Fact>
    Public Sub Werkzeugliste_findet_Werkzeuge_ueber_die_Guid_und_sortiert()
        Dim liste As New class_tools
        Dim a As New c_toolitem
        a.name = "A" : a.durchmesser = 6
        Dim b As c_toolitem = a.add()
        b.name = "B" : b.durchmesser = 2
        liste.items.Add(a)
        liste.items.Add(b)

        Assert.NotEqual(a.guid, b.guid)
        Assert.Equal(1, liste.guid2index(b.guid))
        Assert.Equal(a.guid, liste.index2guid(0))
        Assert.True(liste.exists(b.guid))
        Assert.Equal("B", liste.to_str(e_tp.name, b.guid, False))
        Assert.Equal(2.0, liste.g(e_tp.diameter, b.guid), 6)

        liste.sort(e_tp.diameter, e_tp.name, e_tp.number, e_tp.number)
        Assert.Equal(b.guid, liste.index2guid(0))
        Assert.Equal(a.guid, liste.index2guid(1))
    End Sub

End Class
