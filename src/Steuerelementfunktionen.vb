''' <summary>
''' Moves a value between a setting and its control: with read the control's value goes into the
''' setting, without it the setting is shown in the control (as gs_control in
''' Steuerelementzugriffe).
''' </summary>
Public Module Steuerelementfunktionen

    Public Sub rw_text(ByVal control As Control, ByRef value As String, ByVal read As Boolean)
        If read Then
            value = control.Text
        Else
            control.Text = value
        End If
    End Sub

    ''' <summary>
    ''' The control is looked up by its name on the dialog.
    ''' </summary>
    Public Sub rw_text(ByVal dlg As Form, ByVal name As String, ByRef value As String, ByVal read As Boolean)
        rw_text(dlg.Controls.Find(name, True)(0), value, read)
    End Sub

    Public Sub rw_checked(ByVal control As my_checkbox, ByRef value As Boolean, ByVal read As Boolean)
        If read Then
            value = control.checked
        Else
            control.checked = value
        End If
    End Sub

    Public Sub rw_value(ByVal control As my_ud, ByRef value As Double, ByVal read As Boolean)
        If read Then
            value = control.value
        Else
            control.value = value
        End If
    End Sub

    ''' <summary>
    ''' Starts the timer anew, so it ticks ms milliseconds from now.
    ''' </summary>
    Public Sub reset_timer(ByVal t As Timer, ByVal ms As Integer)
        t.Stop()
        t.Interval = ms
        t.Start()
    End Sub

    Public Sub loc_size(ByVal control As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        control.Location = New Point(x, y)
        control.Size = New Size(w, h)
    End Sub

End Module
