''' <summary>
''' Text tool: the text, height and font of the current text object (aktuellertext) and its style.
''' </summary>
Public Class dialog_text

    ''' <summary>
    ''' Starts a new text at the clicked point and shows the dialog for its input.
    ''' </summary>
    Public Sub start(ByVal text As c_text)
        aktuellertext = text
        If aktuellertext.schrifthöhe <= 0 Then aktuellertext.schrifthöhe = ud_text_height.value
        update_steuerelemente()
        aktuellertext.update(aktuellertext.text)
        anzeigen(mainwindow)
        edt_text.Focus()
    End Sub

    ''' <summary>
    ''' Shows the values of the current text in the fields.
    ''' </summary>
    Public Sub update_steuerelemente()
        If aktuellertext Is Nothing Then Exit Sub
        init.updating = True
        edt_text.Text = aktuellertext.text
        ud_text_height.value = aktuellertext.schrifthöhe
        If lst_font.count = 0 Then update_schriftliste()
        lst_font.set_str_tag(aktuellertext.schriftart)
        chk_style_engraving.checked = (aktuellertext.stil = schrifttypen.schriftstil.gravur)
        chk_style_inside.checked = (aktuellertext.stil = schrifttypen.schriftstil.innen)
        chk_style_outside.checked = (aktuellertext.stil = schrifttypen.schriftstil.aussen)
        chk_style_pocket.checked = (aktuellertext.stil = schrifttypen.schriftstil.ausschnitt)
        chk_style_carve.checked = (aktuellertext.stil = schrifttypen.schriftstil.vcarve)
        init.updating = False
    End Sub

    ''' <summary>
    ''' The fonts a text can take: the built-in engraving font and the installed TrueType fonts,
    ''' which schriftklasse traces.
    ''' </summary>
    Public Sub update_schriftliste()
        lst_font.clear()
        lst_font.add("Calleza Gravur 1", , "Calleza Gravur 1")
        For Each familie As FontFamily In FontFamily.Families
            If Not lst_font.str_tag_exists(familie.Name) Then lst_font.add(familie.Name, , familie.Name)
        Next
        lst_font.sortieren()
    End Sub

    ''' <summary>
    ''' An engraving font (single lines) allows the engraving style only.
    ''' </summary>
    Public Sub show_textstilbuttons(ByVal nur_gravur As Boolean)
        For Each c As my_checkbox In {chk_style_inside, chk_style_outside, chk_style_pocket, chk_style_carve}
            c.Visible = Not nur_gravur
        Next
        update_steuerelemente()
    End Sub

    Private Sub edt_text_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edt_text.TextChanged
        If init.updating OrElse aktuellertext Is Nothing Then Exit Sub
        aktuellertext.update(edt_text.Text)
        neuzeichnen()
    End Sub

    Private Sub werte_changed(ByVal info As eventinfo) Handles ud_text_height.changed, lst_font.changed, chk_style_engraving.Changed, chk_style_inside.Changed, chk_style_outside.Changed, chk_style_pocket.Changed, chk_style_carve.Changed, btn_ok.changed
        If aktuellertext Is Nothing Then Exit Sub
        Select Case info.controltag
            Case "height" : aktuellertext.schrifthöhe = ud_text_height.value
            Case "font" : aktuellertext.schriftart = info.str_tag
            Case "ok"
                ' The text's items stay in the drawing, and a new text joins the list.
                fräsobjekte.untemporary_all()
                If Not fräsobjekte.texte.Contains(aktuellertext) Then fräsobjekte.texte.Add(aktuellertext)
                Me.Hide()
                Exit Sub
            Case Else
                ' The style boxes act as one choice; their tags are schriftstil names.
                aktuellertext.stil = CType([Enum].Parse(GetType(schrifttypen.schriftstil), info.controltag), schrifttypen.schriftstil)
                update_steuerelemente()
        End Select
        aktuellertext.update(edt_text.Text)
        neuzeichnen()
    End Sub

End Class
