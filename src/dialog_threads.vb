''' <summary>
''' Thread milling: the thread the next click creates (from the thread list gewindeliste) and its
''' hole depth.
''' </summary>
Public Class dialog_threads

    Private Sub dialog_threads_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If lst_threads.selected_index = -1 Then update_listen()
    End Sub

    ''' <summary>
    ''' Lists the threads of gewindeliste; an empty list is read from the thread file first.
    ''' </summary>
    Public Sub update_listen()
        If gewindeliste.Count = 0 Then open_gewindeliste(f_th, False)
        init.updating = True
        lst_threads.clear()
        For i As Integer = 0 To gewindeliste.Count - 1
            lst_threads.add(gewindeliste.Item(i).name, , gewindeliste.Item(i).name, i)
        Next
        If gewindeliste.Count > 0 Then lst_threads.set_index(0)
        init.updating = False
    End Sub

    Public Sub set_fields(ByVal gewinde As c_gewinde)
        If lst_threads.selected_index = -1 Then update_listen()
        init.updating = True
        lst_threads.set_str_tag(gewinde.name)
        ud_hole_depth.value = gewinde.hole_depth
        init.updating = False
    End Sub

    ''' <summary>
    ''' A thread can be made only while one of the list is chosen.
    ''' </summary>
    Public Function check_valid() As Boolean
        If lst_threads.selected_index = -1 Then update_listen()
        Return lst_threads.selected_index > -1 AndAlso lst_threads.selected_tag_int < gewindeliste.Count
    End Function

    ''' <summary>
    ''' The chosen thread with the depth of the field.
    ''' </summary>
    Public Function get_fields() As c_gewinde
        Dim gewinde As c_gewinde = gewindeliste.Item(lst_threads.selected_tag_int)
        gewinde.hole_depth = ud_hole_depth.value
        Return gewinde
    End Function

    Private Sub thread_changed(ByVal info As eventinfo) Handles lst_threads.changed
        If info.t_int > -1 AndAlso info.t_int < gewindeliste.Count Then ud_hole_depth.value = gewindeliste.Item(info.t_int).hole_depth
    End Sub

End Class
