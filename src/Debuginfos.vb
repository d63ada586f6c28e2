Module debuginfos

    Public last_binary_file As String = ""
    Public last_text_file As String = ""

    ''' <summary>
    ''' A line for the debug output.
    ''' </summary>
    Public Sub debugstr(ByVal s As String)
        Debug.WriteLine(s)
    End Sub

    ''' <summary>
    ''' Debug print of several values on one line.
    ''' </summary>
    Public Sub dp(ByVal ParamArray werte() As Object)
        Debug.WriteLine(String.Join(" ", werte))
    End Sub

End Module
