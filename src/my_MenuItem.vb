''' <summary>
''' Menu item of the newer forms: a my_ToolStripMenuItem whose text key is _sprachtag. A click
''' raises Changed with the item's Checked state (already toggled when CheckOnClick is set).
''' </summary>
Public Class my_MenuItem
    Inherits my_ToolStripMenuItem

    Public Event Changed(ByVal info As eventinfo)

    Public _controltag As String = ""
    Dim sprachtag As String = ""

    Public Property _sprachtag As String
        Get
            Return sprachtag
        End Get
        Set(ByVal value As String)
            sprachtag = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' A checkable item made at run time; name is also its text key.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal controltag As String, ByVal checked As Boolean)
        MyBase.New()
        Me.Name = name
        Me._controltag = controltag
        Me.sprachtag = name
        Me.CheckOnClick = True
        Me.Checked = checked
        Me.Text = sprache.translate(name, Nothing, True, True)
    End Sub

    Public Overrides Function myname() As String
        If sprachtag <> "" Then Return sprachtag
        Return MyBase.myname()
    End Function

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        RaiseEvent Changed(New eventinfo(Me, Me.Checked))
    End Sub
End Class
