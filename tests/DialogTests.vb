''' <summary>
''' Dialogs whose values change the model, reached as the main window reaches them: through the
''' program's default form instances (My.Forms.dialog_grid …), which the main window's menu
''' handlers open.
''' </summary>
Public Class DialogTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test and disposes it afterwards, so
    ''' painting is switched off before each test here and switched back on in Dispose.
    ''' </summary>
    Public Sub New()
        ' No main window is shown here, so the dialogs' redraw requests are left out.
        scr.suppress_paint = True
    End Sub

    ''' <summary>
    ''' The tests after these paint the drawing again (the view tests read its pixels).
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        scr.suppress_paint = False
    End Sub

    <Fact>
    Public Sub Rasterdialog_setzt_das_Fangraster()
        ' standardinstanz reads the My.Forms property by reflection, so this is the same instance
        ' the main window opens; it is never shown, and ok() is called on it directly.
        Dim dlg As dialog_grid = CType(standardinstanz("dialog_grid"), dialog_grid)
        dlg.ud_raster_x.value = 5
        dlg.ud_raster_y.value = 2.5
        ' OK (or Enter) applies the fields to scr.raster, which the point collector snaps to.
        dlg.ok()
        ' The last argument is the number of decimal places compared after rounding, so a raster
        ' of 5.00004 would still equal 5.0 here.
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
        ' The six arguments land in order in X, Y, angle, scale and the two copy counts, as the
        ' asserts below read them back from the default instance.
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
        ' After the second call X falls from 3 to 0 and scale from 150 to 100, while the copy
        ' counts still hold 2 and 5 from the first call.
        Assert.Equal(0.0, dlg.ud_transform_x.value, 6)
        Assert.Equal(100.0, dlg.ud_transform_scale.value, 6)
        Assert.Equal(2.0, dlg.ud_transform_copy_x.value, 6)
        Assert.Equal(5.0, dlg.ud_transform_copy_y.value, 6)
    End Sub

    ''' <summary>
    ''' The main window with a square drawing and one selected hole toolpath along it.
    ''' </summary>
    Private Function quadrat_markiert() As mainwindow
        ' Each call replaces the drawing, the toolpath list and tk, so the object at index 0 is
        ' always the square's hole, whatever earlier tests left behind.
        Dim fenster As mainwindow = starten()
        fenster.modus_start(progmode.DXF)
        quadrat_zeichnen()
        fräsobjekte = New c_fraesobjekte
        tk = New c_kontur
        ' The fifth point repeats (0, 0), so the contour closes on its start and has four corners.
        For Each p As punktstruktur In {punkt_create(0, 0), punkt_create(20, 0), punkt_create(20, 20), punkt_create(0, 20), punkt_create(0, 0)}
            tk.add(p, False)
        Next
        fräsobjekte.new_fräsobjekt(enumerationen.kt.loch, 0)
        fräsobjekte.items(0).selected = True
        Return fenster
    End Function

    <Theory>
    <InlineData("mnu_grid", "dialog_grid")>
    <InlineData("mnu_work_area", "dialog_workarea")>
    <InlineData("mnu_tool_list", "dialog_tool_list")>
    <InlineData("mnu_layer_list", "dialog_layers")>
    <InlineData("mnu_controller", "dialog_controller")>
    <InlineData("mnu_objects", "dialog_auto")>
    <InlineData("mnu_tabs", "dialog_tabs")>
    <InlineData("mnu_overcut", "dialog_overcut")>
    <InlineData("mnu_vektorrenderer", "dialog_vektorrenderer")>
    Public Sub Menue_oeffnet_seinen_Dialog_ohne_Ausnahme(ByVal menue As String, ByVal dialog As String)
        Dim fenster As mainwindow = quadrat_markiert()
        ' Designer controls declared WithEvents are properties in Visual Basic, so the menu item
        ' is found with GetProperty by its name, public or not.
        Dim item As ToolStripItem = CType(fenster.GetType.GetProperty(menue, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(fenster, Nothing), ToolStripItem)
        Dim ausnahmen As New List(Of Exception)
        ' Exceptions thrown inside the message loop, such as within a modal dialog's own loop, go
        ' to Application.ThreadException rather than to the test, so they are collected here and
        ' must stay empty.
        Dim melden As Threading.ThreadExceptionEventHandler = Sub(o, e) ausnahmen.Add(e.Exception)
        AddHandler Application.ThreadException, melden
        Try
            Dim gesehen As List(Of String) = dialoge_schliessen(Sub() item.PerformClick())
            Assert.Empty(ausnahmen)
            Assert.DoesNotContain(gesehen, Function(n) n.Contains("Exception"))
            ' A modal dialog is named in gesehen; one shown modelessly is not closed by the
            ' helper, so then its default instance must be visible instead.
            Assert.True(gesehen.Contains(dialog) OrElse CType(standardinstanz(dialog), Form).Visible)
        Finally
            ' Removed in Finally and the window set back to DXF mode, so a failing case passes
            ' neither the handler nor its mode on to the next case.
            RemoveHandler Application.ThreadException, melden
            fenster.modus_start(progmode.DXF)
        End Try
    End Sub

    <Fact>
    Public Sub Anbindedialog_setzt_Haltestege_auf_die_Auswahl()
        Dim fenster As mainwindow = quadrat_markiert()
        ' The tabs follow the contour length at 20 mm spacing, each centred in an equal part.
        dialoge_schliessen(Sub() fenster.mnu_tabs.PerformClick(), Sub(f)
                                                                      ' The answer runs for every modal form the menu
                                                                      ' opens; TryCast gives Nothing for any other form,
                                                                      ' which the helper then closes unchanged.
                                                                      Dim d As dialog_tabs = TryCast(f, dialog_tabs)
                                                                      If d Is Nothing Then Exit Sub ' the menu's licence reminder
                                                                      d.ud_sollabstand.value = 20
                                                                      d.ud_minimalanzahl.value = 1
                                                                      d.ud_maximalanzahl.value = 10
                                                                      d.ok()
                                                                  End Sub)
        Dim n As Integer = fräsobjekte.items(0).anbindungen.Count
        ' CInt rounds to even at .5, so an offset length of 90 would give 4.5 and 4 tabs, and a
        ' length of 70 would give 3.5 and also 4.
        Assert.Equal(CInt(fräsobjekte.items(0).offset.länge() / 20), n)
        ' Tab positions are fractions of the contour; with n equal parts the first tab sits in the
        ' middle of the first part, at 0.5 / n, for example 0.125 when n is 4.
        Assert.Equal(0.5 / n, CDbl(fräsobjekte.items(0).anbindungen(0)), 4)
    End Sub

    <Fact>
    Public Sub Freifraesdialog_markiert_die_Ecken_der_Auswahl()
        Dim fenster As mainwindow = quadrat_markiert()
        ' The hole's four right-angle corners lie between 70 and 110 degrees.
        dialoge_schliessen(Sub() fenster.mnu_overcut.PerformClick(), Sub(f)
                                                                         Dim d As dialog_overcut = TryCast(f, dialog_overcut)
                                                                         If d Is Nothing Then Exit Sub ' the menu's licence reminder
                                                                         d.ud_mindestwinkel.value = 70
                                                                         d.ud_maximalwinkel.value = 110
                                                                         d.ok()
                                                                     End Sub)
        ' The corners at (20, 0), (20, 20), (0, 20) and the closing one at (0, 0) each turn 90
        ' degrees, inside 70 to 110, so there are four overcuts.
        Assert.Equal(4, fräsobjekte.items(0).freifräsungen.Count)
    End Sub

    <Fact>
    Public Sub Transformdialog_verschiebt_die_Auswahl()
        Dim fenster As mainwindow = quadrat_markiert()
        ' The move button as a mouse click releases it; the mode shows the transform dialog and
        ' offers the toolpath selection first.
        klicken(fenster.btn_transform_move)
        ' klicken sends only the mouse release, where these buttons act; aktiv is the button's own
        ' state, apart from Visible, so both are checked.
        Assert.True(fenster.btn_toolpath.Visible AndAlso fenster.btn_toolpath.aktiv)
        Dim dlg As dialog_transforms = CType(standardinstanz("dialog_transforms"), dialog_transforms)
        Assert.True(dlg.Visible)

        ' The user types 10 into X.
        dlg.ud_transform_x.mouse_down(MouseButtons.Left)
        dlg.ud_transform_x.textbox.Text = "10"
        dlg.ud_transform_x.read_textbox()
        fenster.modus_start(progmode.DXF)

        ' The square's first point (0, 0) moved by X = 10 becomes (10, 0); Y stays 0 because only
        ' X was typed.
        Assert.Equal(10.0, fräsobjekte.items(0).original.get_punkt(0).x, 4)
        Assert.Equal(0.0, fräsobjekte.items(0).original.get_punkt(0).y, 4)
    End Sub

    <Fact>
    Public Sub Ausrichten_bietet_die_Lagen_an()
        Dim fenster As mainwindow = quadrat_markiert()
        klicken(fenster.btn_transform_align)
        Assert.True(fenster.btn_align_mm.Visible AndAlso fenster.btn_align_mm.aktiv)
        Assert.True(fenster.btn_align_lo.Visible)
        fenster.modus_start(progmode.DXF)
        Assert.False(fenster.btn_align_mm.Visible)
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

        ' The first key is diameter, so b (2) moves ahead of a (6); the guids stay with their
        ' items, so index2guid now gives b at 0 and a at 1.
        liste.sort(e_tp.diameter, e_tp.name, e_tp.number, e_tp.number)
        Assert.Equal(b.guid, liste.index2guid(0))
        Assert.Equal(a.guid, liste.index2guid(1))
    End Sub

End Class
