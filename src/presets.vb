''' <summary>
''' Writes and reads a machine preset by passing the settings in the main window, one field from the
''' controller dialog and controller.endschalterstatus through f.io in a fixed sequence. The save
''' and open routines must make identical calls in identical order, because each value's position in
''' the file is decided only by that order. The shared pullup_frei value fills the slots that the
''' window has no boxes for. After a load the file is closed, the user is asked whether to keep the
''' limit-switch inputs and the error input, and any declined group is reset.
''' </summary>
Module presets
    ''' <summary>
    ''' The main window has no pull-up boxes; their places in the file are read into and written
    ''' from this value.
    ''' </summary>
    Dim pullup_frei As Boolean = True

    ''' <summary>
    ''' The main window's preset calls: a readfile opens a preset, a writefile saves one.
    ''' </summary>
    Public Sub opensave_machine_preset(ByVal r As readfile, ByVal w As writefile)
        ' A non-Nothing reader takes precedence; the writer is only used when no reader is given.
        If r IsNot Nothing Then
            open_maschine_preset(r)
        Else
            save_maschine_preset(w)
        End If
    End Sub

    Public Sub save_maschine_preset(ByVal f As writefile)

        With mainwindow
            f.io(.ud_steps_rev_x.value)
            f.io(.ud_distance_rev_x.value)
            f.io(.ud_acceleration_distance.value)

            f.io(.ud_max_feed_x.value)
            f.io(.ud_max_feed_y.value)
            f.io(.ud_max_feed_z.value)
            ' Minimum feed fills two consecutive slots; on load both reads go to the same control,
            ' so the second one decides its value.
            f.io(.ud_min_feed.value)
            f.io(.ud_min_feed.value)

            f.io(.ud_inertia_x.value)
            f.io(.ud_inertia_y.value)
            f.io(.ud_inertia_z.value)
            ' This value comes from the controller settings dialog rather than the main window, so
            ' that dialog's control must exist during save and open.
            f.io(dialog_controllereinstellungen.ud_pulselength.value)

            f.io(.chk_invert_x.checked)
            f.io(.chk_invert_y.checked)
            f.io(.chk_invert_z.checked)

            f.io(.ud_min_rpm.value)
            f.io(.ud_max_rpm.value)
            f.io(.ud_spindle_delay.value)

            f.io(controller.endschalterstatus)
            f.io(.chk_in_invert_0.checked)
            f.io(.chk_in_invert_1.checked)
            f.io(.chk_in_invert_2.checked)
            f.io(.chk_in_invert_3.checked)
            f.io(.chk_in_invert_4.checked)
            f.io(.chk_in_invert_5.checked)
            ' Six pull-up slots follow, one for each of inputs 0 to 5, and all of them hold the
            ' same shared Boolean.
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)

            f.io(.chk_in7.checked)
            f.io(.chk_in_invert_7.checked)
            f.io(pullup_frei)

            ' The writer is closed here, so a caller must not write to it after this call.
            f.close()

        End With

    End Sub

    Public Sub open_maschine_preset(ByVal f As readfile)

        With mainwindow
            f.io(.ud_steps_rev_x.value)
            f.io(.ud_distance_rev_x.value)
            f.io(.ud_acceleration_distance.value)

            f.io(.ud_max_feed_x.value)
            f.io(.ud_max_feed_y.value)
            f.io(.ud_max_feed_z.value)
            f.io(.ud_min_feed.value)
            f.io(.ud_min_feed.value)

            f.io(.ud_inertia_x.value)
            f.io(.ud_inertia_y.value)
            f.io(.ud_inertia_z.value)
            f.io(dialog_controllereinstellungen.ud_pulselength.value)

            f.io(.chk_invert_x.checked)
            f.io(.chk_invert_y.checked)
            f.io(.chk_invert_z.checked)

            f.io(.ud_min_rpm.value)
            f.io(.ud_max_rpm.value)
            f.io(.ud_spindle_delay.value)

            f.io(controller.endschalterstatus)
            '.lst_endschalter.set_index(controller.endschalterstatus)

            f.io(.chk_in_invert_0.checked)
            f.io(.chk_in_invert_1.checked)
            f.io(.chk_in_invert_2.checked)
            f.io(.chk_in_invert_3.checked)
            f.io(.chk_in_invert_4.checked)
            f.io(.chk_in_invert_5.checked)
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)
            f.io(pullup_frei)

            f.io(.chk_in7.checked)
            f.io(.chk_in_invert_7.checked)
            f.io(pullup_frei)

            ' The file is closed before the questions, so reading is finished whatever the user
            ' answers.
            f.close()

            ' Declining discards the limit-switch values just read from the file: the status
            ' becomes 0 and inputs 0 to 5 become non-inverted.
            If Not yesnobox("f_endschalter", Nothing) Then

                controller.endschalterstatus = 0
                '.lst_endschalter.set_index(controller.endschalterstatus)

                .chk_in_invert_0.checked = False
                .chk_in_invert_1.checked = False
                .chk_in_invert_2.checked = False
                .chk_in_invert_3.checked = False
                .chk_in_invert_4.checked = False
                .chk_in_invert_5.checked = False
                ' These six assignments mirror the six pull-up slots and restore the shared
                ' value's default.
                pullup_frei = True
                pullup_frei = True
                pullup_frei = True
                pullup_frei = True
                pullup_frei = True
                pullup_frei = True

            End If

            ' Declining here likewise clears input 7 and its inversion and restores the pull-up
            ' value.
            If Not yesnobox("f_fehlereingang", Nothing) Then

                .chk_in7.checked = False
                .chk_in_invert_7.checked = False
                pullup_frei = True

            End If

            ' The closing notice appears after both questions, whatever the user answered.
            hinweisbox("hw_maschine_preset", Nothing)

        End With

    End Sub

End Module
