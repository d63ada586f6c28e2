''' <summary>
''' One translation entry. The readfile constructor and write use the same order (id, value,
''' useredit), and write stores useredit as False when myself is True.
''' </summary>
Public Class spracheintrag

    Public id As String = "" ' Der Index
    Public value As String = ""
    Public useredit As Boolean = False

    Public Sub New()
    End Sub

    Public Sub New(ByVal f As readfile)
        f.io(id)
        f.io(value)
        f.io(useredit)
    End Sub

    Public Sub write(ByVal f As writefile, ByVal myself As Boolean)
        f.io(id)
        f.io(value)
        If myself Then
            f.io(False)
        Else
            f.io(useredit)
        End If
    End Sub

End Class
