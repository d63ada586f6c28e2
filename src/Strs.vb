''' <summary>
''' String helpers: fixed-width number formatting, taking the text before a character, and splitting
''' on several separators while dropping empty pieces.
''' </summary>
Public Class Strs
    Public Shared Function V_2_fixed_str(ByVal v As Double, Optional ByVal str_format As String = "000.000") As String
        ' Padding to the format's length keeps columns aligned when the formatted number comes out
        ' shorter than the pattern.
        Return Format(v, str_format).PadLeft(str_format.Length)
    End Function

    Public Shared Function Bis(ByVal s As String, ByVal c As Char) As String
        If s Is Nothing Then Return ""
        Dim idx = s.IndexOf(c)
        If idx = -1 Then Return s
        Return s.Substring(0, idx)
    End Function

    Public Shared Function Split(ByVal s As String, ByVal c() As Char) As List(Of String)
        Split = New List(Of String)
        If s Is Nothing Then Exit Function


        Dim current = ""
        For Each x In s
            If c.Contains(x) Then
                ' Consecutive separators yield no empty entries, so "a,,b" gives {"a", "b"}.
                If current <> "" Then Split.Add(current)
                current = ""
            Else
                current += x
            End If
        Next
        If current <> "" Then Split.Add(current)
    End Function
End Class
