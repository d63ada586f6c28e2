''' <summary>
''' Current and base interface language with German and English kept as fixed fallbacks. Changing
''' either language builds a new c_sprache for the code and then retranslates the main window, so
''' the new texts appear at once. The two computer checks read the operating system UI culture.
''' </summary>
Public Module sprachmodul

#Region "Grunddefinitionen"

    Public sprachcode As String = ""
    Public basissprachcode As String = "en"
    Public sprache As New c_sprache("de")
    Public basissprache As New c_sprache("en")
    Public deutsch As New c_sprache("de") ' Basissprachen: Vorlagen im Übersetzer, Rückfall für fehlende IDs
    Public englisch As New c_sprache("en")
    Public sprachname As String = ""

    Public Sub sprache_wechseln(ByVal info As eventinfo) 'Message_Noinfo
        ' The language code comes from the str_tag of the event that triggered the switch.
        sprachcode = info.str_tag
        sprache = New c_sprache(info.str_tag)
        mainwindow.translate()
    End Sub
    Public Sub basissprache_wechseln(ByVal code As String) 'Message_Noinfo
        basissprachcode = code
        basissprache = New c_sprache(code)
        mainwindow.translate()
    End Sub

    Public Function computer_deutsch() As Boolean
        ' Matches regional German cultures such as "de-DE" or "de-CH", but not a culture name of
        ' plain "de".
        Return Globalization.CultureInfo.CurrentUICulture.Name.Contains("de-")
    End Function
    Public Function computer_inch() As Boolean
        ' Only the exact culture "en-US" counts as inch based; "en-GB" or "en-CA" give False.
        Return Globalization.CultureInfo.CurrentUICulture.Name = "en-US"
    End Function
#End Region


End Module
