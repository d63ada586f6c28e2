''' <summary>
''' Base of the dialogs: title from _sprachtag (or the Name's entry), Enter/Esc through KeyPreview,
''' shown by anzeigen and docked to the main view by _andockposition.
''' </summary>
Public Class my_dialog
    Inherits Form

    Public _sprachtag As String = ""
    Public _andockposition As e_andockpositionen = e_andockpositionen.keine
    ''' <summary>
    ''' Stored only; the tool list sets False.
    ''' </summary>
    Public _autoclose As Boolean = True

    Friend WithEvents translationevent As New Events.Translation_Events

    Public Sub New()
        MyBase.New()
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Controls created after the last language switch take their texts when their dialog loads;
    ''' those of other windows keep the texts the code set.
    ''' </summary>
    Private Sub my_dialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        Calleza.Events.Translation_Events.Translate(Me)
    End Sub

    Private Sub Translation() Handles translationevent.Translation_Event
        Me.Text = sprachtag_text(_sprachtag, Me.Name, Me.Text)
    End Sub

    ''' <summary>
    ''' Modal dialogs return after closing; others stay open beside parent and are docked.
    ''' </summary>
    Public Sub anzeigen(Optional ByVal parent As Control = Nothing, Optional ByVal modal As Boolean = False)
        Translation()
        If modal Then
            Me.ShowDialog(parent)
        Else
            If Not Me.Visible Then Me.Show(parent)
            andocken()
        End If
    End Sub

    ''' <summary>
    ''' Docks the dialog inside the main view's right corner, 10 pixels from both edges; x moves it
    ''' further to the right.
    ''' </summary>
    Public Sub andocken(Optional ByVal x As Integer = 0)
        Dim p As Point
        Select Case _andockposition
            Case e_andockpositionen.rechts_oben
                p = mainwindow.Anzeige.PointToScreen(New Point(mainwindow.Anzeige.Width, 0))
                Me.SetDesktopLocation(p.X - Me.Width - 10 + x, p.Y + 10)
            Case e_andockpositionen.rechts_unten
                p = mainwindow.Anzeige.PointToScreen(New Point(mainwindow.Anzeige.Width, mainwindow.Anzeige.Height))
                Me.SetDesktopLocation(p.X - Me.Width - 10 + x, p.Y - Me.Height - 10)
        End Select
    End Sub
End Class
