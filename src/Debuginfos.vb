Module debuginfos

    Public last_binary_file As String = ""
    Public last_text_file As String = ""

End Module
