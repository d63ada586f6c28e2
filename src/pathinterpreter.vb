''' <summary>
''' Liest die Daten eines SVG-Pfads (Attribut d, oder points von polyline/polygon) und legt die
''' Strecken als Linien in der Zeichnung (dxf) an. Befehle M L H V C S Q T Z, klein = relativ;
''' Zahlen ohne Befehl setzen den letzten fort (nach M als L). Kurven werden in Geradenstücke
''' geteilt, Bögen (A) als Strecke zum Endpunkt.
''' </summary>
Public Class pathinterpreter
    ''' <summary>
    ''' Tokens of the path data; index is the read position, moved on by zahl, by each command
    ''' letter and by the skip for unknown commands.
    ''' </summary>
    Private werte As List(Of String)
    Private index As Integer = 0
    Private aktuell As punktstruktur
    Private start As punktstruktur
    ''' <summary>
    ''' Last control point of the previous curve, reflected by S and T; lines and moves set it to
    ''' the current point, so the reflection then gives that point itself.
    ''' </summary>
    Private kontrollpunkt As punktstruktur

    Public Sub New(ByVal pfad As String)
        werte = dxf.split_svg_params(pfad)
        Dim cmd As String = "M"
        aktuell = punkt_create(0, 0)
        start = aktuell
        kontrollpunkt = aktuell

        While index < werte.Count
            ' A token that is exactly "e" is not taken as a command letter.
            If Char.IsLetter(werte(index)(0)) AndAlso werte(index) <> "e" Then
                cmd = werte(index)
                index += 1
                If cmd.ToUpper = "Z" Then
                    ' Closes the subpath with a line back to its start, which becomes the current
                    ' point; Continue keeps Z from reading numbers.
                    linie(start)
                    Continue While
                End If
            End If
            ' A command letter at the end with no numbers after it stops the parse.
            If index >= werte.Count Then Exit While

            ' A lowercase command equals its own ToLower, so "m" is relative and "M" absolute.
            Dim relativ As Boolean = (cmd = cmd.ToLower)
            Dim basis As punktstruktur = If(relativ, aktuell, punkt_create(0, 0))
            Select Case cmd.ToUpper
                Case "M"
                    aktuell = punkt(basis)
                    start = aktuell
                    kontrollpunkt = aktuell
                    ' Further pairs after a move are drawn as lines, with the same relative or
                    ' absolute mode.
                    cmd = If(relativ, "l", "L")
                Case "L"
                    linie(punkt(basis))
                Case "H"
                    linie(punkt_create(zahl() + If(relativ, aktuell.x, 0), aktuell.y))
                Case "V"
                    linie(punkt_create(aktuell.x, zahl() + If(relativ, aktuell.y, 0)))
                Case "C"
                    Dim p1 As punktstruktur = punkt(basis)
                    Dim p2 As punktstruktur = punkt(basis)
                    kurve(p1, p2, punkt(basis))
                Case "S"
                    ' Mirrors the previous control point about the current point: current (10,0)
                    ' and control (8,2) give (12,-2).
                    Dim p1 As punktstruktur = punkt_create(2 * aktuell.x - kontrollpunkt.x, 2 * aktuell.y - kontrollpunkt.y)
                    Dim p2 As punktstruktur = punkt(basis)
                    kurve(p1, p2, punkt(basis))
                Case "Q"
                    Dim q As punktstruktur = punkt(basis)
                    quadkurve(q, punkt(basis))
                Case "T"
                    quadkurve(punkt_create(2 * aktuell.x - kontrollpunkt.x, 2 * aktuell.y - kontrollpunkt.y), punkt(basis))
                Case "A"
                    ' Skips the five arc parameters ahead of the end point.
                    For k As Integer = 1 To 5 : zahl() : Next
                    linie(punkt(basis))
                Case Else
                    ' Skips one token so the loop always advances on an unknown command.
                    index += 1
            End Select
        End While
    End Sub

    Private Function zahl() As Double
        zahl = s2d(werte(index))
        index += 1
    End Function

    Private Function punkt(ByVal basis As punktstruktur) As punktstruktur
        ' Reads x first, then y, each advancing index.
        Dim x As Double = zahl()
        Return punkt_create(basis.x + x, basis.y + zahl())
    End Function

    Private Sub linie(ByVal ziel As punktstruktur)
        dxf.add_line(aktuell, ziel)
        aktuell = ziel
        kontrollpunkt = ziel
    End Sub

    'kubische Bézierkurve in 16 Geradenstücken
    Private Sub kurve(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur, ByVal ziel As punktstruktur)
        Dim p0 As punktstruktur = aktuell
        For k As Integer = 1 To 16
            ' t runs from 1/16 to 1, so each step draws a chord from the previous point, and the
            ' last one ends at ziel.
            Dim t As Double = k / 16
            Dim u As Double = 1 - t
            dxf.add_line(aktuell, punkt_create(u * u * u * p0.x + 3 * u * u * t * p1.x + 3 * u * t * t * p2.x + t * t * t * ziel.x,
                                               u * u * u * p0.y + 3 * u * u * t * p1.y + 3 * u * t * t * p2.y + t * t * t * ziel.y))
            aktuell = punkt_create(u * u * u * p0.x + 3 * u * u * t * p1.x + 3 * u * t * t * p2.x + t * t * t * ziel.x,
                                   u * u * u * p0.y + 3 * u * u * t * p1.y + 3 * u * t * t * p2.y + t * t * t * ziel.y)
        Next
        aktuell = ziel
        kontrollpunkt = p2
    End Sub

    Private Sub quadkurve(ByVal q As punktstruktur, ByVal ziel As punktstruktur)
        ' Turns the quadratic curve into a cubic one with control points two thirds of the way
        ' toward q. For example, from (0,0) with q (3,3) to (6,0) this gives (2,2) and (4,2).
        kurve(punkt_create(aktuell.x + 2 / 3 * (q.x - aktuell.x), aktuell.y + 2 / 3 * (q.y - aktuell.y)),
              punkt_create(ziel.x + 2 / 3 * (q.x - ziel.x), ziel.y + 2 / 3 * (q.y - ziel.y)), ziel)
        ' Overrides the p2 that kurve stored, so a following T reflects the quadratic control
        ' point.
        kontrollpunkt = q
    End Sub
End Class
