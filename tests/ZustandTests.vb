''' <summary>
''' Rules of the program's state: the working-mode switch (Arbeitsmodusmodul), which mode follows
''' a deletion, the selection checks and the tracked key state.
''' </summary>
Public Class ZustandTests

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test starts unblocked in mode none.
    ''' </summary>
    Public Sub New()
        Arbeitsmodusmodul.am_blockieren = False
        Arbeitsmodusmodul.arbeitsmodus = Arbeitsmodusmodul.am.none
    End Sub

    <Fact>
    Public Sub Arbeitsmodus_wechselt()
        Assert.True(Arbeitsmodusmodul.arbeitsmodus_setzen(Arbeitsmodusmodul.am.outside))
        Assert.Equal(Arbeitsmodusmodul.am.outside, Arbeitsmodusmodul.arbeitsmodus)
        Assert.True(Arbeitsmodusmodul.arbeitsmodus_setzen(Arbeitsmodusmodul.am.selektieren, False))
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.arbeitsmodus)
    End Sub

    <Fact>
    Public Sub Reihenfolge_blockiert_den_Wechsel_bis_zur_Freigabe()
        Assert.True(Arbeitsmodusmodul.arbeitsmodus_setzen(Arbeitsmodusmodul.am.order))
        Assert.True(Arbeitsmodusmodul.am_blockieren)
        ' While am_blockieren is set, the switch returns False and the mode stays order, until the
        ' flag is cleared by hand.
        Assert.False(Arbeitsmodusmodul.arbeitsmodus_setzen(Arbeitsmodusmodul.am.selektieren))
        Assert.Equal(Arbeitsmodusmodul.am.order, Arbeitsmodusmodul.arbeitsmodus)

        Arbeitsmodusmodul.am_blockieren = False
        Assert.True(Arbeitsmodusmodul.arbeitsmodus_setzen(Arbeitsmodusmodul.am.selektieren, False))
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.arbeitsmodus)
    End Sub

    <Fact>
    Public Sub Zuruecksetzen_verwirft_die_Erzeugung_ohne_nicht()
        Arbeitsmodusmodul.Erzeugungsmodus = enumerationen.em.add_punkte
        ' With False, switching to inside keeps the current Erzeugungsmodus, here add_punkte.
        Arbeitsmodusmodul.arbeitsmodus_setzen(Arbeitsmodusmodul.am.inside, False)
        Assert.Equal(enumerationen.em.add_punkte, Arbeitsmodusmodul.Erzeugungsmodus)

        ' Der neu begonnene Konturmodus erzeugt automatisch, bis ein Knopf anderes wählt.
        Arbeitsmodusmodul.arbeitsmodus_setzen(Arbeitsmodusmodul.am.outside, True)
        Assert.Equal(enumerationen.em.auto, Arbeitsmodusmodul.Erzeugungsmodus)
        Assert.Equal(0, modul_mainwindow.tk.count)
    End Sub

    <Fact>
    Public Sub Nach_dem_Loeschen_enden_nur_die_Transformationen()
        ' Only the transform modes map back to selektieren after a deletion. The other shown modes
        ' come back unchanged.
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.nach_löschen(Arbeitsmodusmodul.am.transform_move))
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.nach_löschen(Arbeitsmodusmodul.am.transform_tile))
        Assert.Equal(Arbeitsmodusmodul.am.outside, Arbeitsmodusmodul.nach_löschen(Arbeitsmodusmodul.am.outside))
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.nach_löschen(Arbeitsmodusmodul.am.selektieren))
    End Sub

    <Fact>
    Public Sub Auswahl_zaehlt_die_markierten_Fraesobjekte()
        ' A fresh collection keeps items from earlier tests out of the counts.
        modul_mainwindow.fräsobjekte = New c_fraesobjekte
        Dim a As New c_item
        Dim b As New c_item
        modul_mainwindow.fräsobjekte.items.Add(a)
        modul_mainwindow.fräsobjekte.items.Add(b)

        ' The collection has items but none is selected, so check_objekte is True while
        ' check_markiert is False.
        Assert.False(modul_mainwindow.check_markiert())
        Assert.True(modul_mainwindow.check_objekte())

        a.selected = True
        Assert.True(modul_mainwindow.check_markiert())
        Assert.True(modul_mainwindow.check_only_one_selected())

        b.selected = True
        Assert.True(modul_mainwindow.check_markiert())
        ' With both items selected check_markiert stays True, but check_only_one_selected turns
        ' False.
        Assert.False(modul_mainwindow.check_only_one_selected())

        ' objekte is the same object under the newer name.
        Assert.Same(modul_mainwindow.fräsobjekte, modul_mainwindow.objekte)
    End Sub

    <Fact>
    Public Sub Tastenzustand_folgt_den_Tastenmeldungen()
        tastatur.taste_setzen(Keys.F11, True)
        ' GetAsyncKeyState returns a Short here. It is non-zero after taste_setzen records the key
        ' as down, and 0 after it records the key as up.
        Assert.NotEqual(0S, tastatur.GetAsyncKeyState(Keys.F11))
        tastatur.taste_setzen(Keys.F11, False)
        Assert.Equal(0S, tastatur.GetAsyncKeyState(Keys.F11))
    End Sub

End Class
