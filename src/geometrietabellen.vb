' Builds, for a given radius, lists of disc pixel offsets for each of the nine neighbour shifts,
' and pairs a render info with a contour built from one binaryfile. c_kreispixelliste first fills
' a mask with the disc, using sinacos(y) as each row's half-width. For every shift it then keeps
' the disc pixels whose shifted cell lies outside that mask. get_liste picks a list by its shift.
#Region "Imports"

Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
#End Region

#Region "NameSpace"

Public Class mystartupclass

    Sub New()

    End Sub

End Class

Public Class c_renderitem
    Public kontur As c_kontur
    Public renderinfo As c_renderinfo

    Public Sub New(ByVal f As binaryfile)
        renderinfo = New c_renderinfo(f)
        kontur = New c_kontur(f)
    End Sub

End Class
Public Class c_kreispixelliste
    Public Class kpls
        Public x(50000) As Integer
        Public y(50000) As Integer
        Public c As Integer
    End Class
    Public Sub New(ByVal r As Integer)
        Dim i As Integer
        r = Abs(r)
        For i = 0 To 9
            p.Add(New kpls)
        Next
        ' The disc sits one cell in from the edge, so shifted reads at -1 and +1 stay inside the
        ' array.
        Dim mat(2 * r + 2, 2 * r + 2) As Byte
        For y = 0 To Abs(r)
            For w = 0 To geometrietabellen.sinacos(Abs(y))
                mat(r + w + 1, r + y + 1) = 1
                mat(r - w + 1, r + y + 1) = 1
                mat(r + w + 1, r - y + 1) = 1
                mat(r - w + 1, r - y + 1) = 1
            Next
        Next
        For yR = -1 To 1
            For xR = -1 To 1

                Dim j As Integer = (yR + 1) * 3 + xR + 1

                For y = 0 To Abs(r)
                    For w = 0 To geometrietabellen.sinacos(Abs(y))
                        ' Pixels with w=0 or y=0 can be stored twice.
                        If mat(r + w + 1 + xR, r + y + 1 + yR) = 0 Then : p(j).x(p(j).c) = w : p(j).y(p(j).c) = y : p(j).c += 1 : End If
                        If mat(r - w + 1 + xR, r + y + 1 + yR) = 0 Then : p(j).x(p(j).c) = -w : p(j).y(p(j).c) = y : p(j).c += 1 : End If
                        If mat(r + w + 1 + xR, r - y + 1 + yR) = 0 Then : p(j).x(p(j).c) = w : p(j).y(p(j).c) = -y : p(j).c += 1 : End If
                        If mat(r - w + 1 + xR, r - y + 1 + yR) = 0 Then : p(j).x(p(j).c) = -w : p(j).y(p(j).c) = -y : p(j).c += 1 : End If
                    Next
                Next
                ' An upper bound of c leaves one spare slot after the c entries.
                ReDim Preserve p(j).x(p(j).c)
                ReDim Preserve p(j).y(p(j).c)

            Next
        Next
    End Sub

    Public p As New List(Of kpls)

    Public Function get_liste(ByVal x As Integer, ByVal y As Integer) As kpls
        ' Example: x=1, y=-1 gives index 2. The list for shift (0,0) stays empty.
        Return p((y + 1) * 3 + x + 1)
    End Function

End Class
#End Region
