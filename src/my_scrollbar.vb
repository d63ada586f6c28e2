''' <summary>
''' Upright scroll bar of the tool list: value runs from 0 to max inclusive. Only the user's
''' scrolling raises changed; value and max set by code raise nothing.
''' </summary>
Public Class my_scrollbar
    Inherits UserControl

    Public Event changed(ByVal info As eventinfo)

    Public _controltag As String = ""
    Public _sprachtag As String = ""

    Friend WithEvents balken As New VScrollBar

    Public Sub New()
        MyBase.New()
        balken.Minimum = 0
        balken.SmallChange = 1
        balken.LargeChange = 1
        balken.Dock = DockStyle.Fill
        Me.Controls.Add(balken)
    End Sub

    Public Property max As Integer
        Get
            Return balken.Maximum
        End Get
        Set(ByVal value As Integer)
            balken.Maximum = value
        End Set
    End Property

    Public Property value As Integer
        Get
            Return balken.Value
        End Get
        Set(ByVal value As Integer)
            balken.Value = value
        End Set
    End Property

    Private Sub balken_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles balken.Scroll
        ' Scroll reports the new position before the bar takes it.
        If e.NewValue = e.OldValue Then Exit Sub
        balken.Value = e.NewValue
        RaiseEvent changed(New eventinfo(Me, balken.Value))
    End Sub
End Class
