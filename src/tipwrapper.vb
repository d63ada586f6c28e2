''' <summary>
''' Tooltips of the controls: the text of the entry "&lt;key&gt;_tip" shown in dialog_tip beside the
''' control. Keys without such an entry show nothing; F1 (dialog_tip.block_tip) turns all tips off.
''' </summary>
Public Module tipwrapper

    ''' <summary>
    ''' x, y, w and h mark the area inside the control the tip is about (0 = the whole control);
    ''' the tip appears below it.
    ''' </summary>
    Public Sub tip(ByVal control As Control, ByVal key As String, Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0, Optional ByVal w As Integer = 0, Optional ByVal h As Integer = 0)
        If h = 0 Then h = control.Height
        tip_anzeigen(key, control.PointToScreen(New Point(x, y + h)))
    End Sub

    ''' <summary>
    ''' The tip appears below the mouse pointer.
    ''' </summary>
    Public Sub tip(ByVal key As String)
        tip_anzeigen(key, Cursor.Position + New Size(0, 20))
    End Sub

    Private Sub tip_anzeigen(ByVal key As String, ByVal ort As Point)
        If dialog_tip.block_tip Then Exit Sub
        If englisch.get_index(key & "_tip") = -1 Then
            tip_hide()
            Exit Sub
        End If
        dialog_tip.zeigen(sprache.translate(key & "_tip", Nothing, True, True), ort)
    End Sub

    Public Sub tip_hide()
        If dialog_tip.Visible Then dialog_tip.Hide()
    End Sub
End Module
