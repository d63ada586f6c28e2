''' <summary>
''' The controller settings dialog, the analog-input configurator, the probing dialogs, the gamepad
''' and the webcam, opened with the started main window.
''' </summary>
Public Class EinstellungenTests

    ''' <summary>
    ''' A user's click on one of the program's buttons: its own mouse path.
    ''' </summary>
    Private Shared Sub klicken(ByVal b As my_button)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        For Each methode As String In {"OnMouseDown", "OnMouseUp"}
            GetType(my_button).GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {e})
        Next
    End Sub

    ''' <summary>
    ''' A value typed into a number field and confirmed with Enter.
    ''' </summary>
    Private Shared Sub eingeben(ByVal u As my_ud, ByVal text As String)
        u.textbox.Text = text
        GetType(TextBox).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(u.textbox, {New KeyEventArgs(Keys.Return)})
    End Sub

    <Fact>
    Public Sub Einstellung_erreicht_den_Controller()
        Dim fenster As mainwindow = starten()
        Dim dlg As dialog_controllereinstellungen = CType(standardinstanz("dialog_controllereinstellungen"), dialog_controllereinstellungen)
        Dim invert_vorher As Boolean = fenster.chk_invert_x.checked
        Dim steps_vorher As Double = fenster.ud_steps_rev_x.value
        Dim feed_vorher As Double = fenster.ud_max_feed_x.value
        Try
            dialoge_schliessen(Sub() dlg.anzeigen(fenster))
            eingeben(dlg.ud_steps_rev_x, "3200")
            eingeben(dlg.ud_max_feed_x, "1234")
            dlg.chk_invert_x.me_click(dlg.chk_invert_x, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))

            Assert.Equal(3200.0F, controller.steps_rev)
            Assert.Equal(dlg.ud_max_feed_x.value, CDbl(controller.fmax(0)), 3)
            Assert.Equal(If(invert_vorher, 0, 1), controller.dirbits_for(0))
        Finally
            dlg.Close()
            fenster.chk_invert_x.checked = invert_vorher
            fenster.ud_steps_rev_x.value = steps_vorher
            fenster.ud_max_feed_x.value = feed_vorher
            controller.get_config()
            controller.config_dirbits()
        End Try
    End Sub

    <Fact>
    Public Sub ADC_Zweipunktkalibrierung()
        Dim fenster As mainwindow = starten()
        Dim dlg As dlg_adckonfigurator = CType(standardinstanz("dlg_adckonfigurator"), dlg_adckonfigurator)
        dialoge_schliessen(Sub() dlg.anzeigen(fenster, 1), Sub(f)
                                                                 eingeben(dlg.ud_adc_cal_voltage_1, "1")
                                                                 eingeben(dlg.ud_adc_cal_value_1, "10")
                                                                 eingeben(dlg.ud_adc_cal_voltage_2, "4")
                                                                 eingeben(dlg.ud_adc_cal_value_2, "40")
                                                             End Sub)
        ' 2.5 V of a 5 V reference.
        Assert.Equal(25.0, controller.Raw2User(32768, 1), 3)
    End Sub

    <Fact>
    Public Sub Kreismitte_aus_drei_Punkten()
        Dim fenster As mainwindow = starten()
        Dim dlg As dialog_find_center = CType(standardinstanz("dialog_find_center"), dialog_find_center)
        ' Steps and distance per revolution as the main window holds them (the upload reads them so).
        controller.get_config()
        dialoge_schliessen(Sub() dlg.anzeigen(fenster))
        For Each p As Double() In {New Double() {15, 20}, New Double() {10, 25}, New Double() {5, 20}}
            controller.pos.p_mm = punkt_create(p(0), p(1), 0, 0)
            klicken(dlg.btn_save_point)
        Next
        klicken(dlg.btn_ok)
        ' The centre (10, 20) is the new origin.
        Assert.Equal(-5.0, controller.pos.p_mm.x, 2)
        Assert.Equal(0.0, controller.pos.p_mm.y, 2)
        Assert.False(dlg.Visible)
    End Sub

End Class
