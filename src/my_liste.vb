''' <summary>
''' List box of the newer forms (the postprocessor presets). Each entry carries a str_tag; a
''' user's pick raises changed with the entry's text and str_tag, entries set by code raise
''' nothing.
''' </summary>
Public Class my_liste
    Inherits UserControl

    Public Event changed(ByVal info As eventinfo)

    Public _controltag As String = ""
    Public _sprachtag As String = ""
    ''' <summary>
    ''' Stored only; the designer sets 0.
    ''' </summary>
    Public a_checkboxes As Integer = 0

    Friend WithEvents liste As New ListBox
    Private str_tags As New List(Of String)

    Public Sub New()
        MyBase.New()
        liste.Font = font_9_bold
        liste.IntegralHeight = False
        liste.Dock = DockStyle.Fill
        Me.Controls.Add(liste)
    End Sub

    Public Sub add(ByVal text As String, Optional ByVal int_tag As Integer = 0, Optional ByVal str_tag As String = "")
        liste.Items.Add(text)
        str_tags.Add(str_tag)
    End Sub

    Public Sub clear()
        liste.Items.Clear()
        str_tags.Clear()
    End Sub

    ''' <summary>
    ''' Sorts by text; each str_tag moves with its entry and the selected entry stays selected.
    ''' </summary>
    Public Sub sortieren()
        Dim texte As New List(Of String)
        For Each o As Object In liste.Items
            texte.Add(o.ToString)
        Next
        Dim gewählt As Integer = liste.SelectedIndex
        Dim reihenfolge As List(Of Integer) = Enumerable.Range(0, texte.Count).OrderBy(Function(i) texte(i), StringComparer.CurrentCulture).ToList
        Dim alt_str As New List(Of String)(str_tags)
        clear()
        For Each i As Integer In reihenfolge
            add(texte(i), , alt_str(i))
        Next
        If gewählt > -1 Then liste.SelectedIndex = reihenfolge.IndexOf(gewählt)
    End Sub

    Public Sub set_str_tag(ByVal tag As String)
        liste.SelectedIndex = str_tags.IndexOf(tag)
    End Sub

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
            liste.SelectedIndex = liste.Items.IndexOf(value)
        End Set
    End Property

    Private Sub liste_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles liste.MouseClick
        auswahl(liste.IndexFromPoint(e.Location))
    End Sub

    ''' <summary>
    ''' The user picked the entry at index.
    ''' </summary>
    Friend Sub auswahl(ByVal index As Integer)
        If index < 0 Then Exit Sub
        liste.SelectedIndex = index
        RaiseEvent changed(New eventinfo(Me, index, Nothing, -1, str_tags(index), liste.Items(index).ToString, False, False, 0))
    End Sub
End Class
