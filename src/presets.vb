Module presets
    ''' <summary>
    ''' The file holds no field names. Values go out in a fixed order, and open_maschine_preset must
    ''' read exactly the same fields in the same order, or every later value lands in the wrong
    ''' setting.
    ''' </summary>
    Public Sub save_maschine_preset(ByVal f As writefile)

        With mainwindow
            f.io(.ud_schritte_umdrehung.value)
            f.io(.ud_weg_umdrehung.value)
            f.io(.ud_beschleunigungsdistanz.value)

            f.io(.ud_max_f_x.value)
            f.io(.ud_max_f_y.value)
            f.io(.ud_max_f_z.value)
            f.io(.ud_min_f_cnc.value)
            f.io(.ud_min_f_manual.value)

            f.io(.ud_trägheit_x.value)
            f.io(.ud_trägheit_y.value)
            f.io(.ud_trägheit_z.value)
            f.io(.ud_impulsbreite.value)

            f.io(.chk_x_drehen.checked)
            f.io(.chk_y_drehen.checked)
            f.io(.chk_z_drehen.checked)

            f.io(.ud_min_s.value)
            f.io(.ud_max_s.value)
            f.io(.ud_s_delay.value)

            ' The limit-switch mode comes from the controller variable rather than from a control,
            ' so loading has to update the list separately.
            f.io(controller.endschalterstatus)
            f.io(.Logik_D8.checked)
            f.io(.Logik_D9.checked)
            f.io(.Logik_D10.checked)
            f.io(.Logik_D11.checked)
            f.io(.Logik_D12.checked)
            f.io(.Logik_D13.checked)
            f.io(.Pullup_D8.checked)
            f.io(.Pullup_D9.checked)
            f.io(.Pullup_D10.checked)
            f.io(.Pullup_D11.checked)
            f.io(.Pullup_D12.checked)
            f.io(.Pullup_D13.checked)

            f.io(.chk_fehlereingang.checked)
            f.io(.chk_fehlereingang_logik.checked)
            f.io(.chk_fehlereingang_pullup.checked)

            ' This routine closes the file itself, so the caller gets it back already closed.
            f.close()

        End With

    End Sub

    Public Sub open_maschine_preset(ByVal f As readfile)

        With mainwindow
            f.io(.ud_schritte_umdrehung.value)
            f.io(.ud_weg_umdrehung.value)
            f.io(.ud_beschleunigungsdistanz.value)

            f.io(.ud_max_f_x.value)
            f.io(.ud_max_f_y.value)
            f.io(.ud_max_f_z.value)
            f.io(.ud_min_f_cnc.value)
            f.io(.ud_min_f_manual.value)

            f.io(.ud_trägheit_x.value)
            f.io(.ud_trägheit_y.value)
            f.io(.ud_trägheit_z.value)
            f.io(.ud_impulsbreite.value)

            f.io(.chk_x_drehen.checked)
            f.io(.chk_y_drehen.checked)
            f.io(.chk_z_drehen.checked)

            f.io(.ud_min_s.value)
            f.io(.ud_max_s.value)
            f.io(.ud_s_delay.value)

            f.io(controller.endschalterstatus)
            .lst_endschalter.set_index(controller.endschalterstatus)

            f.io(.Logik_D8.checked)
            f.io(.Logik_D9.checked)
            f.io(.Logik_D10.checked)
            f.io(.Logik_D11.checked)
            f.io(.Logik_D12.checked)
            f.io(.Logik_D13.checked)
            f.io(.Pullup_D8.checked)
            f.io(.Pullup_D9.checked)
            f.io(.Pullup_D10.checked)
            f.io(.Pullup_D11.checked)
            f.io(.Pullup_D12.checked)
            f.io(.Pullup_D13.checked)

            f.io(.chk_fehlereingang.checked)
            f.io(.chk_fehlereingang_logik.checked)
            f.io(.chk_fehlereingang_pullup.checked)

            ' The file is closed before the prompts, so it does not stay open while the user
            ' answers.
            f.close()

            ' All loaded values are already applied here. Declining resets the limit switches to
            ' status 0, all logic boxes off and all pull-ups on, which overrides the preset.
            If Not yesnobox("f_endschalter", Nothing) Then

                controller.endschalterstatus = 0
                .lst_endschalter.set_index(controller.endschalterstatus)

                .Logik_D8.checked = False
                .Logik_D9.checked = False
                .Logik_D10.checked = False
                .Logik_D11.checked = False
                .Logik_D12.checked = False
                .Logik_D13.checked = False
                .Pullup_D8.checked = True
                .Pullup_D9.checked = True
                .Pullup_D10.checked = True
                .Pullup_D11.checked = True
                .Pullup_D12.checked = True
                .Pullup_D13.checked = True

            End If

            ' Declining turns the fault input off with its pull-up on, independent of the
            ' limit-switch answer.
            If Not yesnobox("f_fehlereingang", Nothing) Then

                .chk_fehlereingang.checked = False
                .chk_fehlereingang_logik.checked = False
                .chk_fehlereingang_pullup.checked = True

            End If

            hinweisbox("hw_maschine_preset", Nothing)

        End With

    End Sub

End Module
