' Reads and writes whole text files or line lists, reporting failures instead of throwing.
' Read_Textdatei loads a file as one UTF-8 string, the list readers go through read_text line by
' line, and both writers go through the list overload of Write_Textdatei. Append_Textdatei
' rewrites a file as its old text plus new text. read_text and write_text each hold an open stream
' until close or Dispose.
Imports System.Text
Imports System.IO

Public Module textfiles

  Public Function Read_Textdatei(name As String) As String
    ' Stays "" on a missing file or a caught error, so the caller cannot tell these apart from an
    ' empty file.
    Dim s As String = ""
    Try
      If File.Exists(name) = False Then
        dp("!!! Datei nicht gefunden: " + name, "", "", "", "", "", "", "", "", "", "", "")
        Return ""
      End If
      Using fs As New IO.FileStream(name, FileMode.Open, FileAccess.Read)
        Using sr As New StreamReader(fs, Encoding.UTF8)
          s = sr.ReadToEnd
        End Using
      End Using
    Catch ex As Exception
      Hinweis("msg_file_error", strlist(name, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing), True)
    End Try
    Return s
  End Function

  Public Function Read_Textdatei_toupper(name As String) As List(Of String)
    Dim ls As New List(Of String)
    Dim R As New read_text(name, e_encoder.ASCII)
    ' On a failed open the streams are Nothing, so eof would throw; the empty list is returned
    ' instead.
    If R.invalid Then Return ls
    While R.eof = False
      ' Each line is uppercased with the EN_US culture, then trimmed.
      ls.Add(R.readline.ToUpper(EN_US).Trim)
    End While
    R.close()
    Return ls
  End Function

  Public Function Read_Textdatei_lines(name As String) As List(Of String)
    Dim ls As New List(Of String)
    Dim R As New read_text(name, e_encoder.UTF8)
    If R.invalid Then Return ls
    While R.eof = False
      ls.Add(R.readline)
    End While
    R.close()
    Return ls
  End Function


  Public Sub Write_Textdatei(name As String, s As String, Optional encoder As e_encoder = e_encoder.UTF8, Optional modus As FileMode = FileMode.Create)
    ' The single string goes through strlist to the list overload, so one WriteLine handles it
    ' there.
    Write_Textdatei(name, strlist(s, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing), encoder, modus)
  End Sub


  Public Sub Write_Textdatei(name As String, zeilen As List(Of String), Optional encoder As e_encoder = e_encoder.UTF8, Optional modus As FileMode = FileMode.Create)
    Try
      ' With the default FileMode.Create an existing file is truncated; with FileMode.Append lines
      ' go after the old content.
      Using fs As New IO.FileStream(name, modus)
        Using sw As New StreamWriter(fs, get_encoder(encoder))
          For Each zeile As String In zeilen
            ' WriteLine puts a line break after every entry, the last one included.
            sw.WriteLine(zeile)
          Next
        End Using
      End Using
    Catch ex As Exception
      Hinweis("msg_file_error", strlist(name, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing), True)
    End Try
  End Sub

  Public Function Append_Textdatei(name As String, s As String, Optional check_dublicate As Boolean = False) As Boolean
    Dim t As String = Read_Textdatei(name)
    ' The duplicate test looks for a substring anywhere in the file, not a whole line, and applies
    ' only when check_dublicate is set.
    If t.Contains(s) AndAlso check_dublicate Then
      'doppeltes einfügen findet nicht statt 
    Else
      ' The file is rewritten in full as UTF-8. For a file holding "x" plus a line break,
      ' appending "y" gives "x", a line break, "y", a line break. True comes back even when the
      ' write fails.
      Write_Textdatei(name, t & s, e_encoder.UTF8, FileMode.Create)
      Return True
    End If
    ' Reached only when the text was already present and check_dublicate is set.
    Return False
  End Function

End Module

Public Class read_text
  Implements IDisposable

  Public fs As FileStream
  Public sr As StreamReader
  Public invalid As Boolean = False
  Public text As String = ""
  Private name As String = ""

  Public Sub New(name As String, Optional encoder As e_encoder = e_encoder.ASCII)
    Me.name = name
    Try
      fs = New IO.FileStream(name, FileMode.Open, FileAccess.Read)
      sr = New StreamReader(fs, get_encoder(encoder))
    Catch ex As Exception
      ' fs and sr stay Nothing, so callers must test invalid before eof, readline or seek.
      invalid = True
      Hinweis("msg_file_error", strlist(name, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing), True)
    End Try
  End Sub

  Public Sub seek_start()
    fs.Seek(0, System.IO.SeekOrigin.Begin)
  End Sub

  Public Sub seek(position As Integer)
    fs.Seek(position, System.IO.SeekOrigin.Begin)
  End Sub

  Public Function eof() As Boolean
    Return sr.EndOfStream
  End Function

  Public Function length() As Integer
    Return CInt(fs.Length)
  End Function

  Public Function readline() As String
    Return sr.ReadLine()
  End Function

  Public Sub close()
    ' The Nothing checks let close and Dispose run after a failed constructor.
    If sr IsNot Nothing Then sr.Close()
    If fs IsNot Nothing Then fs.Close()
  End Sub

  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      Me.close()
    End If
  End Sub

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

End Class

Public Class write_text
  Implements IDisposable

  Private fs As FileStream
  Private sw As StreamWriter
  Public invalid As Boolean = False
  Private name As String = "dummy"

  Public Sub New(name As String, Optional encoder As e_encoder = e_encoder.ASCII)
    Me.name = name
    ' With an empty name nothing is opened and invalid stays False, so w silently writes nothing.
    If name = "" Then Exit Sub
    Try
      ' FileMode.Create truncates an existing file.
      fs = New IO.FileStream(name, FileMode.Create)
      sw = New StreamWriter(fs, get_encoder(encoder))
    Catch ex As Exception
      invalid = True
      Hinweis("msg_file_error", strlist(name, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing), True)
    End Try
  End Sub

  Public Sub w(s As String)
    If sw IsNot Nothing Then sw.WriteLine(s)
  End Sub

  Public Sub close()
    If sw IsNot Nothing Then sw.Close()
    If fs IsNot Nothing Then fs.Close()
  End Sub

  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      Me.close()
    End If
  End Sub

  Public Overloads Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

End Class
