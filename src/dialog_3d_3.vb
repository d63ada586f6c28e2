''' <summary>
''' Collects the tool and feed settings for a roughing pass and a finishing pass, then starts
''' generation on stl. On load, both passes are filled from the values tools.g returns for tool
''' index -1. The origin indices, strategies and checkboxes are also reset at load. The strategy
''' buttons and origin lists write to the public fields, and update_strategiebuttons keeps the
''' buttons in sync. nrm_weiter copies the controls into fresh arbeitsgang objects on stl and calls
''' stl.prog while scr painting is suppressed. It then closes the dialog.
''' </summary>
Public Class dialog_3d_3
    Public nullpunkt_x, nullpunkt_y, nullpunkt_z As Integer

    Private Sub dialog_3d_3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nullpunkt_x = 0
        nullpunkt_y = 0
        nullpunkt_z = 0

        tool_2_schruppen()
        tool_2_schlichten()

        ' The default allowance is a fifth of the tool diameter: a 10 diameter gives 2.
        ud_aufmass.value = tools.g(te.durchmesser, -1) * 0.2
        ud_kantenradius.value = 0
        ud_kantenradius2.value = 0

        lst_nullpunkt_x.set_index(0)
        lst_nullpunkt_y.set_index(0)
        lst_nullpunkt_z.set_index(0)

        chk_streng.checked = True
        chk_schruppen.checked = True
        chk_schlichten.checked = True

        update_strategiebuttons()
    End Sub

    Public Sub update_values()
        ' Finishing controls carry a "2" in their name, such as ud_durchmesser2 or bt2_x. Only
        ' those reload the finishing fields, and every other control reloads roughing.
        If Me.ActiveControl.Name.ToString.Contains("2") Then
            tool_2_schlichten()
        Else
            tool_2_schruppen()
        End If
    End Sub

    Public Sub get_arbeitsgangdaten()
        ' Both passes are replaced every time, so an unchecked pass keeps only the defaults of a
        ' new arbeitsgang. Its exec flag is not set to True.
        stl.schruppen = New arbeitsgang
        stl.schlichten = New arbeitsgang

        If chk_schruppen.checked Then
            With stl.schruppen
                .exec = True
                .werkzeugnummer = ud_werkzeugnummer.value
                .werkzeugname = edt_name.Text
                .durchmesser = ud_durchmesser.value
                ' The value goes through max2 with half the diameter and is written back to the
                ' control. This keeps the stored radius and the displayed field equal.
                ud_kantenradius.value = max2(ud_kantenradius.value, .durchmesser / 2)
                .kantenradius = ud_kantenradius.value
                ' ud_abstand is a percentage of the diameter: 40 with a diameter of 10 gives a
                ' step of 4.
                .Schrittweite = ud_abstand.value / 100 * .durchmesser
                .tiefenzustellung = ud_zustellung.value
                .aufmass = ud_aufmass.value
                .vorschub = ud_vorschub.value
                .drehzahl = ud_drehzahl.value
                .bezeichnung = sprache.translate("schruppen", Nothing, True, True)
                .Strategie = schruppstrategie
            End With
        End If

        If chk_schlichten.checked Then
            With stl.schlichten
                .exec = True
                .werkzeugnummer = ud_werkzeugnummer2.value
                .werkzeugname = edt_name2.Text
                .durchmesser = ud_durchmesser2.value
                ud_kantenradius2.value = max2(ud_kantenradius2.value, .durchmesser / 2)
                .kantenradius = ud_kantenradius2.value
                .Schrittweite = ud_abstand2.value / 100 * .durchmesser
                ' Finishing has no depth infeed, and only this pass takes the strict-order flag.
                .tiefenzustellung = 0
                .aufmass = ud_aufmass2.value
                .vorschub = ud_vorschub2.value
                .drehzahl = ud_drehzahl2.value
                .bezeichnung = sprache.translate("schlichten", Nothing, True, True)
                .Strategie = schlichtstrategie
                .strengereihenfolge = chk_streng.checked
            End With
        End If

    End Sub

    Private Sub btn_abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abbrechen.Click
        ' This only sets the flag on stl. The button is visible only while nrm_weiter's run is in
        ' progress.
        stl.abbrechen = True
    End Sub

    Private Sub nrm_weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nrm_weiter.Click
        nrm_weiter.Visible = False
        btn_abbrechen.Visible = True

        ' A postprocessor is asked for only when no controller is set yet. The postprocessor is
        ' always applied before the pass data is read.
        If modul_einstellungen.steuerung = "" Then postprozessorabfrage()
        pp_übernehmen()
        get_arbeitsgangdaten()
        ' Painting stays off for the whole stl.prog call and is switched back on before the
        ' buttons are restored.
        scr.suppress_paint = True
        stl.prog(ud_tiefenbegrenzung.value, ud_versenken.value)
        scr.suppress_paint = False

        nrm_weiter.Visible = True
        btn_abbrechen.Visible = False
        Me.Close()
    End Sub

    Public Sub tool_2_schruppen()
        ud_werkzeugnummer.value = tools.g(te.nummer, -1)
        edt_name.Text = tools.get_name(-1)
        ud_durchmesser.value = tools.g(te.durchmesser, -1)
        ud_abstand.value = tools.g(te.räumzustellung, -1)
        ud_zustellung.value = tools.g(te.zustellung, -1)
        ud_vorschub.value = tools.g(te.lvorschub, -1)
        ud_drehzahl.value = tools.g(te.drehzahl, -1)

    End Sub


    Public Sub tool_2_schlichten()
        ud_werkzeugnummer2.value = tools.g(te.nummer, -1)
        edt_name2.Text = tools.get_name(-1)
        ud_durchmesser2.value = tools.g(te.durchmesser, -1)
        ' The finishing step-over is a fifth of the tool's value: 50 becomes 10.
        ud_abstand2.value = tools.g(te.räumzustellung, -1) / 5
        ud_vorschub2.value = tools.g(te.lvorschub, -1)
        ud_drehzahl2.value = tools.g(te.drehzahl, -1)

    End Sub

    Public schruppstrategie As stl_Strategien.stl_strategie = stl_Strategien.stl_strategie.x, schlichtstrategie As stl_Strategien.stl_strategie = stl_Strategien.stl_strategie.x

    Private Sub schruppbuttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_z.Click, btn_x.Click, btn_y.Click
        ' The name from its fifth character on must be an enum member, for example "btn_z" gives
        ' "z". Any other name makes Enum.Parse throw.
        schruppstrategie = [Enum].Parse(GetType(stl_Strategien.stl_strategie), sender.name.ToString.Substring(4))
        update_strategiebuttons()
    End Sub

    Private Sub schlichtbuttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt2_z.Click, bt2_x.Click, bt2_y.Click
        ' The bt2_ prefix is also four characters long, so the same Substring(4) works here.
        schlichtstrategie = [Enum].Parse(GetType(stl_Strategien.stl_strategie), sender.name.ToString.Substring(4))
        update_strategiebuttons()
    End Sub

    ''' <summary>
    ''' Each button gets the current strategy of its own group, roughing for btn_ and finishing for
    ''' bt2_.
    ''' </summary>
    Public Sub update_strategiebuttons()
        btn_x.upd(schruppstrategie)
        btn_y.upd(schruppstrategie)
        btn_z.upd(schruppstrategie)
        bt2_x.upd(schlichtstrategie)
        bt2_y.upd(schlichtstrategie)
        bt2_z.upd(schlichtstrategie)
    End Sub
   
    Private Sub nullpunkt_valuechanged(info) Handles lst_nullpunkt_x.indexchanged, lst_nullpunkt_y.indexchanged, lst_nullpunkt_z.indexchanged

        ' The sending list is identified by its name. The selected index is stored in the matching
        ' axis field, and unknown names are ignored.
        Select Case info.name
            Case "lst_nullpunkt_x"
                nullpunkt_x = info.index
            Case "lst_nullpunkt_y"
                nullpunkt_y = info.index
            Case "lst_nullpunkt_z"
                nullpunkt_z = info.index
        End Select

    End Sub


End Class
