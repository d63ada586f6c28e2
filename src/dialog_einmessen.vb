''' <summary>
''' Mode buttons clear the collected points and switch the measuring mode, the point button adds a
''' point, and both then redraw.
''' </summary>
Public Class dialog_einmessen
    Private Sub einmessbuttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kreismitte.Click, btn_schräg_x.Click, btn_blockmitte_x.Click, btn_schräg_y.Click, btn_blockmitte_y.Click
        arbeitsmodusstarten(am.cnc_einmessen, False)
        ' Points gathered under the previous mode are discarded before the new mode takes effect.
        controller.reset_messpunkte()
        ' Strips the four-character "btn_" prefix, so "btn_kreismitte" parses as
        ' einmessmodus.kreismitte; every handled button name must match an enum member.
        controller.messmodus = [Enum].Parse(GetType(einmessmodus), sender.name.ToString.Substring(4))
        update_messmodusbuttons()

        'Help text for each type of measurement
        ct_einmesshilfe.document = sprache.translate("hilfe_" & controller.messmodus.ToString, Nothing, True, True)

        neuzeichnen()
    End Sub

    Private Sub btn_messpunkt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_messpunkt.Click
        controller.add_messpunkt(False)
        neuzeichnen()
    End Sub


    Public Sub update_messmodusbuttons()
        btn_kreismitte.upd(controller.messmodus)
        btn_schräg_x.upd(controller.messmodus)
        btn_blockmitte_x.upd(controller.messmodus)
        btn_schräg_y.upd(controller.messmodus)
        btn_blockmitte_y.upd(controller.messmodus)
    End Sub
End Class
