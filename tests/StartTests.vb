''' <summary>
''' The start: the application's Startup steps and the main window's Load (init), and the closing
''' that saves what the next start reads.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_laedt_Postprozessor_und_Werkzeugliste()
        If CType(standardinstanz("mainwindow"), Form).Visible Then starten().Close() ' left open by another test: a new start
        Dim fenster As mainwindow = starten()
        Assert.False(updating)
        Assert.True(tools.items.Count > 0)
        Assert.StartsWith("Calleza Version ", fenster.Text)
        Assert.Equal(controller.tasten(0).ToString, fenster.edt_key_00.Text)
        Assert.True(CType(standardinstanz("dialog_tool_list"), Form).Visible)
        Assert.Equal(Arbeitsmodusmodul.am.selektieren, Arbeitsmodusmodul.arbeitsmodus)
    End Sub

    <Fact>
    Public Sub Beim_Schliessen_Gespeichertes_liest_der_naechste_Start()
        Dim fenster As mainwindow = starten()
        Dim vorher As Boolean = gleichlauf
        gleichlauf = Not vorher
        fenster.Close()
        gleichlauf = vorher
        starten(True)
        Assert.Equal(Not vorher, gleichlauf)
        gleichlauf = vorher
    End Sub

End Class
