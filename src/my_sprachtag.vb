''' <summary>
''' Text of the my_* controls from their _sprachtag. Parameters follow the key after ";", e.g.
''' "lbl_keyboard_speed;1" fills &lt;1&gt; of lbl_keyboard_speed with "1".
''' </summary>
Public Module my_sprachtag
    ''' <summary>
    ''' An empty tag keeps the given text, unless the control's name is itself an entry.
    ''' </summary>
    Public Function sprachtag_text(ByVal sprachtag As String, ByVal name As String, ByVal text As String) As String
        If sprachtag = "" Then
            If englisch.get_index(name) > -1 Then Return sprache.translate(name, Nothing, True, True)
            Return text
        End If
        Dim teile() As String = sprachtag.Split(";"c)
        Dim parameter As List(Of String) = Nothing
        If teile.Length > 1 Then parameter = teile.Skip(1).ToList
        Return sprache.translate(teile(0), parameter, True, True)
    End Function
End Module
