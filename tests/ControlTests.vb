''' <summary>
''' The controls' changed events: a user's action reaches the handler with the control's tag,
''' value and text; filling by code raises nothing.
''' </summary>
Public Class ControlTests

    ''' <summary>
    ''' Gives the test the button's own mouse path.
    ''' </summary>
    Private Class klick_button
        Inherits my_button
        ''' <summary>
        ''' OnMouseDown and OnMouseUp are protected, so only a subclass can call them. A press and
        ''' release with the same button at point (5,5), inside the 100x30 size the test sets, lets
        ''' the button's own mouse handling decide that a click happened.
        ''' </summary>
        Sub klick(ByVal knopf As MouseButtons)
            OnMouseDown(New MouseEventArgs(knopf, 1, 5, 5, 0))
            OnMouseUp(New MouseEventArgs(knopf, 1, 5, 5, 0))
        End Sub
    End Class

    <Fact>
    Public Sub button_right_click_reaches_handler()
        ' klick_button only adds klick; every property and the changed event set below belong to
        ' my_button.
        Dim b As New klick_button
        b.Name = "btn_apply"
        b.Size = New Size(100, 30)
        b._resourcefile = "img_reset"
        b._controltag = "apply"
        b._t_str = "upload"
        Dim erhalten As New List(Of eventinfo)
        ' Every event the control raises is collected here, so the assertions can count events as
        ' well as read them.
        AddHandler b.changed, Sub(info As eventinfo) erhalten.Add(info)

        ' Right comes before left, so erhalten(0) must report rechtsklick True and erhalten(1)
        ' must report False.
        b.klick(MouseButtons.Right)
        b.klick(MouseButtons.Left)

        ' Each press-release pair gives exactly one event.
        Assert.Equal(2, erhalten.Count)
        Assert.Equal("apply", erhalten(0).control_tag)
        ' control_tag and controltag are both read; each must carry the value set through
        ' _controltag.
        Assert.Equal("apply", erhalten(0).controltag)
        Assert.Equal("upload", erhalten(0).str_tag)
        Assert.Equal("btn_apply", erhalten(0).name)
        Assert.True(erhalten(0).rechtsklick)
        Assert.False(erhalten(1).rechtsklick)
        Assert.Same(b, erhalten(0).sender)
    End Sub

    <Fact>
    Public Sub dropdown_selection_reaches_handler()
        Dim d As New my_dropdown
        d.Name = "lst_start"
        d._controltag = "start"
        Dim erhalten As New List(Of eventinfo)
        AddHandler d.changed, Sub(info As eventinfo) erhalten.Add(info)

        ' The arguments are the shown text, an omitted argument, a string tag and an integer tag.
        ' The integer tags 3 and 7 are what set_int_tag and int_tag match later.
        d.add("erste", , "s1", 3)
        d.add("zweite", , "s2", 7)
        ' Integer tag 3 belongs to the first entry, so the selection becomes index 0. Because this
        ' is a selection by code, the list must still be empty afterwards.
        d.set_int_tag(3)
        Assert.Equal(0, d.selected_index)
        Assert.Empty(erhalten)

        ' auswahl(1) plays a user's pick of the second entry; the single event carries that
        ' entry's index, both tags and text.
        d.auswahl(1)

        Assert.Single(erhalten)
        Assert.Equal("start", erhalten(0).control_tag)
        Assert.Equal(1, erhalten(0).index)
        Assert.Equal(7, erhalten(0).int_tag)
        Assert.Equal(7, erhalten(0).t_int)
        Assert.Equal("s2", erhalten(0).str_tag)
        Assert.Equal("zweite", erhalten(0).text)
        ' The dropdown reports the new selection's integer tag itself, as well as through the
        ' event.
        Assert.Equal(7, d.selected_tag_int)
    End Sub

    <Fact>
    Public Sub updown_value_reaches_handler()
        Dim u As New my_ud
        u.Name = "ud_h2_test"
        u._controltag = "scale z"
        ' The range -100..100 holds both the starting 3 and the typed 12, so neither is clamped.
        u._min = -100
        u._max = 100
        u._unit = units.einheit.int
        ' The value is set before the handler is attached, so this change cannot reach erhalten.
        u.value = 3
        Dim erhalten As New List(Of eventinfo)
        AddHandler u.changed, Sub(info As eventinfo) erhalten.Add(info)

        ' The main window clears updating at the end of its init; user changes come after that.
        Dim vorher As Boolean = init.updating
        ' The flag is cleared only for the user steps; the Finally puts the earlier value back
        ' even if a step throws.
        init.updating = False
        Try
            ' Pressing on the control, typing into its textbox and then read_textbox is the path a
            ' user's entry takes; the text "12" becomes value 12.0.
            u.mouse_down(MouseButtons.Left)
            u.textbox.Text = "12"
            u.read_textbox()
        Finally
            ' As it was: the started main window keeps it cleared for the tests after this one.
            init.updating = vorher
        End Try

        Assert.Single(erhalten)
        Assert.Equal("scale z", erhalten(0).control_tag)
        Assert.Equal(12.0, erhalten(0).value)
        Assert.Equal(12.0, u.value)
    End Sub

    <Fact>
    Public Sub checkbox_click_reaches_handler()
        Dim c As New my_checkbox
        c.Name = "chk_h2_test"
        c._controltag = "z invert"
        ' Unchecked by code and before AddHandler, so the click below is the only possible source
        ' of an event.
        c.checked = False
        Dim erhalten As New List(Of eventinfo)
        AddHandler c.Changed, Sub(info As eventinfo) erhalten.Add(info)

        Dim vorher As Boolean = init.updating
        init.updating = False
        Try
            ' me_click is called directly as the mouse handler, with c as sender, and toggles
            ' False to True.
            c.me_click(c, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Finally
            ' As it was: the started main window keeps it cleared for the tests after this one.
            init.updating = vorher
        End Try

        Assert.Single(erhalten)
        Assert.Equal("z invert", erhalten(0).control_tag)
        Assert.True(erhalten(0).aktiv)
        Assert.True(erhalten(0).checked)
        Assert.True(c.checked)
    End Sub

    <Fact>
    Public Sub menuitem_click_reaches_handler_with_toggled_state()
        Dim m As New my_MenuItem("mnu_h2_test", "units", False)
        Dim erhalten As New List(Of eventinfo)
        AddHandler m.Changed, Sub(info As eventinfo) erhalten.Add(info)

        ' PerformClick raises Click as a user's click would, and the handler sees the item already
        ' toggled.
        m.PerformClick()

        Assert.Single(erhalten)
        Assert.Equal("units", erhalten(0).control_tag)
        Assert.True(erhalten(0).sender.checked)
    End Sub

    <Fact>
    Public Sub filling_by_code_raises_nothing()
        Dim erhalten As New List(Of eventinfo)
        ' One shared handler feeds a single list, so an event from any of the five controls below
        ' would show up in erhalten.
        Dim handler As Action(Of eventinfo) = Sub(info As eventinfo) erhalten.Add(info)

        Dim d As New my_dropdown
        d.Name = "lst_h2_fill"
        AddHandler d.changed, Sub(info As eventinfo) handler(info)
        d.add("a", , "x", 1)
        d.add("b", , "y", 2)
        ' set_index, set_str_tag, Text and sortieren are each a different code path that changes
        ' the selection.
        d.set_index(1)
        d.set_str_tag("x")
        d.Text = "b"
        d.sortieren()

        Dim u As New my_ud
        u.Name = "ud_h2_fill"
        u._max = 1000
        AddHandler u.changed, Sub(info As eventinfo) handler(info)
        u.value = 5
        u.value = 7

        Dim c As New my_checkbox
        c.Name = "chk_h2_fill"
        AddHandler c.Changed, Sub(info As eventinfo) handler(info)
        c.checked = True
        c.checked = False

        Dim s As New my_scrollbar
        s.Name = "scrollbar"
        AddHandler s.changed, Sub(info As eventinfo) handler(info)
        s.max = 10
        s.value = 4

        Dim l As New my_liste
        l.Name = "lst_h2_presets"
        AddHandler l.changed, Sub(info As eventinfo) handler(info)
        l.add("p", , "tag_p")
        l.set_str_tag("tag_p")
        l.Text = "p"

        ' The list stays empty while the later assertions show the calls did change the controls,
        ' so the silence does not come from ignored calls.
        Assert.Empty(erhalten)
        Assert.Equal("b", d.Text)
        Assert.Equal(7.0, u.value)
        Assert.Equal(4, s.value)
    End Sub
End Class
