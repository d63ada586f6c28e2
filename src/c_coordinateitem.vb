''' <summary>
''' Holds the settings of one coordinate item and copies them between a readfile/writefile stream
''' and named controls on the main window's values tab. Control names are a fixed prefix plus the id
''' string passed in. The Nothing writer in the readfile constructor means only the reader is handed
''' to opensave.
''' </summary>
Public Class c_coordinateitem
    Public name As String = ""
    Public format As String = ""
    Public order As Byte = 0
    Public scale As Double = 1.0#
    Public enable As Boolean = True
    Public repeat As Boolean = False

    Public Sub New()

    End Sub
    Public Sub New(ByVal r As readfile)
        opensave(r, Nothing)
    End Sub

    ''' <summary>
    ''' Both loading and saving run through this same sequence, so it defines the stored layout, and
    ''' adding or reordering a field changes the layout for both directions.
    ''' </summary>
    Public Sub opensave(ByVal r As readfile, ByVal w As writefile)
        io(r, w, name)
        io(r, w, format)
        io(r, w, order)
        io(r, w, scale)
        io(r, w, enable)
        io(r, w, repeat)
    End Sub

    Public Sub get_steuerelemente(ByVal id As String)
        name = find_control("edt_name_" & id).get_text
        format = find_control("edt_format_" & id).get_text
        order = find_control("ud_order_" & id).value
        scale = find_control("ud_scale_" & id).value
        enable = find_control("chk_enable_" & id).checked
        repeat = find_control("chk_repeat_" & id).checked
    End Sub
    Public Sub set_steuerelemente(ByVal id As String)
        find_control("edt_name_" & id).text = name
        find_control("edt_format_" & id).text = format
        find_control("ud_order_" & id).value = order
        find_control("ud_scale_" & id).value = scale
        find_control("chk_enable_" & id).checked = enable
        find_control("chk_repeat_" & id).checked = repeat
    End Sub

    ''' <summary>
    ''' Scans only the direct children of tab_values and returns the first control whose name
    ''' matches exactly, or Nothing if none does.
    ''' </summary>
    Public Function find_control(ByVal name As String) As Object
        For Each c In mainwindow.tab_values.Controls
            If c.name = name Then
                Return c
            End If
        Next

        Return Nothing
    End Function
End Class
