Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography

''' <summary>
''' Writes the binary format that readfile reads. Each io overload writes one value, and lists are
''' prefixed with their count so the reader knows how many items follow.
''' </summary>
Public Class writefile

#Region " open in Streams "

    Private fs As FileStream
    Private co As GZipStream
    Private cs As CryptoStream
    Public bw As BinaryWriter

    Public invalid As Boolean = False
#Region " open file "

    Public Sub New(ByVal dateiname As String, Optional ByVal c As Boolean = False)
        Try

            ' FileMode.Create replaces any existing file with the same name.
            fs = New FileStream(dateiname, FileMode.Create)
            If c Then
                ' Encrypted files use DES with ck as both key and IV and are not compressed, so
                ' readfile must be opened with the same flag.
                Dim provider = (New DESCryptoServiceProvider With {.Key = ck, .IV = ck}).CreateEncryptor()
                cs = New CryptoStream(fs, provider, CryptoStreamMode.Write)
                bw = New BinaryWriter(cs)
            Else
                ' Unencrypted files are always gzip-compressed, and readfile recognises them by
                ' the sum of their first four bytes.
                co = New GZipStream(fs, CompressionMode.Compress)
                bw = New BinaryWriter(co)
            End If
        Catch ex As Exception
            Me.invalid = True
            hinweisbox("msg_file_error", strlist(dateiname, Nothing, Nothing), True)
        End Try
    End Sub
#End Region
#Region " open to stream "
    Public Sub New(ByVal ms As MemoryStream)
        Try
            ' Stream output is always gzip-compressed, as the stream constructors of readfile
            ' expect.
            co = New GZipStream(ms, CompressionMode.Compress)
            bw = New BinaryWriter(co)
        Catch ex As Exception
            Me.invalid = True
        End Try
    End Sub
#End Region
#Region " close file "
    Public Sub close()
        ' Closing the writer first pushes its buffered bytes into the compressing or encrypting
        ' stream before the file closes; gzip output is complete only after this point.
        bw.Close()
        If cs IsNot Nothing Then
            cs.Flush()
            cs.Close()
        End If
        If co IsNot Nothing Then
            co.Close()
        End If
        If fs IsNot Nothing Then
            fs.Close()
        End If
    End Sub
#End Region
#End Region

#Region "standardtypen"
#Region "byte"
    Public Sub io(ByVal value As Byte)
        bw.Write(value)
    End Sub
#End Region
#Region "int"
    Public Sub io(ByVal value As Integer)
        bw.Write(value)
    End Sub
#End Region
#Region "int[]"
    Public Sub io(ByVal value As Integer())
        ' Writes no count, so the reader must size its array to match.
        For i As Integer = 0 To UBound(value)
            bw.Write(value(i))
        Next
    End Sub
#End Region
#Region "string"
    Public Sub io(ByVal value As String)
        ' Nothing is written as an empty string and therefore reads back as an empty string.
        If value Is Nothing Then value = ""
        bw.Write(value)
    End Sub
#End Region
#Region "Boolean"
    Public Sub io(ByVal value As Boolean)
        bw.Write(value)
    End Sub
#End Region
#Region "double[]"
    Public Sub io(ByVal value As Double())
        For i As Integer = 0 To UBound(value)
            bw.Write(value(i))
        Next
    End Sub
#End Region
#Region "double"
    Public Sub io(ByVal value As Double)
        bw.Write(value)
    End Sub
#End Region
#End Region

#Region "Extended Types"
#Region "punktstruktur"
    ''' <summary>
    ''' The order x, y, z, r must match readfile.io(punktstruktur).
    ''' </summary>
    Public Sub io(ByVal value As punktstruktur)
        io(value.x)
        io(value.y)
        io(value.z)
        io(value.r)
    End Sub
#End Region
#Region "linienstruktur"
    ''' <summary>
    ''' Field order must stay in step with readfile.io(linienstruktur) and readline.
    ''' </summary>
    Public Sub io(ByVal l As linienstruktur)
        io(l.p1)
        io(l.p2)
        io(l.objekt)
        io(l.layer)
        io(l.int_tag)
        io(l.ellipse)
        io(l.paint)
        io(l.aktiv)
        io(l.visible)
    End Sub
#End Region
#Region "List(Of Integer)"
    Public Sub io(ByVal items As List(Of Integer))
        ' Writes the count first and then the values, the layout that readfile.io(List(Of
        ' Integer)) relies on.
        io(items.Count)
        For Each s As Integer In items
            io(s)
        Next
    End Sub
#End Region
#Region "List(Double)"
    Public Sub io(ByVal items As List(Of Double))
        io(items.Count)
        For Each s As Double In items
            io(s)
        Next
    End Sub
#End Region
#Region "List(Of c_kontur)"
    Public Sub io(ByVal items As List(Of c_kontur))
        io(items.Count)
        For Each s As c_kontur In items
            ' Each contour writes itself, so its layout must match the c_kontur constructor that
            ' takes a readfile.
            s.save(Me)
        Next
    End Sub
#End Region
#Region "List(Of linienstruktur)"
    Public Sub io(ByVal items As List(Of linienstruktur))
        io(items.Count)
        For Each s As linienstruktur In items
            io(s)
        Next
    End Sub
#End Region
#Region "List(Of c_bogenkontur)"
    Public Sub io(ByVal items As List(Of c_bogenkontur))
        io(items.Count)
        For Each s As c_bogenkontur In items
            ' Each c_bogenkontur writes itself through write, and its readfile constructor reads
            ' it back.
            s.write(Me)
        Next
    End Sub
#End Region

#End Region


End Class
