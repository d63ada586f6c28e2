' Carries the details of a control event to its handlers. Every constructor first chains to
' New(sender), which logs the event and copies the sender's name and _controltag through late
' binding, then fills only the fields that suit its overload. The remaining fields keep their
' defaults. The assembly attribute lets the Calleza.Tests assembly reach Friend members.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Calleza.Tests")>
Public Class eventinfo
    Inherits einfo
    Public name As String = ""
    Public sender As Object = Nothing
    ''' <summary>
    ''' Stays -1 unless the full constructor supplies an index.
    ''' </summary>
    Public index As Int32 = -1
    Public t_object As Object = Nothing
    Public t_int As Int32 = -1
    Public t_str As String = ""


    Public controltag As String = ""
    Public text As String = ""
    Public value As Double = 0
    Public oldvalue As Double = 0
    Public delta As Double = 0
    Public aktiv As Boolean = False
    Public aktiv2 As Boolean = False
    Public spalte As Integer = 0
    ''' <summary>
    ''' Set by my_button when the right mouse button released the click.
    ''' </summary>
    Public rechtsklick As Boolean = False

    Public ReadOnly Property control_tag As String
        Get
            Return controltag
        End Get
    End Property
    Public ReadOnly Property str_tag As String
        Get
            Return t_str
        End Get
    End Property
    Public ReadOnly Property int_tag As Int32
        Get
            Return t_int
        End Get
    End Property
    ''' <summary>
    ''' Older handlers treat the info as the check box itself, so checked goes to the sender.
    ''' </summary>
    Public Property checked As Boolean
        Get
            ' Late-bound, so the sender must expose a checked member or a runtime error follows.
            Return sender.checked
        End Get
        Set(value As Boolean)
            sender.checked = value
        End Set
    End Property

    Sub New(sender As Object)
        ' Because sender is Object, these member reads are resolved at runtime and fail if the
        ' sender lacks name or _controltag.
        Call debugstr("Event: " & sender.name & " " & sender._controltag)
        Me.sender = sender
        name = sender.name 'for finding unuseful hanldes should equal handles clause..to find them after rename of control, cause rename does not adjust eventhandles
        controltag = sender._controltag

    End Sub

    Sub New(sender As Object, intvalue As Int32)
        Me.New(sender)
        ' Stores the integer in both value and t_int so that handlers reading either field get it.
        value = intvalue
        t_int = intvalue
    End Sub
    Sub New(sender As Object, aktiv As Boolean)
        Me.New(sender)
        Me.aktiv = aktiv
    End Sub
    Sub New(sender As Object, aktiv As Boolean, t_str As String)
        Me.New(sender)
        Me.aktiv = aktiv
        Me.t_str = t_str
    End Sub
    Sub New(sender As Object, strvalue As String)
        Me.New(sender)
        Me.text = strvalue
        ' Copies the string into both text and t_str, so str_tag also returns it.
        Me.t_str = strvalue
    End Sub
    Sub New(sender As Object, value As Double, oldvalue As Double)
        Me.New(sender)
        Me.value = value
        Me.oldvalue = oldvalue
        ' For example, value 5 and oldvalue 3.5 give delta 1.5; a decrease gives a negative delta.
        delta = value - oldvalue
    End Sub

    Sub New(sender As Object, index As Int32, t_object As Object, t_int As Int32, t_str As String, text As String, aktiv As Boolean, aktiv2 As Boolean, spalte As Int32)
        Me.New(sender)
        Me.index = index
        Me.t_object = t_object
        Me.t_int = t_int
        Me.t_str = t_str
        Me.text = text
        Me.aktiv = aktiv
        Me.aktiv2 = aktiv2
        Me.spalte = spalte
    End Sub
End Class
