Public Class class_textobjekt

    Public id As Integer ' Identifikationsnummer
    Public text As String = "" ' Text
    Public schriftart As String = "" ' Der Schriftartname
    Public schrifthöhe As Single ' Die Höhe
    Public gravurtiefe As Single ' Tiefe der geschriebenen Linie
    Public ausrichtung As schrifttypen.textausrichtung ' Rechtsbündig, Linksbündig, Zentriert
    Public basispunkt As punktstruktur ' Kartesischer Basispunkt
    Public winkel_radius As punktstruktur ' Kartesischer Winkel und Radius
    Public stil As schrifttypen.schriftstil ' Gravur-/Fräs-/Aussen/Teilschnitt
    Public zeilenbreite As Single ' Breite, bei Zeilenumbruch
    Public kursiv As Single ' Schräglage
    Public zeilenabstand As Single ' Abstand zwischen 2 Zeilen
    Public is_italic As Boolean ' Is Italic
    Public is_bold As Boolean ' is Bold
    Public kontur As New c_kontur ' Punkt oder Kontur, an dem der Text steht


    ''' <summary>
    ''' The order must match read. stil and kontur are stored from version 7602 on; older files
    ''' keep the constructor default gravur and no contour.
    ''' </summary>
    Public Sub write(ByVal f As writefile)
        f.io(id)
        f.io(text)
        f.io(schriftart)
        f.io(schrifthöhe)
        f.io(gravurtiefe)
        f.io(CInt(ausrichtung))
        f.io(basispunkt)
        f.io(zeilenbreite)

        f.io(winkel_radius)
        f.io(kursiv)
        f.io(zeilenabstand)

        f.io(is_italic)
        f.io(is_bold)
        f.io(CInt(stil))
        kontur.save(f)
    End Sub

    Public Sub read(ByVal f As readfile, ByVal version As Integer)
        f.io(id)
        f.io(text)
        f.io(schriftart)
        f.io(schrifthöhe)
        f.io(gravurtiefe)
        ' Stored as an integer and cast back without a range check.
        ausrichtung = CType(f.readint32, schrifttypen.textausrichtung)
        f.io(basispunkt)
        f.io(zeilenbreite)

        f.io(winkel_radius)
        f.io(kursiv)
        f.io(zeilenabstand)
        ' Older files have no style flags, so both stay False.
        If version >= 5004 Then
            f.io(is_italic)
            f.io(is_bold)
        End If
        If version >= 7602 Then
            stil = CType(f.readint32, schrifttypen.schriftstil)
            kontur = New c_kontur(f)
        End If
    End Sub

    ''' <summary>
    ''' Sizes scale with tools.g(te.durchmesser, -1). With 3 this gives height 21, line width 300
    ''' and radius 225.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        Me.id = id
        schriftart = "Calleza Gravur 1"
        schrifthöhe = 7 * tools.g(te.durchmesser, -1)
        gravurtiefe = 1
        ausrichtung = schrifttypen.textausrichtung.links
        stil = schrifttypen.schriftstil.gravur
        basispunkt = punkt_create(0)
        winkel_radius = punkt_create(0, 50, 0, 0)

        zeilenbreite = tools.g(te.durchmesser, -1) * 100
        kursiv = 0
        zeilenabstand = 100
        winkel_radius = punkt_create(0, tools.g(te.durchmesser, -1) * 75, 0, 0)
    End Sub

    ''' <summary>
    ''' Compares every field, including id and stil. Single values are compared exactly.
    ''' </summary>
    Public Function equal(ByVal t2 As class_textobjekt) As Boolean
        If t2 Is Nothing Then Return False
        With CType(t2, class_textobjekt)
            If id <> .id Then Return False
            If text <> .text Then Return False
            If schriftart <> .schriftart Then Return False
            If schrifthöhe <> .schrifthöhe Then Return False
            If gravurtiefe <> .gravurtiefe Then Return False
            If ausrichtung <> .ausrichtung Then Return False
            If Not punkt_vergleich(basispunkt, .basispunkt) Then Return False
            If Not punkt_vergleich(winkel_radius, .winkel_radius) Then Return False
            If stil <> .stil Then Return False
            If zeilenbreite <> .zeilenbreite Then Return False
            If kursiv <> .kursiv Then Return False
            If zeilenabstand <> .zeilenabstand Then Return False
            If is_italic <> .is_italic Then Return False
            If is_bold <> .is_bold Then Return False
        End With
        Return True
    End Function

    Public Function copy() As class_textobjekt
        ' The constructor reads tool data, then every field is overwritten.
        copy = New class_textobjekt(id)
        With copy
            .id = id
            .text = text
            .schriftart = schriftart
            .schrifthöhe = schrifthöhe
            .gravurtiefe = gravurtiefe
            .ausrichtung = ausrichtung
            .basispunkt = basispunkt
            .winkel_radius = winkel_radius
            .stil = stil
            .zeilenbreite = zeilenbreite
            .kursiv = kursiv
            .zeilenabstand = zeilenabstand
            .is_italic = is_italic
            .is_bold = is_bold
            .kontur = kontur

        End With
    End Function

    ''' <summary>
    ''' Neuer Text am geklickten Punkt oder an einer Kontur; seine Nummer ist der nächste Platz in
    ''' fräsobjekte.texte.
    ''' </summary>
    Public Sub New(ByVal kontur As c_kontur)
        Me.New(fräsobjekte.texte.Count)
        Me.kontur = kontur
    End Sub

    ''' <summary>
    ''' Übernimmt den Text und schreibt ihn mit der Schrift neu als temporäre Fräsobjekte: Basispunkt
    ''' ist der erste Punkt der Kontur, eine Kontur aus mehreren Punkten gibt die Zeilenbreite vor
    ''' (ihre Länge, wie c_arranger), und die Zeile läuft an ihr entlang. check_schrift ersetzt
    ''' schrift bei der ersten Verwendung einer TrueType-Schrift; erst danach schreibt schrift.
    ''' </summary>
    Public Sub update(ByVal text As String)
        Me.text = text
        If kontur.count > 0 Then basispunkt = kontur.first
        If kontur.count > 1 Then zeilenbreite = kontur.länge
        schrifttypen.textobjekt = Me
        schrift.check_schrift()
        schrift.textausgeben(False)
    End Sub
End Class
