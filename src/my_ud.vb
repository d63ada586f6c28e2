''' <summary>
''' Number field of the newer forms: an updown with Double values whose text key is _sprachtag.
''' A user's edit, arrow click or auto-repeat raises changed with value and oldvalue; values set by
''' code raise nothing.
''' </summary>
Public Class my_ud
    Inherits updown

    Public Event changed(ByVal info As eventinfo)

    Public _controltag As String = ""
    ''' <summary>
    ''' Stored only; False on the postprocessor's order and scale fields.
    ''' </summary>
    Public _use_steps As Boolean = True
    Dim sprachtag As String = ""
    Private altwert As Double = 0

    Public Property _sprachtag As String
        Get
            Return sprachtag
        End Get
        Set(ByVal value As String)
            sprachtag = value
        End Set
    End Property

    Public Overrides Function myname() As String
        If sprachtag <> "" Then Return sprachtag
        Return MyBase.myname()
    End Function

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows Property value As Double
        Get
            Return MyBase.value
        End Get
        Set(ByVal value As Double)
            MyBase.value = value
            ' A value set by code is the base of the next user change (its delta).
            altwert = MyBase.value
        End Set
    End Property

    Public Property _unit As units.einheit
        Get
            Return a_unit
        End Get
        Set(ByVal value As units.einheit)
            a_unit = value
        End Set
    End Property
    Public Property _max As Double
        Get
            Return a_max
        End Get
        Set(ByVal value As Double)
            a_max = value
        End Set
    End Property
    Public Property _min As Double
        Get
            Return a_min
        End Get
        Set(ByVal value As Double)
            a_min = value
        End Set
    End Property
    Public Property _standard As Double
        Get
            Return a_standard
        End Get
        Set(ByVal value As Double)
            a_standard = value
        End Set
    End Property
    Public Property _increase As Double
        Get
            Return a_increase
        End Get
        Set(ByVal value As Double)
            a_increase = value
        End Set
    End Property
    Public Property _automatik As Boolean
        Get
            Return a_automatik
        End Get
        Set(ByVal value As Boolean)
            a_automatik = value
        End Set
    End Property
    Public Property _reihenfolgefeld As Boolean
        Get
            Return a_reihenfolgefeld
        End Get
        Set(ByVal value As Boolean)
            a_reihenfolgefeld = value
        End Set
    End Property
    Public Property _textboxgröße As Integer
        Get
            Return a_textboxgröße
        End Get
        Set(ByVal value As Integer)
            a_textboxgröße = value
        End Set
    End Property

    Private Sub my_ud_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        altwert = value
    End Sub

    Private Sub my_ud_valuechanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.valuechanged
        Dim info As New eventinfo(Me, value, altwert)
        altwert = value
        RaiseEvent changed(info)
    End Sub
End Class
