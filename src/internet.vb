' Exchanges files and text with a server script, building each URL by prefixing ds(host) to the
' given path. The uploads add version, pass and other query fields. Each routine catches every
' exception and reports failure only as an empty string, False or nothing at all, so callers
' cannot tell a network error from an empty reply. mywebclient gives the downloads a per-request
' timeout.
Imports System
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography

Module internet
    Public host As String = If(Environment.GetEnvironmentVariable("CALLEZA_HOST"), "http://localhost:8642/") ' Server of the program: setting CALLEZA_HOST, else this machine (stubs/licence)
    Public pass As Integer = 0

    Sub open_browser(ByVal adresse As String)
        Try
            Process.Start(adresse)
        Catch ex As Exception

        End Try

    End Sub


    Class mywebclient
        Inherits WebClient

        Private timeout As Integer = 500
        Public Sub New(ByVal timeout As Integer)
            MyBase.New()
            Me.timeout = timeout
        End Sub

        ''' <summary>
        ''' Applies the constructor's timeout in milliseconds to every request this client creates,
        ''' replacing the 500 default.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal address As Uri) As WebRequest
            Dim w As WebRequest = MyBase.GetWebRequest(address)
            w.Timeout = timeout
            Return w
        End Function
    End Class

    Function send_file(ByVal datei As String, zielname As String, ByVal targetscript As String, Optional ByVal id As String = "") As String
        'Datei soll eher klein sein, daher kleine Begrenzung festsetzen 2000kb
        If datei = "" OrElse Not File.Exists(datei) OrElse New FileInfo(datei).Length > 2048000 Then Return ""
        Try
            Dim client As New WebClient()
            client.Headers.Add("Content-Type", "binary/octet-stream")


            ' The version is c_build times 1000, rounded, so a c_build of 1.234 sends
            ' version=1234.
            Dim data = client.UploadFile(New Uri(ds(host) & targetscript & "?version=" & Math.Round(c_build * 1000) & "&pass=" & CStr(pass * 3.ToString()) & "&id=" & id & "&ziel=" & zielname), datei)
            ' The server's reply is decoded as ASCII text.
            Dim dateiinhalt = Encoding.ASCII.GetString(data)
            Return dateiinhalt
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Sub send_string(ByVal msg As String, ByVal targetscript As String)
        Try
            Dim client As New WebClient()
            ' Fire and forget: the upload runs asynchronously with an empty body, and msg is
            ' escaped so it travels safely in the query.
            client.UploadStringAsync(New Uri(ds(host) & targetscript & "?version=" & Math.Round(c_build * 1000) & "&pass=" & CStr(pass * 3.ToString()) & "&msg=" & Uri.EscapeDataString(msg)), "")

        Catch ex As Exception
        End Try
    End Sub

    Function download_file(ByVal url As String, ByVal datei As String, Optional ByVal timeout As Integer = 2000) As Boolean
        Try
            Dim client As New mywebclient(timeout)
            client.DownloadFile(ds(host) & url, datei)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function download_string(ByVal url As String, Optional ByVal timeout As Integer = 500) As String
        Try
            Dim client As New mywebclient(timeout)
            ' Uses a 500 ms timeout by default, shorter than download_file's 2000.
            Return client.DownloadString(ds(host) & url)
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Module
