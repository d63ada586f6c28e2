''' <summary>
''' The controller settings dialog, the analog-input configurator, the probing dialogs, the gamepad
''' and the webcam, opened with the started main window.
''' </summary>
Public Class EinstellungenTests
    Implements IClassFixture(Of ControllerStandIn)

    ''' <summary>
    ''' A user's click on one of the program's buttons: its own mouse path.
    ''' </summary>
    Private Shared Sub drücken(ByVal b As my_button)
        ' The press comes first, so the button gets the whole down-and-up sequence of a real
        ' click; klicken then sends the release.
        aufrufen(b, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        klicken(b)
    End Sub

    ''' <summary>
    ''' A click on a picture button (its Click handler).
    ''' </summary>
    Private Shared Sub anklicken(ByVal c As Control)
        aufrufen(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A value typed into a number field and confirmed with Enter.
    ''' </summary>
    Private Shared Sub eingeben(ByVal u As my_ud, ByVal text As String)
        u.textbox.Text = text
        ' OnKeyUp raises the textbox's KeyUp event, so the field's own handlers see Return just as
        ' they would from the keyboard.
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

            ' No OK is pressed: each entry confirmed with Return reaches the controller at once.
            Assert.Equal(3200.0F, controller.steps_rev)
            ' Compared with what the field holds after Return, not with the typed 1234, to three
            ' decimal places.
            Assert.Equal(dlg.ud_max_feed_x.value, CDbl(controller.fmax(0)), 3)
            ' The click flips the X direction: the bit is 1 when the box was clear before and 0
            ' when it was checked.
            Assert.Equal(If(invert_vorher, 0, 1), controller.dirbits_for(0))
        Finally
            dlg.Close()
            fenster.chk_invert_x.checked = invert_vorher
            fenster.ud_steps_rev_x.value = steps_vorher
            fenster.ud_max_feed_x.value = feed_vorher
            ' After the fields are restored, get_config and config_dirbits hand them to the
            ' controller again, so later tests start with the old settings.
            controller.get_config()
            controller.config_dirbits()
        End Try
    End Sub

    <Fact>
    Public Sub ADC_Zweipunktkalibrierung()
        Dim fenster As mainwindow = starten()
        Dim dlg As dlg_adckonfigurator = CType(standardinstanz("dlg_adckonfigurator"), dlg_adckonfigurator)
        dialoge_schliessen(Sub() dlg.anzeigen(fenster, 1), Sub(f)
                                                                 ' These entries are made from the helper's timer
                                                                 ' while the dialog is shown modally: 1 V reads 10
                                                                 ' and 4 V reads 40, a line of 10 per volt through
                                                                 ' zero, so 2.5 V gives 25.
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
        ' The three points lie on a circle of radius 5 around (10, 20); each is 5 from that centre
        ' along a single axis.
        For Each p As Double() In {New Double() {15, 20}, New Double() {10, 25}, New Double() {5, 20}}
            controller.pos.p_mm = punkt_create(p(0), p(1), 0, 0)
            drücken(dlg.btn_save_point)
        Next
        ' OK makes the centre the new origin, so the last position (5, 20) now reads (5 − 10, 20 −
        ' 20) = (−5, 0).
        drücken(dlg.btn_ok)
        ' The centre (10, 20) is the new origin.
        Assert.Equal(-5.0, controller.pos.p_mm.x, 2)
        Assert.Equal(0.0, controller.pos.p_mm.y, 2)
        Assert.False(dlg.Visible)
    End Sub

    <Fact>
    Public Sub Gamepad_joggt_nach_Bestaetigung()
        Dim fenster As mainwindow = starten()
        ' The port is closed first so that init_usb can open it again on the fixture's port at the
        ' class baud rate.
        If controller.usb.IsOpen Then controller.usb.Close()
        controller.enabled = True
        Assert.True(controller.init_usb(ControllerStandIn.port, class_controller.c_baudrate))
        controller.Reset()
        controller.Identify()
        controller.unlock(True, True)
        controller.ramp_create()
        Dim dlg As dialog_controllereinstellungen = CType(standardinstanz("dialog_controllereinstellungen"), dialog_controllereinstellungen)
        dialoge_schliessen(Sub() dlg.anzeigen(fenster))
        ' Cleared without a click, so the me_click below is what turns it on and brings up the
        ' confirmation.
        dlg.chk_gamepad_enabled.checked = False
        ' A message still open (not modal) would take the confirm box's place.
        infobox_close()
        Dim x0 As Double = controller.pos.X
        Dim y0 As Double = controller.pos.Y
        ' After 500 ms the timer stops itself and sets the pad state to Nothing, releasing the
        ' stick, so the jog lasts about half a second.
        Dim loslassen As New Timer With {.Interval = 500}
        AddHandler loslassen.Tick, Sub()
                                       loslassen.Stop()
                                       Microsoft.Xna.Framework.Input.GamePad.SetState(Microsoft.Xna.Framework.PlayerIndex.One, Nothing)
                                   End Sub
        Try
            ' The confirm box answered yes; then the left stick fully right.
            Dim gesehen As List(Of String) = dialoge_schliessen(Sub() dlg.chk_gamepad_enabled.me_click(dlg.chk_gamepad_enabled, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)),
                                                                Sub(f) anklicken(CType(f, dialog_hinweis).btn_ja))
            ' Exactly one modal form appeared, the confirm box, and answering yes checked the main
            ' window's gamepad box.
            Assert.Equal({"dialog_hinweis"}, gesehen)
            Assert.True(fenster.chk_gamepad.checked)
            ' The left stick is at (1, 0), fully right on X with nothing on Y; the right stick
            ' stays centred.
            Microsoft.Xna.Framework.Input.GamePad.SetState(Microsoft.Xna.Framework.PlayerIndex.One, New Microsoft.Xna.Framework.Input.GamePadState(True, New Microsoft.Xna.Framework.Input.GamePadThumbSticks(New Microsoft.Xna.Framework.Vector2(1, 0), New Microsoft.Xna.Framework.Vector2(0, 0))))
            loslassen.Start()
            ' The 150 rounds of schlafen(10) must outlast the 500 ms release; by their end the jog
            ' has to have stopped, with X grown and Y unchanged.
            For i = 1 To 150
                schlafen(10)
            Next
            Assert.False(controller.manual_motion)
            Assert.True(controller.pos.X > x0)
            Assert.Equal(y0, controller.pos.Y)
        Finally
            ' The pad is released, its timer stopped, the box cleared and the port closed even
            ' after a failed assert, so the pad cannot jog on into later tests.
            Microsoft.Xna.Framework.Input.GamePad.SetState(Microsoft.Xna.Framework.PlayerIndex.One, Nothing)
            If controller.joystick IsNot Nothing Then controller.joystick.t_gamepad.Stop()
            controller.joystick = Nothing
            fenster.chk_gamepad.checked = False
            dlg.Close()
            controller.usb.Close()
            controller.enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' A pin layout chosen in the main window's controller tab (2: GRBL, Spindel an D12; 4: GRBL Laser);
    ''' prüfen gets the window and the dialogs the choice opened, then the layout before is put back.
    ''' </summary>
    Private Shared Sub mit_pinbelegung(ByVal index As Integer, ByVal prüfen As Action(Of mainwindow, List(Of String)))
        Dim fenster As mainwindow = starten()
        Dim vorher As Integer = fenster.lst_pin_layout.selected_index
        ' A message still open (not modal) would take the warning's place.
        infobox_close()
        Try
            ' auswahl picks the entry as a user would, inside dialoge_schliessen, so the warning
            ' it opens is closed and its name passed to prüfen.
            prüfen(fenster, dialoge_schliessen(Sub() fenster.lst_pin_layout.auswahl(index)))
        Finally
            ' set_index puts the old layout back, and explain_controller_layout(False) is then
            ' called so the window shows it again.
            fenster.lst_pin_layout.set_index(vorher)
            fenster.explain_controller_layout(False)
        End Try
    End Sub

    <Fact>
    Public Sub Eingaenge_behalten_die_Pins_nach_der_GRBL_Warnung()
        mit_pinbelegung(2, Sub(fenster, gesehen)
                               Assert.Equal({"dialog_hinweis"}, gesehen)
                               For i As Integer = 0 To 7
                                   Assert.Equal(sprache.translate(controller.Inputpins_GRBL(i)), fenster.input_labels()(i).Text)
                               Next
                               Assert.Equal("D9", fenster.lbl_in0.Text)
                           End Sub)
    End Sub

    <Fact>
    Public Sub Uebersicht_zeigt_die_Pins_der_Belegung()
        mit_pinbelegung(4, Sub(fenster, gesehen)
                               For Each zeile As String In controller.Layout_GRBL_Laser
                                   ' Without the non-empty check an empty translation would pass,
                                   ' since every string contains the empty string.
                                   Assert.NotEqual("", sprache.translate(zeile))
                                   Assert.Contains(sprache.translate(zeile), fenster.ct_cnc_overview._document)
                               Next
                           End Sub)
    End Sub

    <Fact>
    Public Sub Webcam_startet_das_Programm_und_schliesst_mit_ihm()
        Dim fenster As mainwindow = starten()
        Dim programm As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "h5_kamera.sh")
        ' A script that only sleeps one second serves as the webcam program; chmod makes it
        ' executable, which Process.Start needs for a script on Unix.
        System.IO.File.WriteAllText(programm, "#!/bin/sh" & vbLf & "sleep 1" & vbLf)
        Process.Start("chmod", "+x " & programm).WaitForExit()
        Dim vorher As String = fenster.edt_webcam_path.Text
        fenster.edt_webcam_path.Text = programm
        Dim dro As dialog_controller = CType(standardinstanz("dialog_controller"), dialog_controller)
        Try
            ' The forms are counted before the click so that the two crosshair forms can be
            ' counted on top of that number.
            Dim offen As Integer = Application.OpenForms.Count
            dialoge_schliessen(Sub() anklicken(dro.btn_webcam))
            Assert.True(dro.btn_webcam.aktiv)
            ' The crosshair: two overlay forms while the program runs.
            Assert.Equal(offen + 2, Application.OpenForms.Count)
            ' Waits at most 5 s for the script to end; after that the button is off again and both
            ' overlay forms are gone.
            Dim bis As Date = Now.AddSeconds(5)
            While dro.btn_webcam.aktiv AndAlso Now < bis
                schlafen(20)
            End While
            Assert.False(dro.btn_webcam.aktiv)
            Assert.Equal(offen, Application.OpenForms.Count)
        Finally
            fenster.edt_webcam_path.Text = vorher
        End Try
    End Sub

End Class
