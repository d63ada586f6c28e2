Imports System.IO
''' <summary>
''' Writes lines of text to a file that is created or overwritten at construction, using the chosen
''' encoding, which is ASCII unless given.
''' </summary>
Public Class writetext
    Dim fs As FileStream
    Dim sw As StreamWriter

    Sub New(dateiname As String, Optional encoder As encoders = encoders.ASCII)
        ' An empty name or a failed open leaves sw as Nothing, so writeline and close then do
        ' nothing.
        If dateiname = "" Then Exit Sub
        Try
            fs = New FileStream(dateiname, FileMode.Create)
            sw = New StreamWriter(fs, get_encoder(encoder))
        Catch ex As Exception
            hinweisbox("hw_dateizugriff", strlist(dateiname, "", ""))
        End Try

    End Sub

    Sub writeline(s As String)
        If sw Is Nothing Then Exit Sub
        sw.WriteLine(s)
    End Sub

    Sub close()
        If sw Is Nothing Then Exit Sub
        sw.Close()
        fs.Close()
    End Sub


End Class
