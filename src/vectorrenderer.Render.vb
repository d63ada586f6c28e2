Partial Public Class vectorrenderer

    ''' <summary>
    ''' Grösse des Entwurfsraums der Punkte. Die Bilder sind auf die Höhe 1 normiert
    ''' (renderupdate.save_vektorimage); Breite 0 heisst: aus den Punkten.
    ''' </summary>
    Private designgrösse As New SizeF(0, 1)

    ''' <summary>
    ''' Zeichnet die Konturen in g: der Entwurfsraum wird auf height skaliert, y zeigt nach oben,
    ''' das Bild steht waagrecht in der Mitte von g und ist um rotation Grad um die Mitte gedreht.
    ''' Linienbreiten sind Pixel mal drawscale. aktiv zeigt die Calleza-Farbe blau, deaktiviert
    ''' alles hellgrau.
    ''' </summary>
    Sub render(ByVal g As Graphics, ByVal height As Single, ByVal drawscale As Single, ByVal aktiv As Boolean, ByVal rotation As Single, ByVal deaktiviert As Boolean)

        If konturen.Count = 0 Then Exit Sub

        Dim breite As Single = g.VisibleClipBounds.Width
        Dim skalierung As Single = height / designgrösse.Height

        Dim bildbreite As Single = designgrösse.Width
        If bildbreite = 0 Then
            For Each r In konturen
                For i = 0 To r.kontur.count - 1
                    bildbreite = larger(bildbreite, r.kontur.punkte(i).x)
                Next
            Next
        End If
        Dim versatz As Single = (breite - bildbreite * skalierung) / 2

        Dim zustand As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(breite / 2, height / 2)
        g.RotateTransform(rotation)
        g.TranslateTransform(-breite / 2, -height / 2)

        For Each r In konturen
            If r.kontur.count < 2 Then Continue For

            Dim pts(r.kontur.count - 1) As PointF
            For i = 0 To r.kontur.count - 1
                pts(i) = New PointF(versatz + r.kontur.punkte(i).x * skalierung, height - r.kontur.punkte(i).y * skalierung)
            Next

            With r.renderinfo
                If .füllfarbe >= 0 AndAlso r.kontur.count > 2 Then
                    Using b As New SolidBrush(farbe(.füllfarbe, aktiv, deaktiviert))
                        g.FillPolygon(b, pts)
                    End Using
                End If
                If .linienfarbe >= 0 AndAlso .linienbreite > 0 Then
                    Using p As New Pen(farbe(.linienfarbe, aktiv, deaktiviert), .linienbreite * drawscale)
                        g.DrawLines(p, pts)
                    End Using
                End If
            End With
        Next

        g.Restore(zustand)

    End Sub

    ''' <summary>
    ''' Farbe zu farben; deaktiviert wird sie zum aufgehellten Grauwert.
    ''' </summary>
    Private Function farbe(ByVal f As farben, ByVal aktiv As Boolean, ByVal deaktiviert As Boolean) As Color
        Dim c As Color
        Select Case f
            Case farben.calleza : c = iftrue(aktiv, brush_callezablau.Color, Color.DimGray)
            Case farben.hellgrau : c = Color.LightGray
            Case farben.dunkelgrau : c = Color.DimGray
            Case farben.weiss : c = Color.White
            Case farben.blau : c = Color.SkyBlue
            Case farben.braun : c = Color.SaddleBrown
            Case Else : c = Color.Black
        End Select
        If deaktiviert Then
            Dim grau As Integer = (c.R * 0.3 + c.G * 0.59 + c.B * 0.11 + 255) / 2
            c = Color.FromArgb(grau, grau, grau)
        End If
        Return c
    End Function

End Class

