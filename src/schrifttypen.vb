''' <summary>
''' Holds shared text-drawing state and font enums. A buchstabe groups a glyph's schriftkontur
''' outlines, each tagged with a kt type, together with its breite. textobjekt is the text currently
''' being drawn, which class_textobjekt.update sets before schrift renders it.
''' </summary>
Public Module schrifttypen

    Public Class schriftkontur
        Public kontur As New class_konturen
        Public typ As kt
    End Class


    Public Class buchstabe
        Public konturen As New List(Of schriftkontur)
        Public umgewandelt As Boolean
        Public carve_umgewandelt As Boolean
        Public breite As Single
    End Class

    Public lasttextobjekt As class_textobjekt
    Public textobjekt As class_textobjekt

    Public Enum schriftbegrenzungen
        links
        rechts
        unten
        oben
        basispunkt
        radius
        startwinkel
        ohne
    End Enum

    Public Enum schriftstil
        gravur
        aussen
        teil
        ausschnitt
        vcarve
        innen
    End Enum

    Public Enum textausrichtung
        links
        zentriert
        rechts
        block
        kreis
    End Enum

End Module
