''' <summary>
''' Kreis oder Kreisbogen aus einer DXF-Datei: Mittelpunkt p, Durchmesser d, Start- und Endwinkel
''' sa, ea in Grad. Dateireihenfolge: p, d, sa, ea, vollkreis, mittelpunkt.
''' </summary>
Public Class class_ellipse
    Public p As punktstruktur
    Public d As Double
    Public sa As Double
    Public ea As Double
    Public vollkreis As Boolean
    Public mittelpunkt As Boolean
    Public hash As String = ""
    Public block As Integer = -1
    Public layer As Integer

    Public Sub New()
    End Sub

    Public Sub New(ByVal p As punktstruktur, ByVal d As Double, ByVal sa As Double, ByVal ea As Double, ByVal vollkreis As Boolean, ByVal mittelpunkt As Boolean, ByVal block As Integer, ByVal layer As Integer)
        Me.p = p
        Me.d = d
        Me.sa = sa
        Me.ea = ea
        Me.vollkreis = vollkreis
        Me.mittelpunkt = mittelpunkt
        Me.block = block
        Me.layer = layer
    End Sub

    Public Function copy() As class_ellipse
        Return DirectCast(MemberwiseClone(), class_ellipse)
    End Function

    ''' <summary>
    ''' Gleich, wenn Lage, Durchmesser, Winkel, Art, Block und Layer übereinstimmen.
    ''' </summary>
    Public Shared Operator =(ByVal a As class_ellipse, ByVal b As class_ellipse) As Boolean
        If a Is Nothing OrElse b Is Nothing Then Return a Is b
        Return punkt_vergleich(a.p, b.p) AndAlso a.d = b.d AndAlso a.sa = b.sa AndAlso a.ea = b.ea AndAlso
               a.vollkreis = b.vollkreis AndAlso a.mittelpunkt = b.mittelpunkt AndAlso a.block = b.block AndAlso a.layer = b.layer
    End Operator

    Public Shared Operator <>(ByVal a As class_ellipse, ByVal b As class_ellipse) As Boolean
        Return Not a = b
    End Operator
End Class
