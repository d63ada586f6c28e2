''' <summary>
''' Languages: German and English base tables from the resources, switching, fallback and the
''' user's own edits (c_sprache.change → the user's language file).
''' </summary>
Public Class SpracheTests

    ''' <summary>
    ''' Each call makes a new folder under the temp path, named with a GUID in "N" format (32 hex
    ''' digits, no hyphens), so it always starts empty. It then points the shared dir_daten at it,
    ''' so no user language file from earlier runs can change the tables a later c_sprache builds.
    ''' Callers that need the previous directory save and restore dir_daten themselves.
    ''' </summary>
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
        ' The data directory is empty, so both tables hold only the entries from the resources.
        ' Equal counts mean German and English carry the same number of ids.
        Assert.True(de.tabelle.Count > 100)
        Assert.Equal(de.tabelle.Count, en.tabelle.Count)
        Assert.Equal("Registrieren", de.translate("mnu_register"))
        Assert.Equal("Register", en.translate("mnu_register"))
        ' Die Wertabfragen des Programms haben ihren Text.
        Assert.Equal("Werkstückdicke", de.translate("f_werkstückdicke"))
        Assert.Equal("Diameter", en.translate("f_durchmesser"))
    End Sub

    <Fact>
    Public Sub Listen_aus_der_Tabelle_im_Hauptfenster()
        ' Each list offers the values its code handles (g_code programmstart/programmende,
        ' explain_controller_layout), named in the table; a choice acts.
        Dim fenster As mainwindow = starten()
        Assert.Equal(2, fenster.lst_cut_direction.count)
        Assert.Equal(2, fenster.lst_z_zero.count)
        Assert.Equal(6, fenster.lst_start.count)
        Assert.Equal(3, fenster.lst_end.count)
        Assert.Equal(6, fenster.lst_pin_layout.count)
        ' The expected text comes from a fresh table for the current code, so the test holds in
        ' either language. Index 2 is the third entry of the end list.
        Assert.Equal(New c_sprache(sprache.code).translate("lst_end_2"), fenster.lst_end.liste.Items(2).ToString)
        ' Trimming slashes and spaces catches items that would look blank to the user. For
        ' example, " / " trims to "" and fails the check.
        Assert.DoesNotContain(fenster.lst_feed_unit_calleza.liste.Items.Cast(Of Object), Function(o) o.ToString.Trim("/"c, " "c) = "")
        ' Selecting an entry changes the global endstrategie, so the old value is kept and put
        ' back in Finally for the tests that follow.
        Dim ende As Integer = endstrategie
        Try
            fenster.lst_end.auswahl(2)
            Assert.Equal(2, endstrategie)
        Finally
            fenster.lst_end.auswahl(ende)
        End Try
    End Sub

    <Fact>
    Public Sub Ids_des_Codes_in_beiden_Tabellen()
        ' The ids the code passes as text to its messages, questions, status lines and translate,
        ' and the toolpath type names (kt_ & the type's name), are in both base tables.
        leeres_datenverzeichnis()
        ' Walks four directories up from the folder that holds the test assembly, then into src.
        Dim src As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(SpracheTests).Assembly.Location), "..", "..", "..", "..", "src")
        ' Group 2 captures a string literal passed as the first argument to one of the listed
        ' calls, followed by a comma or a closing parenthesis. For example,
        ' translate("mnu_register") yields mnu_register. translate("a" & x) is skipped, because
        ' "&" is neither "," nor ")". The \b stops a longer name such as mytranslate( from
        ' matching.
        Dim muster As New System.Text.RegularExpressions.Regex("\b(translate|hinweisbox|Hinweis|ts_hinweisbox|yesnobox|infobox|wertabfragen|textabfrage|add_statusline|update_statusline|shutdown|ud3d)\(""([^""]+)""\s*[,)]")
        ' Seeds the list with "kt_" plus every name in the kt enumeration, before the ids found in
        ' the sources are added.
        Dim ids As New List(Of String)(From n In [Enum].GetNames(GetType(enumerationen.kt)) Select "kt_" & n)
        For Each datei As String In System.IO.Directory.GetFiles(src, "*.vb")
            For Each m As System.Text.RegularExpressions.Match In muster.Matches(System.IO.File.ReadAllText(datei))
                ids.Add(m.Groups(2).Value)
            Next
        Next
        Dim de As New c_sprache("de"), en As New c_sprache("en")
        Assert.True(ids.Count > 100)
        ' get_index returns -1 for an id the table lacks. Using Assert.Empty on the filtered ids
        ' lets a failure list exactly the missing ones.
        Assert.Empty(ids.Where(Function(id) de.get_index(id) = -1 OrElse en.get_index(id) = -1))
    End Sub

    <Fact>
    Public Sub Tip_am_Knopf_und_F1_schaltet_ab()
        Dim fenster As mainwindow = starten()
        Dim tip As dialog_tip = CType(standardinstanz("dialog_tip"), dialog_tip)
        Try
            ' Entering the button shows the shared tip, with its text taken from the entry
            ' btn_outside_tip.
            aufrufen(fenster.btn_outside, "OnMouseEnter", EventArgs.Empty)
            Assert.True(tip.Visible)
            Assert.Equal(sprache.translate("btn_outside_tip"), tip.lbl.Text)
            aufrufen(fenster.btn_outside, "OnMouseLeave", EventArgs.Empty)
            Assert.False(tip.Visible)
            ' After F1 in the main window's KeyDown, a fresh mouse enter no longer shows the tip.
            fenster.mainwindow_KeyDown(fenster, New KeyEventArgs(Keys.F1))
            aufrufen(fenster.btn_outside, "OnMouseEnter", EventArgs.Empty)
            Assert.False(tip.Visible)
        Finally
            ' Resets block_tip and hides the tip so later tests don't inherit the switched-off
            ' state.
            tip.block_tip = False
            tip_hide()
        End Try
    End Sub

    <Fact>
    Public Sub Fehlende_ID_faellt_zurueck()
        leeres_datenverzeichnis()
        ' sprache and basissprache are shared globals. Here the current language is German and the
        ' base language is English.
        sprache = New c_sprache("de")
        basissprache = New c_sprache("en")
        ' Only in the base language: its text is taken.
        basissprache.change("h8_nur_basis", "base text", False)
        Assert.Equal("base text", sprache.translate("h8_nur_basis"))
        ' Nowhere: empty.
        Assert.Equal("", sprache.translate("h8_gibt_es_nicht"))
        Assert.Equal("", sprache.translate("h8_gibt_es_nicht", Nothing, True, False))
    End Sub

    ''' <summary>
    ''' The main window's language list picks the code (as the user does), and the help overview's message.
    ''' </summary>
    Private Shared Function waehlen(ByVal fenster As mainwindow, ByVal code As String) As String
        ' Finds the entry by its tag and then calls auswahl with its index, so the same path runs
        ' as when the user picks from the list.
        fenster.lst_language.set_str_tag(code)
        Dim index As Integer = fenster.lst_language.selected_index
        fenster.lst_language.auswahl(index)
        dialoge_schliessen(Sub() fenster.mnu_help_overview.PerformClick())
        ' Reads the shared hint dialog's document, then closes the info box so the next call
        ' starts with none open.
        waehlen = CType(standardinstanz("dialog_hinweis"), dialog_hinweis).ct_hinweis.document
        infobox_close()
    End Function

    <Fact>
    Public Sub Umschalten_im_Hauptfenster()
        Dim fenster As mainwindow = starten()
        threadsafe_message = "" : infobox_close() ' a message left open would only change its text
        ' The data directory and language code are saved so Finally can restore both and
        ' re-translate the window.
        Dim alt As String = dir_daten
        Dim code As String = sprache.code
        leeres_datenverzeichnis()
        Try
            Dim meldung_de As String = waehlen(fenster, "de")
            Dim menue_de As String = fenster.mnu_register.Text
            Dim meldung_en As String = waehlen(fenster, "en")
            Assert.Equal("Register", fenster.mnu_register.Text)
            Assert.Equal(englisch.translate("lst_end_2"), fenster.lst_end.liste.Items(2).ToString)
            Assert.NotEqual(menue_de, fenster.mnu_register.Text)
            Assert.NotEqual(meldung_de, meldung_en)
            ' Picking German a second time must reproduce the first message exactly, so switching
            ' back fully restores the texts.
            Assert.Equal(meldung_de, waehlen(fenster, "de"))
            Assert.Equal("Registrieren", fenster.mnu_register.Text)
        Finally
            dir_daten = alt
            sprache = New c_sprache(code)
            fenster.translate()
        End Try
    End Sub

    <Fact>
    Public Sub Gewaehlte_Sprache_bleibt_nach_Neustart()
        Dim fenster As mainwindow = starten()
        threadsafe_message = "" : infobox_close()
        waehlen(fenster, "en")
        fenster.Close()
        ' Resetting to German before the restart means English afterwards can only come from what
        ' closing the window saved.
        sprache = New c_sprache("de")
        Try
            fenster = starten(True)
            Assert.Equal("en", sprache.code)
            Assert.Equal("Register", fenster.mnu_register.Text)
        Finally
            ' Switches back to German and saves the settings so the English choice does not carry
            ' over to other runs.
            waehlen(fenster, "de")
            einstellungen_speichern(f_e)
        End Try
    End Sub

    <Fact>
    Public Sub Bearbeiteter_Eintrag_gespeichert_und_gelesen()
        ' The translation editor: an entry edited and saved with OK shows at once in the main window
        ' and is read back from the user's language file.
        Dim fenster As mainwindow = starten()
        Dim alt As String = dir_daten
        Dim code As String = sprache.code
        leeres_datenverzeichnis()
        Try
            sprache = New c_sprache("de")
            Dim editor As dialog_translatorservice = CType(standardinstanz("dialog_translatorservice"), dialog_translatorservice)
            editor.start("mnu_register")
            editor.Controls.Find("edt_code", True)(0).Text = "Jetzt registrieren"
            ' Calls the private OK handler by reflection, as a click on OK would.
            GetType(dialog_translatorservice).GetMethod("btn_ok_Click", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).Invoke(editor, {Nothing, EventArgs.Empty})
            Assert.Equal("Jetzt registrieren", fenster.mnu_register.Text)
            Assert.True(System.IO.File.Exists(System.IO.Path.Combine(dir_daten, "lng_de.dat")))

            ' A new table reads lng_de.dat from the data directory, so the edited text, and its
            ' user-edited flag, can only come from that file.
            Dim neu As New c_sprache("de")
            Assert.Equal("Jetzt registrieren", neu.translate("mnu_register"))
            Assert.True(neu.id_useredited("mnu_register"))
            ' Other entries stay.
            Assert.Equal("Register", New c_sprache("en").translate("mnu_register"))
        Finally
            dir_daten = alt
            sprache = New c_sprache(code)
            fenster.translate()
        End Try
    End Sub

    <Fact>
    Public Sub Admin_exportiert_Sprachdatei()
        Dim fenster As mainwindow = starten()
        Dim alt As String = dir_daten
        leeres_datenverzeichnis()
        Try
            ' Calls the private menu handler by reflection. The export must write lng_<code>.dat,
            ' and a table built from it must give the same text as the live one.
            GetType(mainwindow).GetMethod("mnu_save_languagefile_Click", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).Invoke(fenster, {Nothing, EventArgs.Empty})
            Dim datei As String = System.IO.Path.Combine(dir_daten, "lng_" & sprache.code & ".dat")
            Assert.True(System.IO.File.Exists(datei))
            Assert.Equal(sprache.translate("mnu_register"), New c_sprache(sprache.code).translate("mnu_register"))
        Finally
            dir_daten = alt
        End Try
    End Sub

End Class
