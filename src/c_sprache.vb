' Holds one language's translation entries and turns ids into text. Setting Code clears the list
' and reloads it from the embedded resource, then the update file, then the export file, and each
' later source replaces entries with the same id. translate falls back to the base language,
' expands {id} references and fills in parameters. change_item and reset_rts save the own entries
' back to the export file.
Imports System.IO
Imports System.IO.Path
Imports Calleza.Sprachfunktionen


Public Class c_sprache
    Public Items As New List(Of c_spracheintrag)

    ''' <summary>
    ''' Defaults to "de" on a German system and to "en" otherwise.
    ''' </summary>
    Private _Code As String = iftrue(Sprachfunktionen.computer_deutsch, "de", "en")

    Public Property Code As String
        Get
            Return _Code
        End Get
        Set(value As String)
            _Code = value
            Items = New List(Of c_spracheintrag)
            ' An empty code leaves the list empty.
            If _Code <> "" Then

                If Get_Res(languageresource) IsNot Nothing Then read(New binaryfile(Get_Res(languageresource), False))

                If File_Exists(updatefile) Then read(New binaryfile(updatefile, True, False, False))
                If File_Exists(exportfile) Then read(New binaryfile(exportfile, True, False, False))

            End If
        End Set
    End Property

    Public Sub read(ByVal f As binaryfile)
        ' Files that are invalid or older than version 10000 are closed unread.
        If f.Invalid OrElse f.Version < 10000 Then
            f.Close()
            Exit Sub
        End If

        ' The count is read once as the loop bound. Entries with an empty id are still read, which
        ' keeps the file position right, but they are not added.
        For n As Integer = 0 To f.read_int32 - 1
            Dim i As New c_spracheintrag(f)

            If i.id Is Nothing OrElse i.id = "" Then Continue For

            ' Removing first keeps ids unique. If the id is absent, Remove does nothing.
            Items.Remove(get_item(i.id))
            Items.Add(i)
        Next
        f.Close()
    End Sub
    Public Sub save(ByVal file As String, ByVal own As Boolean, ByVal rts As Boolean)
        Dim f As New binaryfile(file, False, False, False)
        ' The count written first must match the entries written below, which is why count_items
        ' uses the same filter. Both flags False writes every entry; otherwise only entries whose
        ' own or rts flag matches a requested flag are written.
        f.IO_I(count_items(own, rts))


        For Each i As c_spracheintrag In Items
            If ((Not own AndAlso Not rts) OrElse (own AndAlso i.own) OrElse (rts AndAlso i.rts)) Then
                i.opensave(f)
            End If
        Next


        f.Close()
    End Sub

    Public Function count_items(ByVal own As Boolean, ByVal rts As Boolean) As Integer
        count_items = Nothing
        For Each i As c_spracheintrag In Items
            If ((Not own AndAlso Not rts) OrElse (own AndAlso i.own) OrElse (rts AndAlso i.rts)) Then
                count_items += 1
            End If
        Next
    End Function

    Public Function exportfile() As String
        Return Dir.Data + "\lng_" + Code + ".dat"
    End Function
    Public Function updatefile() As String
        Return Dir.Data + "\lng_update_" + Code + ".dat"
    End Function
    Private Function languageresource() As String
        Return "lng_" + Code
    End Function

    Public Function id_exists(ByVal id As String) As Boolean
        Return get_item(id) IsNot Nothing
    End Function
    Public Function id_translated(ByVal id As String) As Boolean
        If Not id_exists(id) Then Return False
        Return get_item(id).text <> ""
    End Function
    Public Function get_item(ByVal id As String) As c_spracheintrag
        If id Is Nothing OrElse id = "" Then Return Nothing
        For Each item In Items
            If item.id = id Then Return item
        Next
        Return Nothing
    End Function
    Public Sub change_item(ByVal id As String, ByVal änderung As String, ByVal status As Integer)
        ' Saving to the export file matters because Code loads it last, so the change overrides
        ' the resource text on the next load.
        Items.Remove(get_item(id))
        Items.Add(New c_spracheintrag(id, änderung, status))
        save(exportfile, True, False)
    End Sub

    Public Function translate(ByVal id As String, Optional ByVal parameter As List(Of String) = Nothing, Optional ByVal translate_klammern As Boolean = True, Optional fallback As Boolean = True) As String
        If id = "" Then Return ""
        ' Pieces after ';' are appended to parameter, and a list passed in by the caller is
        ' changed. Example: "msg;a;b" adds "a" and "b".
        Dim parts = Split(id, ";")
        For n = 1 To UBound(parts)
            If parameter Is Nothing Then parameter = New List(Of String)
            parameter.Add(parts(n))
        Next
        id = str_bis(id, ";")

        Dim item = Me.get_item(id)
        If item Is Nothing OrElse item.text = "" Then
            ' The base-language call passes fallback False, so it cannot fall back again. An
            ' existing entry with empty text and fallback False returns that empty text.
            If fallback Then Return basissprache.translate(id, parameter, translate_klammern, False)
        End If
        If item Is Nothing AndAlso Not fallback Then Return ""

        translate = item.text

        If translate_klammern Then translate = replace_klammern(translate, id)

        If parameter IsNot Nothing Then
            For i = 0 To parameter.Count - 1
                ' Each parameter fills the first remaining "<>" and every "<i+1>". Example: "Datei
                ' <> fehlt" with {"x"} gives "Datei x fehlt".
                Dim Index As Integer = translate.IndexOf("<>")
                If Index <> -1 Then translate = translate.Substring(0, Index) + parameter(i) + translate.Substring(Index + 2)
                translate = translate.Replace("<" + CStr(i + 1) + ">", parameter(i))
            Next
        End If
    End Function
    Public Function replace_klammern(ByVal text As String, Optional id As String = "") As String
        For Each s In Me.get_klammern(text)
            ' "{me}" becomes the translation of id without its last four characters, so id must be
            ' at least four characters long here.
            If s = "me" Then text = text.Replace("{me}", translate(id.Substring(0, id.Length - 4)))
            text = text.Replace("{" + s + "}", translate(s))
        Next
        Return text
    End Function

    Private Function get_klammern(ByVal s As String) As List(Of String)
        get_klammern = New List(Of String)

        ' Takes the text after each '{' up to the next '}': "a {x} b {y}" gives {"x", "y"}. A '{'
        ' with no '}' after it is ignored.
        For Each i In s.Split(New Char() {"{"c})
            If i.Contains("}") Then
                get_klammern.Add(i.Split(New Char() {"}"c})(0))
            End If
        Next
    End Function

    Public Sub reset_rts()
        For i = 0 To Items.Count - 1
            ' Only own entries are saved afterwards, so entries that are not own lose the change
            ' when the list reloads.
            Items(i).rts = False
        Next

        save(exportfile, True, False)
    End Sub
End Class
