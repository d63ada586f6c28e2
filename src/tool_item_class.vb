''' <summary>
''' Stores one tool's cutting parameters with their defaults. open and save use the same field
''' order, but floop is read only when version is 7600 or higher, so older files keep its default of
''' 0. altindex is neither saved nor read. copy returns a MemberwiseClone of the whole object.
''' </summary>
Public Class tool_item_class
    Public altindex As Integer = 0
    Public nummer As Integer = 1
    Public name As String = ""
    Public durchmesser As Single = 3.0F
    Public spitzenwinkel As Single = 180.0F
    Public zustellung As Single = 1.0F
    Public lvorschub As Single = 10
    Public zvorschub As Single = 5
    Public drehzahl As Single = 24000
    Public räumzustellung As Single = 75.0F
    Public eintauchwinkel As Single = 90
    Public floop As Single = 0

    Public Sub open(ByVal f As readfile, ByVal version As Integer)
        f.io(nummer)
        f.io(name)
        f.io(durchmesser)
        f.io(spitzenwinkel)
        f.io(zustellung)
        f.io(lvorschub)
        f.io(zvorschub)
        f.io(drehzahl)
        f.io(räumzustellung)
        f.io(eintauchwinkel)
        If version >= 7600 Then
            f.io(floop)
        End If
    End Sub

    Public Sub save(ByVal f As writefile)
        f.io(nummer)
        f.io(name)
        f.io(durchmesser)
        f.io(spitzenwinkel)
        f.io(zustellung)
        f.io(lvorschub)
        f.io(zvorschub)
        f.io(drehzahl)
        f.io(räumzustellung)
        f.io(eintauchwinkel)
        f.io(floop)
    End Sub

    Public Function copy() As tool_item_class
        copy = New tool_item_class
        copy = DirectCast(Me.MemberwiseClone(), tool_item_class)
    End Function
End Class
