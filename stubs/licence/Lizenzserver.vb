' Stand-in for the licence server of Calleza (stubs/licence). It is no licence server: every
' request, whatever its path or query, gets an empty answer (HTTP 200, no text), which the
' program's registration (c_geometry.r) takes as a refusal. It never confirms a key.
' Start: mono stubs/licence/bin/Debug/net48/Lizenzserver.exe [port]   (default 8642)
' The program finds it through the setting CALLEZA_HOST (internet.host), e.g. http://localhost:8642/

''' <summary>
''' HTTP listener on this machine that refuses every registration request.
''' </summary>
Public Class Lizenzserver
    Private listener As System.Net.HttpListener
    Private worker As System.Threading.Thread

    ''' <summary>
    ''' Number of requests answered so far.
    ''' </summary>
    Public anfragen As Integer = 0

    ''' <summary>
    ''' Path and query of the last request.
    ''' </summary>
    Public letzte_anfrage As String = ""

    Public Sub start(ByVal port As Integer)
        listener = New System.Net.HttpListener
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        worker = New System.Threading.Thread(AddressOf bedienen)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub [stop]()
        Try
            listener.Stop()
            listener.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub bedienen()
        While listener.IsListening
            Dim context As System.Net.HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            letzte_anfrage = context.Request.Url.PathAndQuery
            anfragen += 1
            ' Refusal: an empty answer.
            context.Response.StatusCode = 200
            context.Response.ContentLength64 = 0
            context.Response.Close()
        End While
    End Sub
End Class

Module Programm
    Sub Main(ByVal args As String())
        Dim port As Integer = 8642
        If args.Length > 0 Then port = CInt(args(0))
        Dim server As New Lizenzserver
        server.start(port)
        Console.WriteLine("Licence stand-in on http://localhost:" & port & "/ (refuses every request)")
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub
End Module
