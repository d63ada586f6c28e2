''' <summary>
''' Dialog for one ADC channel. Opening copies that channel's settings into the controls and starts
''' a timer that shows the live voltage in the title. Closing or a Vref change copies the controls
''' back.
''' </summary>
Public Class dlg_adckonfigurator
    Dim adc As Integer = 0
    Shadows Sub anzeigen(ByVal parent As Control, ByVal adc As Integer)
        Me.adc = adc
        lst_adc_vref.set_index(iftrue(cnc.Controller.ADCs.Vref(adc) = 5, 0, 1))
        rw_me(False)
        Reset_Timer(t_adcstatus, 500)
        MyBase.anzeigen(parent, True)
    End Sub
    Private Sub btn_ok_changed(e As einfo) Handles btn_ok.changed
        Me.Close()
    End Sub
    Private Sub dlg_adckonfigurator_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        rw_me(True)
    End Sub
    Private Sub rw_me(ByVal read As Boolean)
        With cnc.Controller.ADCs
            ' List index 0 stands for a 5 V reference; any other index stores 1.1.
            If read Then cnc.Controller.ADCs.Vref(adc) = iftrue(lst_adc_vref.selected_index = 0, 5.0, 1.1)
            rw_checked(chk_adc_visible, .Visible(adc), read)
            rw_text(edt_adc_unit, .Unit(adc), read)
            rw_text(edt_adc_format, .Format(adc), read)
            rw_value(ud_adc_cal_voltage_1, .V1(adc), read)
            rw_value(ud_adc_cal_value_1, .W1(adc), read)
            rw_value(ud_adc_cal_voltage_2, .V2(adc), read)
            rw_value(ud_adc_cal_value_2, .W2(adc), read)
            rw_value(ud_adc_range_min, .Visible_Range_Min(adc), read)
            rw_value(ud_adc_range_max, .Visible_Range_Max(adc), read)
        End With
    End Sub
    Friend WithEvents t_adcstatus As New Timer
    Private Sub t_inputstatus_tick(sender As Object, e As EventArgs) Handles t_adcstatus.Tick
        t_adcstatus.Enabled = False
        ' The raw reading is scaled by 65536 and Vref, so a reading of 32768 with Vref 5 shows
        ' 2.500.
        Me.Text = Format(cnc.Controller.State.ADC(adc) / 65536 * cnc.Controller.ADCs.Vref(adc), "0.000")
        t_adcstatus.Enabled = True
    End Sub

    Private Sub lst_adc_vref_changed(info As einfo) Handles lst_adc_vref.changed
        ' Vref is written back at once so the voltage in the title uses the new reference.
        rw_me(True)
    End Sub
End Class
