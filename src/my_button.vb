''' <summary>
''' The button of the newer forms: a callezabutton whose text comes from _sprachtag and whose
''' click raises changed with an eventinfo (aktiv, _t_str, rechtsklick).
''' </summary>
Public Class my_button
    Inherits callezabutton

    Public Event changed(ByVal info As eventinfo)

    Public _controltag As String = ""
    Public _tag2 As String = ""
    Public _t_str As String = ""
    Dim sprachtag As String = ""

    Public Property _sprachtag As String
        Get
            Return sprachtag
        End Get
        Set(ByVal value As String)
            sprachtag = value
        End Set
    End Property

    Public Property _resourcefile As String
        Get
            Return my_resourcefile
        End Get
        Set(ByVal value As String)
            my_resourcefile = value
        End Set
    End Property

    ''' <summary>
    ''' The image name under the name the controller dialogs use.
    ''' </summary>
    Public Property _pic As String
        Get
            Return my_resourcefile
        End Get
        Set(ByVal value As String)
            my_resourcefile = value
        End Set
    End Property

    Public Property _rotation As Double
        Get
            Return my_rotation
        End Get
        Set(ByVal value As Double)
            my_rotation = value
        End Set
    End Property

    Public Property _alternativtext As String
        Get
            Return alternativtext
        End Get
        Set(ByVal value As String)
            alternativtext = value
        End Set
    End Property

    Protected Overrides Function anzeigetext() As String
        Return sprachtag_text(sprachtag, Me.Name, "")
    End Function

    ''' <summary>
    ''' A released mouse button is the user's click; the right button sets rechtsklick.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Not Me.Enabled Then Exit Sub
        Dim info As New eventinfo(Me, aktiv, _t_str)
        info.rechtsklick = (e.Button = MouseButtons.Right)
        RaiseEvent changed(info)
    End Sub

    ''' <summary>
    ''' Places the button at the global andockposition and moves it down by the button's height
    ''' and a 4 pixel gap, so the next button goes below.
    ''' </summary>
    Public Overloads Sub pos()
        Me.Location = New Point(andockposition.x, andockposition.y)
        andockposition.y += Me.Height + 4
    End Sub

    ''' <summary>
    ''' The button is active when its _controltag names the status's value (an enum value may have
    ''' several names, e.g. am.teil and am.outside); "none" hides it.
    ''' </summary>
    Public Overrides Sub upd(ByVal status As [Enum])
        aktiv = [Enum].IsDefined(status.GetType, _controltag) AndAlso status.Equals([Enum].Parse(status.GetType, _controltag))
        ' The dock point for a group lies 5 pixels right of the active button at mid-height.
        If aktiv Then andockposition = punkt_create(Me.Location.X + Me.Width + 5, Me.Location.Y + Me.Height / 2, 0, 0)
        Me.Visible = (status.ToString <> "none")
        set_pic()
    End Sub
End Class
