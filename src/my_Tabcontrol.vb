''' <summary>
''' Tab control with two free string tags and a hit test that finds which tab header lies under the
''' mouse.
''' </summary>
Public Class my_Tabcontrol
    Inherits TabControl
    Dim controltag As String = ""
    Public Property _controltag() As String
        Get
            Return controltag
        End Get
        Set(ByVal value As String)
            controltag = value
        End Set
    End Property
    Dim sprachtag As String = ""

    Public Property _sprachtag() As String
        Get
            Return sprachtag
        End Get
        Set(ByVal value As String)
            sprachtag = value
        End Set
    End Property
    Function get_tab(ByVal e As MouseEventArgs) As my_Tabpage
        ' Compares the mouse position with each header rectangle in turn and returns the first
        ' hit, or Nothing when the position lies beside all headers.
        For i As Integer = 0 To TabPages.Count - 1
            Dim r As Rectangle = GetTabRect(i)
            If r.Contains(e.Location) Then Return TabPages(i)
        Next
        Return Nothing
    End Function
End Class
