''' <summary>
''' Processes pending window messages, then blocks the calling thread for zeit milliseconds.
''' </summary>
Module Sonderfunktionen
    Sub schlafen(Optional ByVal zeit As Integer = 10)
        Application.DoEvents()
        System.Threading.Thread.Sleep(zeit)
    End Sub


End Module
