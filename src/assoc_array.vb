''' <summary>
''' A string-keyed store where each entry carries a Single, a Boolean and a String side by side.
''' Each setter creates the entry on first use and otherwise changes only its own field, so one key
''' can hold all three kinds at once. Lookups scan the list in order and take the first match. read
''' and write use the same layout (a count, then key, value, boolvalue and strvalue for each entry),
''' so changing one needs the same change in the other. fromstring fills string values from
''' bracketed text.
''' </summary>
Public Class assoc_array
    ''' <summary>
    ''' One entry; the three value fields are independent, so setting one kind never clears another
    ''' already stored under the key.
    ''' </summary>
    Public Class liste_class
        Public key As String
        Public value As Single
        Public boolvalue As Boolean
        Public strvalue As String
    End Class

    Public liste As New List(Of liste_class)

    ''' <summary>
    ''' Linear search; Nothing is the signal for setters to create an entry and for getters to
    ''' return their default.
    ''' </summary>
    Private Function get_item(ByVal key As String) As liste_class
        For Each i In liste
            If i.key = key Then Return i
        Next
        Return Nothing
    End Function

    Public Sub set_key(ByVal key As String, ByVal value As Single)
        Dim item As liste_class = get_item(key)

        If item Is Nothing Then
            item = New liste_class
            item.key = key
            item.value = value
            liste.Add(item)
        Else
            item.value = value
        End If
    End Sub

    ''' <summary>
    ''' standard applies only when the key is absent; a key created by set_boolkey or set_strkey
    ''' returns its untouched value field, 0.
    ''' </summary>
    Public Function get_key(ByVal key As String, Optional ByVal standard As Single = 0) As Single
        Dim item As liste_class = get_item(key)

        If item Is Nothing Then Return standard
        Return item.value
    End Function

    Public Sub set_boolkey(ByVal key As String, ByVal value As Boolean)
        Dim item As liste_class = get_item(key)

        If item Is Nothing Then
            item = New liste_class
            item.key = key
            item.boolvalue = value
            liste.Add(item)
        Else
            item.boolvalue = value
        End If
    End Sub

    Public Function get_boolkey(ByVal key As String, Optional ByVal standard As Boolean = False) As Boolean
        Dim item As liste_class = get_item(key)

        If item Is Nothing Then Return standard
        Return item.boolvalue
    End Function

    Public Sub set_strkey(ByVal key As String, ByVal strvalue As String)
        Dim item As liste_class = get_item(key)

        If item Is Nothing Then
            item = New liste_class
            item.key = key
            item.strvalue = strvalue
            liste.Add(item)
        Else
            item.strvalue = strvalue
        End If
    End Sub

    Public Function get_strkey(ByVal key As String, Optional ByVal standard As String = "") As String
        Dim item As liste_class = get_item(key)

        If item Is Nothing Then Return standard
        Return item.strvalue
    End Function

    ''' <summary>
    ''' Clears first, so the loaded entries replace everything rather than merging; duplicate keys
    ''' in the data are kept, and lookups then see the first.
    ''' </summary>
    Public Sub read(ByVal f As readfile)
        liste.Clear()

        For i = 0 To f.readint32 - 1
            Dim item As New liste_class

            f.io(item.key)
            f.io(item.value)
            f.io(item.boolvalue)
            f.io(item.strvalue)
            liste.Add(item)
        Next
    End Sub

    Public Sub write(ByVal f As writefile)
        f.io(liste.Count)

        For Each i In liste
            f.io(i.key)
            f.io(i.value)
            f.io(i.boolvalue)
            f.io(i.strvalue)
        Next
    End Sub

    ''' <summary>
    ''' Each "&lt;key=value&gt;" pair is stored as a string, e.g. "&lt;a=1&gt;&lt;b=x&gt;" sets a to
    ''' "1" and b to "x"; "&lt;" resets both buffers, so stray text between pairs is dropped.
    ''' </summary>
    Public Sub fromstring(ByVal str As String)
        Dim key As String = ""
        Dim strval As String = ""
        Dim keyval As Boolean = True

        For i = 0 To str.Length - 1
            Select Case str(i)
                Case "<"
                    key = ""
                    strval = ""
                    keyval = True
                Case "="
                    keyval = False
                Case ">"
                    ' A closing bracket with no key is ignored, and a pair without "=" stores an
                    ' empty string.
                    If key = "" Then Continue For
                    Me.set_strkey(key, strval)
                Case Else
                    If keyval Then
                        key &= str(i)
                    Else
                        strval &= str(i)
                    End If
            End Select
        Next
    End Sub
End Class
