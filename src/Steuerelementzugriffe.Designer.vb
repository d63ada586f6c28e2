Friend Module Steuerelementzugriffe

    Sub gs_control(ByVal control As my_lbltext, ByRef value As String, ByVal get_me As Boolean)
        If get_me Then
            value = control.Text
        Else
            control.Text = value
        End If
    End Sub

    Sub gs_control(ByVal control As my_textbox, ByRef value As String, ByVal get_me As Boolean)
        If get_me Then
            value = control.Text
        Else
            control.Text = value
        End If
    End Sub
    Sub gs_control(ByVal control As my_checkbox, ByRef value As Boolean, ByVal get_me As Boolean)
        If get_me Then
            value = control.checked
        Else
            control.checked = value
        End If
    End Sub
    Sub gs_control(ByVal control As my_ud, ByRef value As Double, ByVal get_me As Boolean)
        If get_me Then
            value = control.value
        Else
            control.value = value
        End If
    End Sub
    Sub gs_control(ByVal control As my_dropdown, ByRef value As Integer, ByVal get_me As Boolean)
        If get_me Then
            value = control.selected_index
        Else
            control.set_index(value)
        End If
    End Sub
End Module
