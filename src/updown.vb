' A composite WinForms control with a label, a textbox and picture-box arrows that works either as
' a numeric spinner or, when a_Liste is set, as a dropdown chooser. In numeric mode the value
' property formats the number into the textbox and stores it in standards under the control's
' name; typing, clicking an arrow or holding it (a timer with a shrinking interval) changes that
' stored value and raises valuechanged and then indexchanged. In list mode init_liste lazily
' builds a ListBox inside a ToolStripDropDown, whose items run parallel to int_tags and str_tags,
' and a pick fills the textbox and raises indexchanged with the tags. Translation and unit-change
' events rebuild the label, the items and the shown text, and a_Liste must be set before Load,
' which reads it.
Imports System.Windows.Forms

Public Class updown

    ''' <summary>
    ''' Set by key presses and mouse clicks; read_textbox parses the textbox only while this is
    ''' true, so losing focus without input does not rewrite the stored value.
    ''' </summary>
    Private edited As Boolean = False
    Private up_inaktiv As Bitmap
    Private down_inaktiv As Bitmap
    Private up_aktiv As Bitmap
    Private down_aktiv As Bitmap
    Dim popup As ListBox
    Dim controlhost As ToolStripControlHost
    Dim popupcontrol As ToolStripDropDown
    Private my_unit As units.einheit
    Private my_max As Single = Single.MaxValue
    Private my_min As Single = 0
    Private my_empty As Boolean = False
    Private my_automatik As Boolean = False
    Private my_standard As Single = 0
    Private my_reihenfolgefeld As Boolean = False
    Private my_textboxgröße As Integer = 80
    Private my_liste As Boolean = False
    ''' <summary>
    ''' The value -1 means each arrow click steps by einheiten.inc(my_unit) instead of a fixed
    ''' amount.
    ''' </summary>
    Private my_increase As Single = -1

    Public Sub New()
        MyBase.New()

        ' Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' All four bitmaps are rendered once at the up arrow's size, and the last argument picks
        ' the active look; later hover and click handlers only swap these images.
        up_inaktiv = (New vectorrenderer(bilderliste.get_vectorimage("img_up"))).render_bmp(up.Width, up.Height, False)
        down_inaktiv = (New vectorrenderer(bilderliste.get_vectorimage("img_down"))).render_bmp(up.Width, up.Height, False)
        up_aktiv = (New vectorrenderer(bilderliste.get_vectorimage("img_up"))).render_bmp(up.Width, up.Height, True)
        down_aktiv = (New vectorrenderer(bilderliste.get_vectorimage("img_down"))).render_bmp(up.Width, up.Height, True)
        up.Image = up_inaktiv
        down.Image = down_inaktiv
        textbox.Font = font_9_bold
        textbox.Text = ""
    End Sub

    ''' <summary>
    ''' In list mode only the down arrow remains, moved to y = 5 to act as the dropdown button;
    ''' otherwise value = value pushes the stored number through the setter so the textbox shows it
    ''' formatted.
    ''' </summary>
    Private Sub updown_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl.Text = sprache.translate(myname)
        resize_me()
        If my_liste Then
            up.Visible = False
            down.Location = New Point(down.Location.X, 5)
        Else
            value = value
        End If
    End Sub

    ''' <summary>
    ''' Right-aligns the textbox: with Width 200, up.Width 17 and box size 80, it sits at x = 200 -
    ''' 17 - 80 - 1 = 102, and the label gets the remaining 102 pixels.
    ''' </summary>
    Sub resize_me()
        textbox.Size = New Size(my_textboxgröße, 21)
        textbox.Location = New Point(Me.Size.Width - up.Width - my_textboxgröße - 1, 0)
        If popup IsNot Nothing Then
            popup.Size = New Size(my_textboxgröße, popup.Size.Height)
            ' PreferredHeight is used only when it is strictly between 30 and 300; any other
            ' value, including a very short list, gives a 300-pixel popup.
            If popup.PreferredHeight < 300 AndAlso popup.PreferredHeight > 30 Then
                popup.Height = popup.PreferredHeight
            Else
                popup.Height = 300
            End If
        End If
        lbl.Size = New Size(Me.Size.Width - my_textboxgröße - up.Width - 1, 23)
    End Sub
    Public Property a_Liste As Boolean
        Get
            Return my_liste
        End Get
        Set(value As Boolean)
            my_liste = value
        End Set
    End Property

    Public Property a_textboxgröße As Integer
        Get
            Return my_textboxgröße
        End Get
        Set(value As Integer)
            my_textboxgröße = value
            resize_me()
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property value As Single
        Get
            ' The getter never reads the textbox; it asks standards for the entry under Me.Name,
            ' passing my_standard.
            Return standards.get_key(Me.Name, my_standard)
        End Get
        Set(ByVal value As Single)
            ' Without einheiten nothing is shown or stored, and in list mode the setter is ignored
            ' entirely.
            If einheiten Is Nothing Then
                Exit Property
            End If
            If my_liste Then Exit Property
            ' 1.0E+08 is the automatic marker: it shows the translated "auto_" text and is stored
            ' without passing through limit.
            If value = 1.0E+08 Then
                textbox.Text = sprache.translate("auto_" & myname)
            Else
                limit(value, my_min, my_max)
                textbox.Text = s2str(value, my_unit)
            End If
            standards.set_key(Me.Name, value)
        End Set
    End Property
    Public Property a_unit As units.einheit
        Get
            Return my_unit
        End Get
        Set(value As units.einheit)
            my_unit = value
        End Set
    End Property
    Public Property a_max As Single
        Get
            Return my_max
        End Get
        Set(value As Single)
            my_max = value
        End Set
    End Property
    Public Property a_min As Single
        Get
            Return my_min
        End Get
        Set(value As Single)
            my_min = value
        End Set
    End Property
    Public Property a_automatik As Boolean
        Get
            Return my_automatik
        End Get
        Set(ByVal value As Boolean)
            my_automatik = value
        End Set
    End Property
    Public Property a_standard As Single
        Get
            Return my_standard
        End Get
        Set(ByVal value As Single)
            my_standard = value
        End Set
    End Property

    Public Property a_reihenfolgefeld() As Boolean
        Get
            Return my_reihenfolgefeld
        End Get
        Set(value As Boolean)
            my_reihenfolgefeld = value
        End Set
    End Property
    Public Property a_increase() As Single
        Get
            Return my_increase
        End Get
        Set(value As Single)
            my_increase = value
        End Set
    End Property
    Friend WithEvents translationevent As New Calleza.Events.Translation_Events

    ''' <summary>
    ''' Runs on a language change and refills the list only when englisch has a Name_0 key, so lists
    ''' filled from code keep their items; reselecting lastindex rewrites the textbox in the new
    ''' language.
    ''' </summary>
    Private Sub Translation() Handles translationevent.Translation_Event
        lbl.Text = sprache.translate(myname)
        If popup Is Nothing Then Exit Sub
        If englisch.get_index(Name & "_0") = -1 Then Exit Sub
        popup.Items.Clear()
        add_sprachitems()
        If lastindex > -1 Then
            set_index(lastindex)
        End If
    End Sub
    Public Event gotfocus(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Any of the three inner controls taking focus raises gotfocus, with Nothing as sender and
    ''' arguments.
    ''' </summary>
    Private Sub me_GotFocus(sender As Object, e As System.EventArgs) Handles textbox.GotFocus, up.GotFocus, down.GotFocus
        RaiseEvent gotfocus(Nothing, Nothing)
    End Sub


    Public Event valuechanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Skipped in list mode and while init.updating is set. It also raises indexchanged with index
    ''' -1, tags -1 and "" and the current value, so indexchanged listeners see numeric changes too.
    ''' </summary>
    Private Sub wertänderung()
        If my_liste Then Exit Sub
        If init.updating Then Exit Sub
        my_empty = False
        RaiseEvent valuechanged(Me, Nothing)
        Dim i As ud_info
        i.name = Name
        i.index = -1
        i.int_tag = -1
        i.str_tag = ""
        i.text = ""
        i.value = value
        RaiseEvent indexchanged(i)
    End Sub


    Public Event indexchanged(ByVal info As updown.ud_info)
    Private Sub indexänderung()
        If init.updating Then Exit Sub
        If popup.SelectedIndex = -1 Then Exit Sub
        Me.Refresh()

        Dim i As New updown.ud_info
        i.name = Me.Name
        i.index = popup.SelectedIndex
        ' Tags are looked up by the ListBox index, which relies on add, clear and sortieren
        ' keeping int_tags and str_tags in step with popup.Items.
        i.int_tag = int_tags(i.index)
        i.str_tag = str_tags(i.index)
        i.text = popup.SelectedItem.ToString
        i.value = 0
        lastindex = i.index
        RaiseEvent indexchanged(i)
    End Sub


    Friend WithEvents unitchangeevent As New Calleza.Events.Unit_Change_Events
    ''' <summary>
    ''' Reassigning value reformats the stored number in the current unit without changing it.
    ''' </summary>
    Private Sub Unit_change() Handles unitchangeevent.Unit_Change_Event
        value = value
    End Sub

    '***********************************************************************************************
    Sub highlight_text()
        Me.Focus()
        textbox.SelectAll()
    End Sub
    Public Overridable Function myname() As String
        ' A name such as "u2_depth" becomes "ud_depth", so the label, tooltip and "auto_" text
        ' share keys with the "ud" control.
        Return Name.Replace("u2", "ud")
    End Function
    ''' <summary>
    ''' Both Leave and LostFocus call read_textbox; the second call ends at once because edited was
    ''' reset.
    ''' </summary>
    Private Sub textbox_Leave(sender As Object, e As EventArgs) Handles textbox.LostFocus, textbox.Leave
        read_textbox()
    End Sub
    Private Sub textbox_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles textbox.KeyUp
        ' Any key marks the text as edited, but only Return or Tab commits it before focus leaves.
        edited = True
        If e.KeyData = Keys.Return OrElse _
        e.KeyData = Keys.Tab Then
            read_textbox()
        End If
    End Sub
    Public Sub read_textbox()
        If Not edited Then Exit Sub
        ' In automatic mode str2s gets 1.0E+08 instead of my_min as its last argument. Only
        ' non-automatic results are kept as "_useredit", which the arrows and mouse_down later use
        ' as a starting point.
        If my_automatik Then
            value = str2s(textbox.Text, my_unit, 1.0E+08)
        Else
            value = str2s(textbox.Text, my_unit, my_min)
        End If
        If value <> 1.0E+08 Then standards.set_key(Name & "_useredit", value)
        wertänderung()
        edited = False
    End Sub
    Private Sub up_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles up.MouseDown, down.MouseDown
        edited = True
        If a_Liste Then
            pop()
        Else
            If sender.name = "up" Then
                ' From automatic mode a sequence field starts just above
                ' fräsobjekte.maxreihenfolge; otherwise an automatic value or unreadable text
                ' restarts from the last user edit or my_min before the step.
                If value = 1.0E+08 AndAlso my_reihenfolgefeld Then value = fräsobjekte.maxreihenfolge + 9
                If value = 1.0E+08 OrElse str2s(textbox.Text) = Single.MinValue Then value = standards.get_key(Name & "_useredit", my_min)
                up.Image = up_aktiv
                If my_increase = -1 Then
                    value += einheiten.inc(my_unit)
                Else
                    value += my_increase
                End If
                ' Starts the auto-repeat, which keeps stepping upward until the button is
                ' released.
                timer_start(1)
            Else
                ' Mirrors the up branch, starting a sequence field just below
                ' fräsobjekte.minreihenfolge and stepping downward.
                If value = 1.0E+08 AndAlso my_reihenfolgefeld Then value = fräsobjekte.minreihenfolge - 9
                If value = 1.0E+08 OrElse str2s(textbox.Text) = Single.MinValue Then value = standards.get_key(Name & "_useredit", my_min)
                down.Image = down_aktiv
                If my_increase = -1 Then
                    value -= einheiten.inc(my_unit)
                Else
                    value -= my_increase
                End If
                timer_start(-1)
            End If
            wertänderung()
            highlight_text()
        End If
    End Sub
    Private Sub up_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles up.MouseUp, down.MouseUp
        ' Releasing stops the repeat and restores the 250 ms first delay for the next press.
        timer_reset()
        up.Image = up_inaktiv
        down.Image = down_inaktiv
    End Sub
    Private Sub down_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles up.MouseLeave, down.MouseLeave
        up.Image = up_inaktiv
        down.Image = down_inaktiv
    End Sub
    Private Sub up_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles up.MouseEnter, down.MouseEnter
        If sender.name = "up" Then
            up.Image = up_aktiv
        Else
            down.Image = down_aktiv
        End If
    End Sub

    Private zählrichtung As Single = 1
    Private Sub timer_start(ByVal richtung As Single)
        zählrichtung = richtung
        ud_timer.Start()
    End Sub
    Private Sub timer_reset()
        ud_timer.Stop()
        ud_timer.Interval = 250
    End Sub

    ''' <summary>
    ''' The timer is stopped during the step and restarted after it. Each tick shortens the interval
    ''' by 0.8 while it is above 25: 250, 200, 160, 128, 102, 82, then on to 27 and finally 22.
    ''' </summary>
    Private Sub ud_timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ud_timer.Tick
        ud_timer.Stop()
        value += (einheiten.inc(my_unit) * zählrichtung)
        wertänderung()
        highlight_text()
        If ud_timer.Interval > 25 Then ud_timer.Interval *= 0.8
        ud_timer.Start()
    End Sub

    Private Sub updown_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, lbl.MouseDown
        mouse_down(e.Button)
    End Sub

    Private Sub textbox_mousedown(sender As Object, e As System.EventArgs) Handles textbox.MouseDown
        mouse_down(MouseButtons.Left)
    End Sub

    Private Sub textbox_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles textbox.MouseUp
        highlight_text()
    End Sub

    ''' <summary>
    ''' The right button does nothing here. A left click in list mode opens the popup; otherwise
    ''' unreadable text is replaced by maxreihenfolge + 10 for sequence fields or by the last user
    ''' edit, and the text is selected.
    ''' </summary>
    Sub mouse_down(button As MouseButtons)
        If button = MouseButtons.Right Then
            Exit Sub
        End If
        edited = True
        If a_Liste Then
            pop()
        Else
            If str2s(textbox.Text) = Single.MinValue Then
                If a_reihenfolgefeld Then
                    value = fräsobjekte.maxreihenfolge + 10
                Else
                    value = standards.get_key(Name & "_useredit", my_min)
                End If
            End If
            highlight_text()
        End If
    End Sub
    Private Sub me_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, lbl.MouseEnter

        tip(Me, myname)
    End Sub
    Private Sub me_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, lbl.MouseLeave
        tip_hide()
    End Sub

    ''' <summary>
    ''' Bubble sort over the ListBox items with late-bound &gt; comparison. Tag entries are swapped
    ''' at the same positions so they stay parallel, and passes repeat until one makes no swap.
    ''' </summary>
    Public Sub sortieren()
        Dim changed As Boolean = True
        While changed
            changed = False
            For i As Integer = 0 To popup.Items.Count - 2
                If popup.Items(i) > popup.Items(i + 1) Then
                    swap(popup.Items(i), popup.Items(i + 1))
                    swap(int_tags(i), int_tags(i + 1))
                    swap(str_tags(i), str_tags(i + 1))
                    changed = True
                End If
            Next
        End While
    End Sub
    Public Sub set_text(s As String)
        If popup Is Nothing Then init_liste()
        textbox.Text = s
    End Sub
    ''' <summary>
    ''' An index past the end is ignored; a negative one is kept in lastindex and clears the
    ''' textbox.
    ''' </summary>
    Public Sub set_index(index As Integer)
        If popup Is Nothing Then init_liste()
        If index > popup.Items.Count - 1 Then Exit Sub
        lastindex = index
        If index > -1 AndAlso index < popup.Items.Count Then
            textbox.Text = popup.Items(index).ToString
        Else
            textbox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Passed with indexchanged: a list pick fills index, tags and text with value 0, and a numeric
    ''' change uses index -1 with the value.
    ''' </summary>
    Structure ud_info
        Dim name As String
        Dim index As Integer
        Dim int_tag As Integer
        Dim str_tag As String
        Dim text As String
        Dim value As Single
    End Structure
    Public int_tags As New List(Of Integer)
    Public str_tags As New List(Of String)

    ''' <summary>
    ''' Remembered so that a language change can restore the selected entry's translated text.
    ''' </summary>
    Public lastindex As Integer = -1
    Private popped As Boolean
    ''' <summary>
    ''' Toggles the dropdown below the textbox at its left edge; popped records which state was last
    ''' requested.
    ''' </summary>
    Sub pop()
        If popup Is Nothing Then init_liste()
        If popped Then
            popupcontrol.Hide()
        Else
            popupcontrol.Show(Me, textbox.Location.X, textbox.Height)
        End If
        popped = Not popped
    End Sub
    ''' <summary>
    ''' A pick copies the item into the textbox, closes the dropdown, clears popped so the next pop
    ''' opens again, and raises indexchanged.
    ''' </summary>
    Sub popup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If popup.SelectedIndex > -1 Then textbox.Text = popup.SelectedItem.ToString
        popupcontrol.Hide()
        popped = False
        indexänderung()
    End Sub

    Sub clear()
        If popup Is Nothing Then init_liste()
        popup.Items.Clear()
        int_tags.Clear()
        str_tags.Clear()
    End Sub
    ''' <summary>
    ''' Unlike the other list members this does not call init_liste, so the popup must already
    ''' exist.
    ''' </summary>
    Function count() As Integer
        Return popup.Items.Count
    End Function
    Function str_tag_exists(tag As String) As Boolean
        For Each s In str_tags
            If s = tag Then
                Return True
            End If
        Next
        Return False
    End Function
    Sub add(text As String, Optional int_tag As Integer = 0, Optional str_tag As String = "")
        If popup Is Nothing Then init_liste()
        popup.Items.Add(text)
        int_tags.Add(int_tag)
        str_tags.Add(str_tag)
    End Sub
    Sub add(items As List(Of String))
        For Each text As String In items
            add(text)
        Next
    End Sub
    ''' <summary>
    ''' Builds the ListBox once and hosts it without padding in a ToolStripDropDown; it gets its own
    ''' BindingContext. The textbox turns read-only with a white background, and resize_me then sets
    ''' the final popup width and height.
    ''' </summary>
    Sub init_liste()
        popup = New ListBox
        popup.Width = textbox.Width + down.Width
        popup.IntegralHeight = True
        popup.BorderStyle = BorderStyle.FixedSingle
        popup.SelectionMode = SelectionMode.One
        popup.BindingContext = New BindingContext

        controlhost = New ToolStripControlHost(popup)
        controlhost.Padding = New Padding(0)
        controlhost.Margin = New Padding(0)
        controlhost.AutoSize = False

        popupcontrol = New ToolStripDropDown()
        popupcontrol.Padding = New Padding(0)
        popupcontrol.Margin = New Padding(0)
        popupcontrol.AutoSize = True
        popupcontrol.DropShadowEnabled = False

        popupcontrol.Items.Add(controlhost)

        AddHandler popup.SelectedIndexChanged, AddressOf popup_SelectedIndexChanged

        add_sprachitems()
        textbox.ReadOnly = True
        textbox.BackColor = Color.White
        resize_me()
    End Sub
    ''' <summary>
    ''' Adds translated entries for the keys Name_0, Name_1 and so on, stopping at the first index
    ''' that englisch lacks, so a gap in numbering ends the list.
    ''' </summary>
    Sub add_sprachitems()
        Dim i As Integer = 0
        While englisch.get_index(Name & "_" & i) > -1
            add(sprache.translate(Name & "_" & i))
            i += 1
        End While
    End Sub
End Class
