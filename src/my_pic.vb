''' <summary>
''' Picture box used as a hover button: it shows inaktiv normally and aktiv while the pointer is
''' over it. setpics supplies both bitmaps and sizes the control to them; until then both are 10×10
''' placeholders, so the handlers always have a bitmap to show.
''' </summary>
Public Class my_pic
    Inherits PictureBox
    Dim controltag As String = ""
    Public Property _controltag() As String
        Get
            Return controltag
        End Get
        Set(ByVal value As String)
            controltag = value
        End Set
    End Property
    Protected sprachtag As String = ""

    Public Property _sprachtag() As String
        Get
            Return sprachtag
        End Get
        Set(ByVal value As String)
            sprachtag = value
        End Set
    End Property
    Public aktiv, inaktiv As Bitmap
    Public Sub New()
        aktiv = New Bitmap(10, 10)
        inaktiv = New Bitmap(10, 10)
    End Sub
    Sub setpics(ByVal aktiv As Bitmap, ByVal inaktiv As Bitmap)
        ' The control takes the size of the active bitmap; the inactive one is expected to match.
        Me.Size = New Size(aktiv.Width, aktiv.Height)
        Me.aktiv = aktiv
        Me.inaktiv = inaktiv
        ' Starts in the inactive state, as after MouseLeave.
        Me.Image = inaktiv
    End Sub
    Private Sub _MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        Me.Image = inaktiv
    End Sub
    Private Sub up_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Me.Image = aktiv
    End Sub
End Class
