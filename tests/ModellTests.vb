''' <summary>
''' Regeln der Modellklassen und der Aufzählungen, deren doppelte Fassungen zusammengelegt sind.
''' </summary>
Public Class ModellTests

    ' Die Programmmodi der Hauptfenster-Schaltung und der G-Code-Erzeugung (g_code.programmieren)
    ' sind ein Typ; mit der alten 5er-Fassung wäre enumerationen.progmode.PIC = 4 = STL_ZERO.
    <Fact>
    Public Sub Programmmodus_ist_die_9er_Fassung()
        Assert.Equal(0, CInt(enumerationen.progmode.DXF))
        Assert.Equal(3, CInt(enumerationen.progmode.STL_PREVIEW))
        Assert.Equal(4, CInt(enumerationen.progmode.STL_ZERO))
        Assert.Equal(5, CInt(enumerationen.progmode.STL_MASK))
        Assert.Equal(6, CInt(enumerationen.progmode.SIM))
        Assert.Equal(7, CInt(enumerationen.progmode.CNC))
        Assert.Equal(8, CInt(enumerationen.progmode.PIC))
        Assert.Equal(9, [Enum].GetNames(GetType(enumerationen.progmode)).Length)
    End Sub

    ' Der Modus, den das Hauptfenster setzt, trifft in der Auswahl von g_code denselben Zweig.
    <Fact>
    Public Sub Modusauswahl_wie_in_g_code()
        ' Each case is the result of zweig below for one mode; STL_ZERO and SIM both have to fall
        ' through to the empty result.
        Assert.Equal("PIC", zweig(progmode.PIC))
        Assert.Equal("DXF", zweig(progmode.DXF))
        Assert.Equal("", zweig(progmode.STL_ZERO))
        Assert.Equal("", zweig(progmode.SIM))
    End Sub

    ''' <summary>
    ''' Only DXF and PIC get a branch name; every other mode, for example STL_ZERO (4) or SIM (6),
    ''' ends at the final Return "".
    ''' </summary>
    Private Function zweig(ByVal modus As progmode) As String
        Select Case modus
            Case enumerationen.progmode.DXF : Return "DXF"
            Case enumerationen.progmode.PIC : Return "PIC"
        End Select
        Return ""
    End Function

    ' Die neueren Konturtypen des Hauptfensters sind dieselben Werte, nach denen class_items die
    ' Fräsbahn wählt (teil = außen, loch = innen, gravur = auf der Linie).
    <Fact>
    Public Sub Konturtypen_neue_Namen_sind_die_alten_Werte()
        ' Assert.Equal on enum members compares their underlying values, so each German name must
        ' share its value with the English one.
        Assert.Equal(enumerationen.kt.teil, enumerationen.kt.outside)
        Assert.Equal(enumerationen.kt.loch, enumerationen.kt.inside)
        Assert.Equal(enumerationen.kt.gravur, enumerationen.kt.engraving)
        Dim andere As New List(Of Integer)
        For Each w As enumerationen.kt In [Enum].GetValues(GetType(enumerationen.kt))
            If w <> enumerationen.kt.thread Then andere.Add(CInt(w))
        Next
        Assert.DoesNotContain(CInt(enumerationen.kt.thread), andere)
    End Sub

    ' Die Tags der Punktsammel-Knöpfe ergeben die Modi, die class_punktsammler kennt.
    <Fact>
    Public Sub Punktsammelmodus_aus_Tags()
        ' Enum.Parse looks up the tag text as a member name, case-sensitively by default, so each
        ' tag string must itself be a member of pm that equals the German member; an unknown tag
        ' would throw instead of returning.
        Assert.Equal(enumerationen.pm.konturpunkt, CType([Enum].Parse(GetType(enumerationen.pm), "auto"), enumerationen.pm))
        Assert.Equal(enumerationen.pm.schnittpunkt, CType([Enum].Parse(GetType(enumerationen.pm), "intersection"), enumerationen.pm))
        Assert.Equal(enumerationen.pm.dreipunkt, CType([Enum].Parse(GetType(enumerationen.pm), "center"), enumerationen.pm))
    End Sub

    ' Die deutschen Einheitennamen sind dieselben Einheiten wie die englischen.
    <Fact>
    Public Sub Einheiten_deutsch_gleich_englisch()
        Assert.Equal(units.einheit.length, units.einheit.länge)
        Assert.Equal(units.einheit.feed_cnc, units.einheit.vorschub_cnc)
        Assert.Equal(units.einheit.without, units.einheit.ohne)
        Assert.Equal(units.einheit.ask, units.einheit.nachfragen)
        ' The German alias must also have the value 33, like length.
        Assert.Equal(33, CInt(units.einheit.länge))
    End Sub

    ''' <summary>
    ''' The path runs (0,0) up to (0,10), right to (10,10), down to (10,0) and back to the start;
    ''' with y pointing up that is clockwise, and the fifth point closes the square.
    ''' </summary>
    Private Function quadrat_im_uhrzeigersinn() As class_konturen
        Return New class_konturen(punkt_create(0, 0), punkt_create(0, 10), punkt_create(10, 10), punkt_create(10, 0), punkt_create(0, 0))
    End Function

    <Fact>
    Public Sub Kontur_Grenzen()
        Dim k As class_konturen = quadrat_im_uhrzeigersinn()
        ' The added point (4, -3) lowers only min.y to -3; min.x 0 and the maximum (10, 10) still
        ' come from the square.
        k.add(punkt_create(4, -3), False)
        Dim b As New minmax(k)
        Assert.Equal(0.0, b.min.x, 6)
        Assert.Equal(-3.0, b.min.y, 6)
        Assert.Equal(10.0, b.max.x, 6)
        Assert.Equal(10.0, b.max.y, 6)
    End Sub

    <Fact>
    Public Sub Kontur_Richtung()
        Dim k As class_konturen = quadrat_im_uhrzeigersinn()
        Assert.True(k.uhrzeigersinn())
        Assert.False(k.umdrehen().uhrzeigersinn())
    End Sub

    <Fact>
    Public Sub Kontur_Punkte_und_Anzahl()
        Dim k As class_konturen = quadrat_im_uhrzeigersinn()
        ' The count includes the closing point, p is zero-based so p(2) is the corner (10,10), and
        ' four sides of 10 give the length 40.
        Assert.Equal(5, k.count())
        Assert.Equal(10.0, k.p(2).y, 6)
        Assert.Equal(40.0, CDbl(k.länge()), 3)
    End Sub

    <Fact>
    Public Sub Kontur_Interpolation_im_Abstand()
        ' The fourth punkt_create value is read back as r, here 2 at x 0 and 6 at x 4; at spacing
        ' 1 the result holds x 0, 1, 2, 3 and 4 (five points), and halfway at x 2 r is 2 + (6 - 2)
        ' / 2 = 4.
        Dim k As New class_konturen(punkt_create(0, 0, 0, 2), punkt_create(4, 0, 0, 6))
        Dim i As class_konturen = k.interpolationskontur(1, 0, False)
        Assert.Equal(5, i.count)
        Assert.Equal(2.0, i.p(2).x, 6)
        Assert.Equal(4.0, i.p(2).r, 6)
        Assert.Equal(4.0, i.last.x, 6)
    End Sub

    <Fact>
    Public Sub Kontur_skalieren_um_Mitte()
        Dim k As class_konturen = quadrat_im_uhrzeigersinn()
        ' Scaling by 0.5 about (10,10) moves the first point (0,0) to 10 + 0.5 * (0 - 10) = 5,
        ' while p(2), the corner (10,10), is the centre and keeps x 10.
        k.scale_me_xy(0.5, punkt_create(10, 10))
        Assert.Equal(5.0, k.first.x, 6)
        Assert.Equal(5.0, k.first.y, 6)
        Assert.Equal(10.0, k.p(2).x, 6)
    End Sub

End Class
