Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography

''' <summary>
''' Reads the binary format written by writefile. Each io overload fills its ByRef argument, so
''' fields must be read in exactly the order and types they were written.
''' </summary>
Public Class readfile

#Region " open in Streams "

    Private fs As FileStream
    Private ms As MemoryStream
    Private co As GZipStream
    Private cs As CryptoStream
    Public br As BinaryReader


#Region " open file "

    ''' <summary>
    ''' Set when opening the file failed; br may then be unset, so callers have to check this flag
    ''' before reading.
    ''' </summary>
    Public invalid As Boolean = False
    Public Sub New(ByVal dateiname As String, Optional ByVal c As Boolean = False)
        Try
            ' last_file holds the name of the open file until close clears it.
            last_file = dateiname
            fs = New FileStream(dateiname, FileMode.Open, FileAccess.Read)
            If c Then
                ' Decryption uses DES with ck as both key and IV, and reading goes straight
                ' through the CryptoStream without decompression.
                Dim provider = (New DESCryptoServiceProvider With {.Key = ck, .IV = ck}).CreateDecryptor()
                cs = New CryptoStream(fs, provider, CryptoStreamMode.Read)
                br = New BinaryReader(cs)
            Else
                'Compress
                Dim c2 As Integer = 0 'Muss(!) über ints gehen da sonst stets overflow
                ' Sums the first four bytes to tell gzip files from plain ones; ReadByte returns
                ' -1 past the end, so even very short files still produce a sum.
                For n = 0 To 3
                    c2 += fs.ReadByte
                Next
                ' Rewinds the stream so that whichever reader is chosen starts at the first byte.
                fs.Seek(0, SeekOrigin.Begin)

                ' A sum of 178 selects decompression; any other sum reads the file uncompressed.
                If c2 = 178 Then
                    co = New GZipStream(fs, CompressionMode.Decompress)
                    ' The decompressed data is first copied into memory so that BaseStream.Length
                    ' and Position work for eof, which a GZipStream cannot support.
                    br = New BinaryReader(puffer(co))
                Else
                    br = New BinaryReader(fs)
                End If
            End If

        Catch ex As Exception
            Me.invalid = True
            hinweisbox("msg_file_error", strlist(dateiname, Nothing, Nothing), True)
        End Try
    End Sub
#End Region
#Region " eof? "
    Public Function eof() As Boolean
        ' End of data is reached when the underlying stream's position equals its length.
        eof = (br.BaseStream.Position = br.BaseStream.Length)
    End Function

    Private Shared Function puffer(ByVal quelle As Stream) As MemoryStream
        Dim ziel As New MemoryStream()
        quelle.CopyTo(ziel)
        ' Rewound so that reading starts at the first copied byte.
        ziel.Position = 0
        Return ziel
    End Function
#End Region

#Region " open from stream "
    ''' <summary>
    ''' Byte arrays and memory streams are always treated as gzip data, matching what writefile
    ''' produces for a MemoryStream.
    ''' </summary>
    Public Sub New(ByVal stream As Byte())
        ms = New MemoryStream(stream)
        co = New GZipStream(ms, CompressionMode.Decompress)
        br = New BinaryReader(puffer(co))
    End Sub
    Public Sub New(ByVal ms As MemoryStream)
        co = New GZipStream(ms, CompressionMode.Decompress)
        br = New BinaryReader(puffer(co))
    End Sub
#End Region

#Region " close file "
    Public Sub close()
        ' Closes the reader first, then each stream that was opened; streams that were never
        ' created are still Nothing and are skipped.
        br.Close()
        If cs IsNot Nothing Then
            cs.Close()
        End If
        If co IsNot Nothing Then
            co.Close()
        End If
        If fs IsNot Nothing Then
            fs.Close()
        End If
        If ms IsNot Nothing Then
            ms.Close()
        End If
        last_file = ""
    End Sub
#End Region
#End Region

#Region "standardtypen"
#Region "einheit"
    Public Sub io(ByRef value As einheit)
        ' einheit is stored as a single byte.
        value = br.ReadByte
    End Sub
#End Region
#Region "byte"
    Public Sub io(ByRef value As Byte)
        value = br.ReadByte
    End Sub
#End Region
#Region "keys"
    Public Sub io(ByRef value As Windows.Forms.Keys)
        ' Keys are stored as a 32-bit integer.
        value = br.ReadInt32()
    End Sub
#End Region
#Region "int"
    Public Sub io(ByRef value As Integer)
        value = br.ReadInt32
    End Sub
#End Region
#Region "String"
    Public Sub io(ByRef value As String)
        value = br.ReadString
    End Sub
#End Region
#Region "Boolean"
    Public Sub io(ByRef value As Boolean)
        value = br.ReadBoolean()
    End Sub
#End Region
#Region "Double mit ud"
    Public Sub io(ByRef value As Double, ByVal ud As my_ud)
        value = br.ReadDouble()
        ' The value read is also passed on to ud.
        ud.value = value
    End Sub
#End Region
#Region "double[]"
    Public Sub io(ByRef value As Double())
        ' No count is stored, so the array must already have the written length, and exactly that
        ' many doubles are read.
        For i As Integer = 0 To UBound(value)
            value(i) = br.ReadDouble
        Next
    End Sub
#End Region
#Region "double"
    Public Function io(ByRef value As Double) As Double
        value = br.ReadDouble
        Return value
    End Function
#End Region
#Region "single"
    'Single wird von writefile als Double geschrieben
    Public Sub io(ByRef value As Single)
        value = br.ReadDouble
    End Sub
#End Region
#End Region

#Region "Extended Types"
#Region "punktstruktur"
    ''' <summary>
    ''' Reads x, y, z and r in the order writefile writes them, and also returns the filled point.
    ''' </summary>
    Public Function io(ByRef value As punktstruktur) As punktstruktur
        io(value.x)
        io(value.y)
        io(value.z)
        io(value.r)

        Return value
    End Function
#End Region
#Region "linienstruktur"
    ''' <summary>
    ''' Field order must match writefile.io(linienstruktur) exactly; any change has to be made in
    ''' both places.
    ''' </summary>
    Public Function io(ByRef l As linienstruktur) As linienstruktur
        io(l.p1)
        io(l.p2)
        io(l.objekt)
        io(l.layer)
        io(l.int_tag)
        io(l.ellipse)
        io(l.paint)
        io(l.aktiv)
        io(l.visible)
        Return l
    End Function
    Public Function readint32() As Integer
        Return br.ReadInt32
    End Function
    Public Function readboolean() As Boolean
        Return br.ReadBoolean
    End Function
    Public Function readdouble() As Double
        Return br.ReadDouble
    End Function
    'Single steht als Double in der Datei (writefile hat kein Single)
    Public Function readsingle() As Single
        Return CSng(br.ReadDouble)
    End Function
    Public Function readstring() As String
        Return br.ReadString()
    End Function
    ''' <summary>
    ''' Same sequence as io(linienstruktur), filling the function's own return value field by field.
    ''' </summary>
    Public Function readline() As linienstruktur
        io(readline.p1)
        io(readline.p2)
        io(readline.objekt)
        io(readline.layer)
        io(readline.int_tag)
        io(readline.ellipse)
        io(readline.paint)
        io(readline.aktiv)
        io(readline.visible)
    End Function
#End Region
#Region "int[]"
    Public Sub io(ByRef value As Integer())
        For i As Integer = 0 To UBound(value)
            value(i) = br.ReadInt32
        Next
    End Sub
#End Region
#Region "List(Integer)"
    Public Sub io(ByRef items As List(Of Integer))
        ' The leading count is evaluated once, as the loop bound. Items are appended to the given
        ' list without clearing it, and a count of 0 reads nothing more.
        For i As Integer = 0 To readint32() - 1
            items.Add(readint32)
        Next
    End Sub
#End Region
#Region "List(Double)"
    Public Sub io(ByRef items As List(Of Double))
        For i As Integer = 0 To readint32() - 1
            items.Add(readdouble)
        Next
    End Sub
#End Region
#Region "List(Of c_kontur)"
    Public Sub io(ByRef items As List(Of c_kontur))
        For i As Integer = 0 To readint32() - 1
            ' Each contour reads its own data from this reader through its constructor.
            items.Add(New c_kontur(Me))
        Next
    End Sub
#End Region
#Region "List(Of linienstruktur)"
    Public Sub io(ByRef items As List(Of linienstruktur))
        For i As Integer = 0 To readint32() - 1
            ' A fresh line is filled by io, and the returned copy is added to the list.
            items.Add(io(New linienstruktur))
        Next
    End Sub
#End Region
#Region "List(Of c_bogenkontur)"
    Public Sub io(ByRef items As List(Of c_bogenkontur))
        For i As Integer = 0 To readint32() - 1
            items.Add(New c_bogenkontur(Me))
        Next
    End Sub
#End Region
#End Region

End Class
