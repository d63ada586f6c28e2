''' <summary>
''' Eine Klasse zum Lesen und Schreiben (GZip, BinaryWriter) mit Versionskopf: beim Schreiben wird
''' aktuelle_version als erstes Int32 geschrieben, beim Lesen steht es in Version. Die io-Aufrufe
''' lesen oder schreiben je nach Read, so dass ein opensave beides erledigt.
''' </summary>
Public Class binaryfile
    ''' <summary>
    ''' Written as the first Int32 of every file this class writes. When reading, the file's own
    ''' value lands in Version, so callers can compare it against this one.
    ''' </summary>
    Public Const aktuelle_version As Integer = 10000

    Private fs As System.IO.FileStream
    Private ms As System.IO.MemoryStream
    Private co As System.IO.Compression.GZipStream
    Private cs As System.Security.Cryptography.CryptoStream
    Private br As System.IO.BinaryReader
    Private bw As System.IO.BinaryWriter

    ''' <summary>
    ''' Set when opening fails, and the reader or writer may then be missing. Callers must check it
    ''' before any io call, because those calls use br or bw without a check.
    ''' </summary>
    Public Invalid As Boolean = False
    Public Version As Integer = 0
    ''' <summary>
    ''' Decides the direction of every IO_ and io call, so one routine passing its fields by
    ''' reference both saves and loads them, provided it keeps the same order.
    ''' </summary>
    Public Read As Boolean = True

    ''' <summary>
    ''' read: True liest, False schreibt. c: verschlüsselt wie readfile/writefile. Der vierte Wert
    ''' wird von allen Aufrufern mit False übergeben und hat keine Wirkung.
    ''' </summary>
    Public Sub New(ByVal dateiname As String, ByVal read As Boolean, ByVal c As Boolean, ByVal reserve As Boolean)
        Me.Read = read
        Try
            If read Then
                ' Holds the open file's name until Close clears it.
                last_file = dateiname
                fs = New System.IO.FileStream(dateiname, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                If c Then
                    Dim provider = (New System.Security.Cryptography.DESCryptoServiceProvider With {.Key = ck, .IV = ck}).CreateDecryptor()
                    cs = New System.Security.Cryptography.CryptoStream(fs, provider, System.Security.Cryptography.CryptoStreamMode.Read)
                    br = New System.IO.BinaryReader(cs)
                Else
                    'GZip erkennen wie readfile: 1F 8B 08 00 ergibt 178
                    Dim c2 As Integer = 0
                    ' ReadByte gives -1 at the end, so a file shorter than four bytes sums lower
                    ' and is read as plain binary.
                    For i = 0 To 3
                        c2 += fs.ReadByte
                    Next
                    ' Rewinds so that either reader starts at the version header.
                    fs.Seek(0, System.IO.SeekOrigin.Begin)
                    If c2 = 178 Then
                        co = New System.IO.Compression.GZipStream(fs, System.IO.Compression.CompressionMode.Decompress)
                        br = New System.IO.BinaryReader(co)
                    Else
                        br = New System.IO.BinaryReader(fs)
                    End If
                End If
                ' Reading the header inside the Try means an empty or unreadable file sets Invalid
                ' here rather than failing at the first io call.
                Version = br.ReadInt32
            Else
                ' FileMode.Create empties an existing file at once, before any data is written.
                fs = New System.IO.FileStream(dateiname, System.IO.FileMode.Create)
                If c Then
                    Dim provider = (New System.Security.Cryptography.DESCryptoServiceProvider With {.Key = ck, .IV = ck}).CreateEncryptor()
                    cs = New System.Security.Cryptography.CryptoStream(fs, provider, System.Security.Cryptography.CryptoStreamMode.Write)
                    bw = New System.IO.BinaryWriter(cs)
                Else
                    ' Unencrypted files are always written compressed, though reading also accepts
                    ' uncompressed ones.
                    co = New System.IO.Compression.GZipStream(fs, System.IO.Compression.CompressionMode.Compress)
                    bw = New System.IO.BinaryWriter(co)
                End If
                Version = aktuelle_version
                bw.Write(Version)
            End If
        Catch ex As Exception
            Invalid = True
            hinweisbox("msg_file_error", strlist(dateiname, Nothing, Nothing), True)
        End Try
    End Sub

    ''' <summary>
    ''' Liest aus einem GZip-Datenblock (z. B. einer Ressource); c wie oben, stets False übergeben.
    ''' </summary>
    Public Sub New(ByVal daten As Byte(), ByVal c As Boolean)
        Me.Read = True
        Try
            ms = New System.IO.MemoryStream(daten)
            co = New System.IO.Compression.GZipStream(ms, System.IO.Compression.CompressionMode.Decompress)
            br = New System.IO.BinaryReader(co)
            Version = br.ReadInt32
        Catch ex As Exception
            ' Unlike the file constructor, no message is shown; only Invalid reports the failure.
            Invalid = True
        End Try
    End Sub

    ''' <summary>
    ''' The writer closes first, so its data passes through the GZip or crypto stream into the file
    ''' before the FileStream closes.
    ''' </summary>
    Public Sub Close()
        If br IsNot Nothing Then br.Close()
        If bw IsNot Nothing Then bw.Close()
        If cs IsNot Nothing Then cs.Close()
        If co IsNot Nothing Then co.Close()
        If fs IsNot Nothing Then fs.Close()
        If ms IsNot Nothing Then ms.Close()
        last_file = ""
    End Sub

#Region "IO"
    Public Sub IO_I(ByRef value As Integer)
        If Read Then value = br.ReadInt32 Else bw.Write(value)
    End Sub
    Public Sub IO_D(ByRef value As Double)
        If Read Then value = br.ReadDouble Else bw.Write(value)
    End Sub
    Public Sub IO_S(ByRef value As String)
        If Read Then
            value = br.ReadString
        Else
            ' Nothing is stored as an empty string, so it reads back as "" rather than Nothing.
            If value Is Nothing Then value = ""
            bw.Write(value)
        End If
    End Sub
    Public Sub IO_S(ByRef value As Char)
        If Read Then value = br.ReadChar Else bw.Write(value)
    End Sub
    Public Sub IO_Bool(ByRef value As Boolean)
        If Read Then value = br.ReadBoolean Else bw.Write(value)
    End Sub

    Public Sub io(ByRef value As String)
        IO_S(value)
    End Sub
    Public Sub io(ByRef value As Boolean)
        IO_Bool(value)
    End Sub
    Public Sub io(ByRef value As Double)
        IO_D(value)
    End Sub
    ''' <summary>
    ''' Four doubles in the fixed order x, y, z, r. The file carries no field names, so reading
    ''' depends on this order alone.
    ''' </summary>
    Public Sub io(ByRef value As s_punkt)
        IO_D(value.x)
        IO_D(value.y)
        IO_D(value.z)
        IO_D(value.r)
    End Sub
#End Region

End Class
