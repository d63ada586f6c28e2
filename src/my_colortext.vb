''' <summary>
''' Text view of the newer forms: a colortext whose document comes from _sprachtag.
''' </summary>
Public Class my_colortext
    Inherits colortext

    Public _controltag As String = ""
    Dim sprachtag As String = ""

    Friend WithEvents translationevent2 As New Events.Translation_Events

    ''' <summary>
    ''' A new tag at run time loads its text at once.
    ''' </summary>
    Public Property _sprachtag As String
        Get
            Return sprachtag
        End Get
        Set(ByVal value As String)
            sprachtag = value
            If Me.Created Then Translation()
        End Set
    End Property

    Public Property _document As String
        Get
            Return document
        End Get
        Set(ByVal value As String)
            document = value
        End Set
    End Property

    Public Property _has_scrollbar As Boolean
        Get
            Return has_scrollbar
        End Get
        Set(ByVal value As Boolean)
            has_scrollbar = value
        End Set
    End Property

    Private Sub Translation() Handles translationevent2.Translation_Event
        If sprachtag = "" OrElse IsDisposed Then Exit Sub
        document = sprachtag_text(sprachtag, Me.Name, document)
    End Sub

    Private Sub my_colortext_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Translation()
    End Sub
End Class
