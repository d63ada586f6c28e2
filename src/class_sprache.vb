''' <summary>
''' Holds one language's translation table of id/value pairs and turns ids into display text.
''' set_sprache loads the table from the user's file under dir_daten or, if there is none, from an
''' embedded resource, both through read. save writes the table back to that file in the order read
''' expects. translate looks ids up case-insensitively through get_index, falls back to basissprache
''' when an id is missing or empty, then expands {name} references and &lt;n&gt; parameters. change
''' and add_useredits record user-made translations, mark them useredit and save the result.
''' </summary>
Public Class c_sprache

    Public tabelle As New List(Of spracheintrag) ' Tabelle
    Public code As String = "" ' Der Sprachcode
    Public version As Integer = 0 ' Die Version

    ''' <summary>
    ''' Per-language data file: for example, code "en" gives dir_daten\lng_en.dat, and save always
    ''' writes to this path.
    ''' </summary>
    Public Function languagefile() As String
        Return dir_daten & "\lng_" & code & ".dat"
    End Function

    Public Function languageresource() As String
        Return "lng_" & code
    End Function

    Public Sub New(ByVal sprachcode As String)
        set_sprache(sprachcode)

    End Sub

#Region "Set"

    ' Aktiviert eine fest gespeicherte Sprache
    Public Sub set_sprache(ByVal code As String)
        Me.code = code
        tabelle.Clear()
        ' A file in the data folder takes priority over the built-in resource of the same name; if
        ' neither exists, the table stays empty and translate can only fall back.
        If System.IO.File.Exists(languagefile) Then
            read(New readfile(languagefile))
        ElseIf get_resource(languageresource) IsNot Nothing Then
            read(New readfile(get_resource(languageresource)))
        End If

    End Sub

#End Region

#Region "Save/ Read"

    Public Sub save()

        ' s is handed to each entry's write; when True, every entry is written with useredit
        ' False.
        Dim s As Boolean = myself()

        Dim f As New writefile(languagefile)

        ' Entfernt alle Einträge ohne Value.
        ' Diese liegen vor, wenn Einträge nur zu Definitionszwecken eingetragen sind.
        For i As Integer = tabelle.Count - 1 To 0 Step -1
            ' The loop runs backwards so RemoveAt does not shift entries not yet checked; the
            ' entries are also dropped from the in-memory table, not only from the file.
            If tabelle(i).value = "" OrElse tabelle(i).id = "" Then
                tabelle.RemoveAt(i)
            End If
        Next

        ' The header order 1000, version, count must match read, which passes the same 1000 to
        ' versioncheck before reading version.
        f.io(1000)
        f.io(version)
        f.io(tabelle.Count)

        For i = 0 To tabelle.Count - 1
            tabelle(i).write(f, s)
        Next

        f.close()

    End Sub

    Public Sub read(ByVal f As readfile)

        If f.invalid Then Exit Sub

        ' The table is cleared before the check, so a file that fails versioncheck leaves this
        ' language empty.
        tabelle.Clear()
        If Not versioncheck(f, 1000, False) Then
            f.close()
            Exit Sub
        End If
        f.io(version)

        ' The count is read once as the loop bound; each spracheintrag then reads its own id,
        ' value and useredit.
        For i = 0 To f.readint32 - 1
            tabelle.Add(New spracheintrag(f))
        Next

        f.close()
    End Sub

#End Region

#Region "Index"
    ''' <summary>
    ''' Linear search ignoring case; the first matching id wins, and Nothing or no match gives -1.
    ''' </summary>
    Public Function get_index(ByVal index As String) As Integer


        If index Is Nothing Then Return -1
        index = index.ToUpper

        For i As Integer = 0 To tabelle.Count - 1
            If tabelle(i).id.ToUpper = index Then Return i
        Next
        Return -1

    End Function
#End Region

#Region "lng Datei Modifikation"

    ' Übersetzt eine gegebene ID
    Public Function translate(ByVal id As String, Optional ByVal parameter As List(Of String) = Nothing, Optional ByVal translate_klammern As Boolean = True, Optional ByVal fallback As Boolean = True) As String
        ' Sucht den Wert zum index (Links vom =).
        Dim L As Integer = get_index(id)
        ' The fallback call passes False, so within this class a lookup without fallback returns
        ' "" for a missing id instead of delegating again.
        If L = -1 Then
            If fallback Then Return basissprache.translate(id, parameter, translate_klammern, False)
        End If
        If L = -1 AndAlso Not fallback Then Return ""

        Dim s As String = tabelle(L).value
        ' An empty value with fallback False is not treated as missing: it still passes through
        ' bracket and parameter replacement and comes back as "".
        If s = "" Then
            If fallback Then Return basissprache.translate(id, parameter, translate_klammern, False)
        End If
        If translate_klammern Then s = replace_klammern(s, id)
        ' Placeholders are 1-based: parameter(0) replaces <1>, parameter(1) replaces <2>.
        If parameter IsNot Nothing Then
            For i As Integer = 0 To parameter.Count - 1
                s = s.Replace("<" & CStr(i + 1) & ">", parameter(i))
            Next
        End If

        Return s.TrimEnd()

    End Function

    ' Wandelt die Bezeichner mit Klammern innerhalb eines Strings in den übersetzten Wert um
    Public Function replace_klammern(ByVal text As String, ByVal id As String) As String

        text = text.Replace("<dir_exec>", dir_exec)
        Dim klm As List(Of String) = get_klammern(text)
        For Each s As String In klm
            ' {me} stands for this id's own text without "_tip", so an entry X_tip can quote X;
            ' that lookup runs without bracket expansion or fallback. Other names use translate's
            ' defaults, so their own brackets are expanded recursively.
            If s = "me" Then text = text.Replace("{me}", translate(id.Replace("_tip", ""), , False, False))
            text = text.Replace("{" & s & "}", translate(s))
        Next
        Return text

    End Function

    ''' <summary>
    ''' Example: "a{b}c{d}" splits into "a", "b}c" and "d}" and yields b and d; a part without a
    ''' closing brace is skipped.
    ''' </summary>
    Public Function get_klammern(ByVal s As String) As List(Of String)
        Dim t As String() = Nothing
        Dim l As New List(Of String)
        t = s.Split("{"c)
        For Each ss As String In t
            If ss.Contains("}") Then l.Add(ss.Split("}"c)(0))
        Next
        Return l
    End Function

#End Region

#Region "Gui Funktionen"
    ' Füllt eine gegebene Liste mit den auswählbaren Sprachen
    Public Sub list_sprachen(ByVal liste As updown)

        liste.clear()
        ' AllCultures returns several cultures for one two-letter code; str_tag_exists keeps only
        ' the first display name seen for each code.
        Dim loCultures As System.Globalization.CultureInfo() = System.Globalization.CultureInfo.GetCultures(System.Globalization.CultureTypes.AllCultures)
        For Each loCulture As System.Globalization.CultureInfo In loCultures
            If Not liste.str_tag_exists(loCulture.TwoLetterISOLanguageName) Then liste.add(loCulture.DisplayName, 0, loCulture.TwoLetterISOLanguageName)
        Next
        liste.sortieren()
        liste.set_text(sprachname)

    End Sub

    Public Sub change(ByVal id As String, ByVal änderung As String, Optional ByVal senden As Boolean = True)
        ' Eigene Übersetzung des Users: Eintrag setzen (neu, falls es die ID noch nicht gibt),
        ' mit senden gleich in die Sprachdatei des Users (languagefile) speichern.
        If id Is Nothing OrElse id = "" Then Exit Sub
        ' An unknown id is appended as a new entry; either way the entry is flagged useredit,
        ' which id_useredited reports.
        Dim L As Integer = get_index(id)
        If L = -1 Then
            tabelle.Add(New spracheintrag With {.id = id})
            L = tabelle.Count - 1
        End If
        tabelle(L).value = änderung
        tabelle(L).useredit = True
        If senden Then save()
    End Sub


    ' User wechselt die Sprache
    Public Sub wechseln(ByVal info As updown.ud_info)
        ' Stores the chosen code and name in the shared settings, reloads the table and
        ' retranslates the main window.
        If init.updating Then Exit Sub

        sprachcode = info.str_tag
        sprachname = info.text
        set_sprache(sprachcode)
        My.Forms.mainwindow.translate()
    End Sub

#End Region

#Region "User Guide Funktionen"
    ' Prüft, ob eine gegebene ID noch nicht übersetzt ist. Bei Nicht-installierten IDs wird True zurückgegeben.
    Public Function id_untranslated(ByVal id As String) As Boolean

        ' Both missing ids and ids with an empty value count as untranslated.
        If Not id_exists(id) Then Return True
        Dim L As Integer = get_index(id)
        If tabelle(L).value = "" Then Return True
        Return False

    End Function

    ' Prüft, ob eine gegebene ID existiert
    Public Function id_exists(ByVal id As String) As Boolean
        If get_index(id) = -1 Then Return False
        Return True
    End Function

    ' Prüft, ob eine gegebene ID vom User bearbeitet wurde
    Public Function id_useredited(ByVal id As String) As Boolean
        Dim L As Integer = get_index(id)
        If L = -1 Then Return False
        Return tabelle(L).useredit
    End Function

    ''' <summary>
    ''' Share of the ids in deutsch's table that exist here; for example, 150 of 200 gives 75.
    ''' Entries that exist but have an empty value still count.
    ''' </summary>
    Public Function übersetzungsgrad() As Single
        Dim s As Single = 0
        For i As Integer = 0 To deutsch.tabelle.Count - 1
            If id_exists(deutsch.tabelle(i).id) Then s += 1
        Next
        Return floor(s / deutsch.tabelle.Count * 100)
    End Function
#End Region

#Region "User Entries"

    Public Function get_uservalue(ByVal s As String, ByVal tag As String) As String
        ' Example: tag "id" gives l = 6, the length of "<<id>>". In "<<id>>B1<</id>>", s1 = 0 and
        ' s2 = 8, so Substring(6, 2) returns "B1". Missing or misordered tags give "".
        Dim s1 As Integer = s.IndexOf("<<" & tag & ">>")
        Dim s2 As Integer = s.IndexOf("<</" & tag & ">>")
        Dim l As Integer = 4 + tag.Length
        If s1 > -1 AndAlso s2 > s1 Then
            Return s.Substring(s1 + l, s2 - s1 - l)
        End If
        Return ""
    End Function

    Public Sub add_useredits(ByVal dateiname As String)

        Dim data As String = read_textdatei(dateiname)
        ' Muster:
        '<<ID>>Button1<</ID>>
        '<<VALUE>>Text<</VALUE>>
        '<<END>>


        While data.IndexOf("<<END>>") > -1
            ' Each pass reads the first id and value still in data, then cuts data after the first
            ' <<END>> (7 characters), so blocks are consumed in order.
            Dim id As String = get_uservalue(data, "id")
            Dim value As String = get_uservalue(data, "value").Trim
            data = data.Substring(data.IndexOf("<<END>>") + 7)
            ' senden is False so the file is written only once, after version has been raised.
            change(id, value, False)
        End While


        version += 1
        Debug.Print("Version: " & CStr(version))
        save()

    End Sub
#End Region

End Class
