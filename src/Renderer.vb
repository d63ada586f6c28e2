''' <summary>
''' Textsatz von colortext (Hilfetexte, CNC-Statusprotokoll): reiner Text, Zeilen aus vbNewLine,
''' Umbruch an Leerzeichen auf die Breite.
''' </summary>
Public Module Renderer

    ''' <summary>
    ''' Bricht text in die Breite width um und zeichnet ihn, ausser bei measure_only, ab (x, y) in
    ''' Schwarz auf einen mit brush gefüllten Hintergrund (width × height). Gibt die belegte Grösse
    ''' zurück: x = width, y = Höhe aller Zeilen. scale vergrössert die Schrift (Arial 9).
    ''' </summary>
    Public Function render(ByVal g As Graphics, ByVal brush As Brush, ByVal width As Single, ByVal height As Single, ByVal text As String, ByVal measure_only As Boolean, ByVal x As Single, ByVal y As Single, ByVal scale As Single) As punktstruktur

        Dim schrift As New Font(font_9.FontFamily, font_9.Size * scale)
        Dim zeilenhöhe As Single = schrift.GetHeight(g)
        Dim zeilen As New List(Of String)

        Dim absätze() As String = (text & "").Replace(vbCrLf, vbLf).Split(CChar(vbLf))
        ' addline hängt immer einen Zeilenumbruch an; der gibt keine eigene Zeile.
        Dim anzahl As Integer = absätze.Length
        If anzahl > 0 AndAlso absätze(anzahl - 1) = "" Then anzahl -= 1

        For i As Integer = 0 To anzahl - 1
            Dim zeile As String = ""
            For Each wort As String In absätze(i).Split(" "c)
                Dim versuch As String = iftrue(zeile = "", wort, zeile & " " & wort)
                If zeile <> "" AndAlso g.MeasureString(versuch, schrift).Width > width Then
                    zeilen.Add(zeile)
                    zeile = wort
                Else
                    zeile = versuch
                End If
            Next
            zeilen.Add(zeile)
        Next

        If Not measure_only Then
            g.FillRectangle(brush, x, y, width, height)
            For i As Integer = 0 To zeilen.Count - 1
                g.DrawString(zeilen(i), schrift, Brushes.Black, x, y + i * zeilenhöhe)
            Next
        End If

        schrift.Dispose()
        Return punkt_create(width, zeilen.Count * zeilenhöhe, 0, 0)

    End Function

End Module
