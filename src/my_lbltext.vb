''' <summary>
''' Text field with its label: label on the left, box of _textboxgröße pixels on the right. Text
''' is the box's text; the box's KeyUp comes out as the control's own KeyUp.
''' </summary>
Public Class my_lbltext
    Inherits UserControl

    Public _controltag As String = ""
    Public _sprachtag As String = ""
    ''' <summary>
    ''' Width in pixels of the text box, 80 until _textboxgröße sets it; the label gets whatever
    ''' width is left.
    ''' </summary>
    Dim breite As Integer = 80

    Friend WithEvents lbl As New Label
    Friend WithEvents textbox As New TextBox
    Friend WithEvents translationevent As New Events.Translation_Events

    Public Sub New()
        MyBase.New()
        Me.BackColor = Color.White
        lbl.Font = font_9_bold
        lbl.TextAlign = ContentAlignment.MiddleRight
        textbox.Font = font_9_bold
        Me.Controls.Add(lbl)
        Me.Controls.Add(textbox)
        ' Lays the two parts out for the control's starting size; the Resize handler keeps them
        ' placed later.
        anordnen()
    End Sub

    Public Property _textboxgröße As Integer
        Get
            Return breite
        End Get
        Set(ByVal value As Integer)
            breite = value
            anordnen()
        End Set
    End Property

    Private Sub anordnen()
        ' Only the width is set; the box keeps its own height.
        textbox.Size = New Size(breite, textbox.Height)
        textbox.Location = New Point(Me.Width - breite, 0)
        lbl.Location = New Point(0, 0)
        ' Math.Max keeps the label width from going negative when the control is narrower than the
        ' box. For example, width 60 with box 80 gives the label 0, and the box starts at x = -20.
        lbl.Size = New Size(Math.Max(Me.Width - breite, 0), Me.Height)
    End Sub

    Private Sub my_lbltext_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        anordnen()
    End Sub

    <System.ComponentModel.Browsable(True)> _
    Public Overrides Property Text As String
        Get
            ' Reading and writing go to the inner box, so the label text never changes through
            ' Text.
            Return textbox.Text
        End Get
        Set(ByVal value As String)
            textbox.Text = value
        End Set
    End Property

    Private Sub Translation() Handles translationevent.Translation_Event
        lbl.Text = sprachtag_text(_sprachtag, Me.Name, lbl.Text)
    End Sub

    Private Sub my_lbltext_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Runs the same lookup as a language change, so the label has its text before any
        ' translation event.
        Translation()
    End Sub

    Private Sub textbox_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles textbox.KeyUp
        ' OnKeyUp raises KeyUp with this control as sender, so handlers see the my_lbltext and not
        ' the inner TextBox.
        Me.OnKeyUp(e)
    End Sub
End Class
