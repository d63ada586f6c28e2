''' <summary>
''' Languages: German and English base tables from the resources, switching, fallback and the
''' user's own edits (c_sprache.change → the user's language file).
''' </summary>
Public Class SpracheTests

    Private Shared Sub leeres_datenverzeichnis()
        Dim d As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h8_sprache_" & Guid.NewGuid.ToString("N"))
        System.IO.Directory.CreateDirectory(d)
        dir_daten = d
    End Sub

    <Fact>
    Public Sub Basissprachen_aus_Ressourcen()
        leeres_datenverzeichnis()
        Dim de As New c_sprache("de")
        Dim en As New c_sprache("en")
        Assert.True(de.tabelle.Count > 100)
        Assert.Equal(de.tabelle.Count, en.tabelle.Count)
        Assert.Equal("Registrieren", de.translate("mnu_register"))
        Assert.Equal("Register", en.translate("mnu_register"))
    End Sub

    <Fact>
    Public Sub Umschalten_aendert_Steuerelement_und_Meldung()
        leeres_datenverzeichnis()
        basissprache = New c_sprache("en")
        Dim chk As New my_CheckBox
        chk.Name = "chk_englisch"

        sprache = New c_sprache("en")
        Events.Translation_Events.Translate()
        Dim text_en As String = chk.lbl.Text
        Dim meldung_en As String = sprache.translate("msg_key")

        sprache = New c_sprache("de")
        Events.Translation_Events.Translate()
        Dim text_de As String = chk.lbl.Text
        Dim meldung_de As String = sprache.translate("msg_key")

        Assert.Equal("Original English", text_en)
        Assert.Equal("Vorlage Englisch", text_de)
        Assert.NotEqual(meldung_en, meldung_de)
        Assert.NotEqual("", meldung_de)

        sprache = New c_sprache("en")
        Events.Translation_Events.Translate()
        Assert.Equal(text_en, chk.lbl.Text)
    End Sub

    <Fact>
    Public Sub Fehlende_ID_faellt_zurueck()
        leeres_datenverzeichnis()
        sprache = New c_sprache("de")
        basissprache = New c_sprache("en")
        ' Only in the base language: its text is taken.
        basissprache.change("h8_nur_basis", "base text", False)
        Assert.Equal("base text", sprache.translate("h8_nur_basis"))
        ' Nowhere: empty.
        Assert.Equal("", sprache.translate("h8_gibt_es_nicht"))
        Assert.Equal("", sprache.translate("h8_gibt_es_nicht", Nothing, True, False))
    End Sub

    <Fact>
    Public Sub Bearbeiteter_Eintrag_gespeichert_und_gelesen()
        leeres_datenverzeichnis()
        sprache = New c_sprache("de")
        sprache.change("mnu_register", "Jetzt registrieren", True)
        Assert.Equal("Jetzt registrieren", sprache.translate("mnu_register"))
        Assert.True(System.IO.File.Exists(System.IO.Path.Combine(dir_daten, "lng_de.dat")))

        Dim neu As New c_sprache("de")
        Assert.Equal("Jetzt registrieren", neu.translate("mnu_register"))
        Assert.True(neu.id_useredited("mnu_register"))
        ' Other entries stay.
        Assert.Equal("Register", New c_sprache("en").translate("mnu_register"))
    End Sub

End Class
