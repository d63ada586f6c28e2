' Builds one SVG transform as a 2×3 affine matrix from its type name and numbers, and applies it
' to points and lines. The constructor starts from identity, and an empty number list or an
' unknown type leaves it at identity.
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class svg_matrix

    'https://developer.mozilla.org/en-US/docs/Web/SVG/Attribute/transform
    Private m00, m01, m02, m10, m11, m12 As Double
    Private cmd As String = ""
    '-----------------------------------------------------------
    Sub New(typ As String)
        m00 = 1
        m01 = 0
        m02 = 0
        m10 = 0
        m11 = 1
        m12 = 0

        cmd = typ
    End Sub
    Sub New(typ As String, p As List(Of Double))
        Me.New(typ)
        With p
            If .Count < 1 Then Exit Sub
            Select Case typ
                Case "matrix"
                    ' SVG matrix(a,b,c,d,e,f) is column-major: b goes to m10 and c to m01, so
                    ' matrix(1,0,0,1,10,20) moves (0,0) to (10,20).
                    m00 = s2d(.Item(0))
                    If .Count > 1 Then m10 = s2d(.Item(1))
                    If .Count > 2 Then m01 = s2d(.Item(2))
                    If .Count > 3 Then m11 = s2d(.Item(3))
                    If .Count > 4 Then m02 = s2d(.Item(4))
                    If .Count > 5 Then m12 = s2d(.Item(5))
                Case "translate"
                    m02 = .Item(0)
                    If .Count > 1 Then m12 = .Item(1)
                Case "rotate"
                    m00 = cos(.Item(0))
                    m01 = -sin(.Item(0))
                    m10 = sin(.Item(0))
                    m11 = cos(.Item(0))
                    If .Count > 2 Then
                        ' With a centre (cx, cy) the offset is c minus R·c, so the rotation turns
                        ' about that centre, which stays fixed; one or two numbers rotate about
                        ' the origin.
                        m02 = .Item(1) - m00 * .Item(1) - m01 * .Item(2)
                        m12 = .Item(2) - m10 * .Item(1) - m11 * .Item(2)
                    End If
                Case "scale"
                    m00 = .Item(0)
                    m11 = .Item(0)
                    ' A single number scales uniformly: scale(2,3) maps (1,1) to (2,3), scale(2)
                    ' maps it to (2,2).
                    If .Count > 1 Then m11 = .Item(1)
                Case "skewx"
                    m01 = tan(.Item(0))
                Case "skewy"
                    m10 = tan(.Item(0))
            End Select
        End With
    End Sub
    '**************************************************
    Function transform(p As punktstruktur) As punktstruktur
        With p
            transform.x = .x * m00 + .y * m01 + m02
            transform.y = .x * m10 + .y * m11 + m12
        End With
    End Function
    ''' <summary>
    ''' ByRef, so the caller's line is changed in place.
    ''' </summary>
    Sub transform_me(ByRef l As linienstruktur)
        l.p1 = transform(l.p1)
        l.p2 = transform(l.p2)
    End Sub
End Class
