''' <summary>
''' Drop-down list of the newer forms: label on the left, list of _textboxsize pixels on the right.
''' Each entry carries an int_tag, a str_tag and an object. Only a user's pick raises changed;
''' entries set by code (set_index, set_int_tag, set_str_tag, Text) raise nothing.
''' </summary>
Public Class my_dropdown
    Inherits UserControl

    ''' <summary>
    ''' Filled by code. The controller forms use the top-level e_dropdown, whose values this takes.
    ''' </summary>
    Public Enum e_dropdown
        regular
    End Enum

    Public Event changed(ByVal info As eventinfo)

    Public _controltag As String = ""
    Dim sprachtag As String = ""
    Dim typ As e_dropdown = e_dropdown.regular
    Dim breite As Integer = 120
    Dim standarditems As Boolean = False

    Friend WithEvents lbl As New Label
    Friend WithEvents liste As New ComboBox
    Friend WithEvents translationevent As New Events.Translation_Events

    Private int_tags As New List(Of Integer)
    Private str_tags As New List(Of String)
    Private objekte As New List(Of Object)

    Public Sub New()
        MyBase.New()
        Me.BackColor = Color.White
        lbl.Font = font_9_bold
        lbl.TextAlign = ContentAlignment.MiddleRight
        liste.DropDownStyle = ComboBoxStyle.DropDownList
        liste.Font = font_9_bold
        Me.Controls.Add(lbl)
        Me.Controls.Add(liste)
        anordnen()
    End Sub

    Public Property _sprachtag As String
        Get
            Return sprachtag
        End Get
        Set(ByVal value As String)
            sprachtag = value
        End Set
    End Property

    Public Property _textboxsize As Integer
        Get
            Return breite
        End Get
        Set(ByVal value As Integer)
            breite = value
            anordnen()
        End Set
    End Property

    ''' <summary>
    ''' presets fill the list from the language entries, ports with the serial ports.
    ''' </summary>
    Public Property _typ As e_dropdown
        Get
            Return typ
        End Get
        Set(ByVal value As e_dropdown)
            typ = value
            If typ = Global.Calleza.e_dropdown.presets Then add_standarditems()
            If typ = Global.Calleza.e_dropdown.ports Then add_ports()
        End Set
    End Property

    Private Sub anordnen()
        liste.Size = New Size(breite, liste.Height)
        liste.Location = New Point(Me.Width - breite, 0)
        lbl.Location = New Point(0, 0)
        lbl.Size = New Size(Math.Max(Me.Width - breite, 0), Me.Height)
    End Sub

    Private Sub my_dropdown_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        anordnen()
    End Sub

    Private Function sprachkey() As String
        If sprachtag = "" Then Return Me.Name
        Return sprachtag.Split(";"c)(0)
    End Function

    Private Sub Translation() Handles translationevent.Translation_Event
        lbl.Text = sprachtag_text(sprachtag, Me.Name, lbl.Text)
        ' Lists filled from the language entries (presets, or add_standarditems called by code)
        ' take the new language's texts.
        If typ <> Global.Calleza.e_dropdown.presets AndAlso Not standarditems Then Exit Sub
        Dim index As Integer = liste.SelectedIndex
        add_standarditems()
        set_index(index)
    End Sub

    Private Sub my_dropdown_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lbl.Text = sprachtag_text(sprachtag, Me.Name, lbl.Text)
    End Sub

    ''' <summary>
    ''' The fontname is taken by callers for each entry; the list draws all entries in its own font.
    ''' </summary>
    Public Sub add(ByVal text As String, Optional ByVal t_object As Object = Nothing, Optional ByVal str_tag As String = "", Optional ByVal int_tag As Integer = -1, Optional ByVal fontname As String = "", Optional ByVal t_object2 As Object = Nothing)
        liste.Items.Add(text)
        objekte.Add(t_object)
        str_tags.Add(str_tag)
        int_tags.Add(int_tag)
    End Sub

    ''' <summary>
    ''' Replaces the entries with "&lt;key&gt;_0", "&lt;key&gt;_1", … up to the first missing
    ''' number; each entry's int_tag is its number.
    ''' </summary>
    Public Sub add_standarditems()
        clear()
        standarditems = True
        Dim i As Integer = 0
        While englisch.get_index(sprachkey() & "_" & i) > -1
            add(sprache.translate(sprachkey() & "_" & i, Nothing, True, True), , "", i)
            i += 1
        End While
    End Sub

    ''' <summary>
    ''' The serial ports, then the entry that asks for a new scan (it holds no "COM").
    ''' </summary>
    Private Sub add_ports()
        clear()
        For Each portname As String In System.IO.Ports.SerialPort.GetPortNames
            add(portname, , portname, 0)
        Next
        add(sprache.translate("portlist_refresh", Nothing, True, True), , "", 0)
    End Sub

    Public Sub clear()
        liste.Items.Clear()
        objekte.Clear()
        str_tags.Clear()
        int_tags.Clear()
    End Sub

    Public Function count() As Integer
        Return liste.Items.Count
    End Function

    ''' <summary>
    ''' Sorts by text; the tags move with their entries and the selected entry stays selected.
    ''' </summary>
    Public Sub sortieren()
        Dim texte As New List(Of String)
        For Each o As Object In liste.Items
            texte.Add(o.ToString)
        Next
        Dim gewählt As Integer = liste.SelectedIndex
        Dim reihenfolge As List(Of Integer) = Enumerable.Range(0, texte.Count).OrderBy(Function(i) texte(i), StringComparer.CurrentCulture).ToList
        Dim alt_objekte As New List(Of Object)(objekte)
        Dim alt_str As New List(Of String)(str_tags)
        Dim alt_int As New List(Of Integer)(int_tags)
        clear()
        For Each i As Integer In reihenfolge
            add(texte(i), alt_objekte(i), alt_str(i), alt_int(i))
        Next
        If gewählt > -1 Then set_index(reihenfolge.IndexOf(gewählt))
    End Sub

    Public Function str_tag_exists(ByVal tag As String) As Boolean
        Return str_tags.Contains(tag)
    End Function

    ''' <summary>
    ''' An index outside the list clears the selection.
    ''' </summary>
    Public Sub set_index(ByVal index As Integer)
        If index < 0 OrElse index >= liste.Items.Count Then index = -1
        liste.SelectedIndex = index
    End Sub

    Public Sub set_int_tag(ByVal tag As Integer)
        set_index(int_tags.IndexOf(tag))
    End Sub

    Public Sub set_str_tag(ByVal tag As String)
        set_index(str_tags.IndexOf(tag))
    End Sub

    Public ReadOnly Property selected_index As Integer
        Get
            Return liste.SelectedIndex
        End Get
    End Property

    Public ReadOnly Property selected_tag_int As Integer
        Get
            If liste.SelectedIndex < 0 Then Return -1
            Return int_tags(liste.SelectedIndex)
        End Get
    End Property

    ''' <summary>
    ''' The selected entry's text; setting it selects the entry with that text.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows Property Text As String
        Get
            Return liste.Text
        End Get
        Set(ByVal value As String)
            set_index(liste.Items.IndexOf(value))
        End Set
    End Property

    Private Sub liste_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles liste.SelectionChangeCommitted
        auswahl(liste.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The user picked the entry at index.
    ''' </summary>
    Friend Sub auswahl(ByVal index As Integer)
        If index < 0 Then Exit Sub
        liste.SelectedIndex = index
        RaiseEvent changed(New eventinfo(Me, index, objekte(index), int_tags(index), str_tags(index), liste.Items(index).ToString, False, False, 0))
    End Sub
End Class
