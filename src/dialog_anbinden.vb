''' <summary>
''' Applies evenly spaced anbindungen to every selected item whose type allows them, using a target
''' spacing and a minimum and maximum count. The values are applied on load, after each up-down
''' change, and again on OK. Cancel or Escape applies the values 0, 0, 0, which leaves each affected
''' item with an empty anbindungen list and no start or approach point. The shared routine
''' autoanbindung rebuilds each item's list, recalculates the item and then redraws once.
''' </summary>
Public Class dialog_tabs
    Private Sub dialog_anbinden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        aktualisieren()
    End Sub
    Private Sub dialog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ok()
        End If

        If (e.KeyCode = Keys.Escape) Then
            abbrechen()
        End If
    End Sub
    ''' <summary>
    ''' Keeps minimum no greater than maximum: whichever value the user changed pushes the other one
    ''' to match, before the values are reapplied.
    ''' </summary>
    Private Sub uds_Changed(ByVal info) Handles ud_sollabstand.indexchanged, ud_minimalanzahl.indexchanged, ud_maximalanzahl.indexchanged


        'Check if min > max or max<min, if so, correct
        Select Case info.name
            Case "ud_minimalanzahl"
                If (ud_maximalanzahl.value < ud_minimalanzahl.value) Then
                    ud_maximalanzahl.value = ud_minimalanzahl.value
                End If
            Case "ud_maximalanzahl"
                If (ud_minimalanzahl.value > ud_maximalanzahl.value) Then
                    ud_minimalanzahl.value = ud_maximalanzahl.value
                End If
        End Select

        aktualisieren()

    End Sub
    Private Sub buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ok.Click, btn_abbrechen.Click
        ' Dispatch is by the lowercased control name, so both buttons share this one handler.
        Select Case sender.name.ToString.ToLower

            Case "btn_ok"
                ok()

            Case "btn_abbrechen"
                abbrechen()

        End Select
    End Sub

    Public Sub ok()
        aktualisieren()
        Me.Close()
    End Sub
    Public Sub abbrechen()
        ' A spacing of zero skips the fill step, so the selected items are still reset and end
        ' with empty anbindungen.
        autoanbindung(0, 0, 0)
        Me.Close()
    End Sub


    Public Sub aktualisieren()
        autoanbindung(ud_sollabstand.value, ud_minimalanzahl.value, ud_maximalanzahl.value)
    End Sub
    Public Sub autoanbindung(ByVal sollabstand As Single, ByVal min As Integer, ByVal max As Integer)


        Dim anzahl As Integer, cnt As Integer

        For Each fo As class_items In fräsobjekte.items

            ' Only items that are selected and anbindbar are touched; the rest keep their existing
            ' anbindungen and start points.
            If (fo.selected = True) AndAlso (fo.typ_anbindbar()) Then

                'Start- und Anfahrpunkt löschen
                fo.has_anfahrpunkt = False
                fo.has_startpunkt = False

                fo.anbindungen.Clear()

                If sollabstand > 0 Then

                    ' The count comes from the offset length divided by the spacing, passed
                    ' through limit2 together with min and max.
                    anzahl = limit2(fo.offset.länge() / sollabstand, min, max)

                    For cnt = 0 To anzahl - 1
                        ' Positions are fractions of the offset, centred in equal segments: with
                        ' anzahl 4 they are 0.125, 0.375, 0.625 and 0.875. A count of 0 runs no
                        ' loop, so no division happens.
                        fo.anbindungen.Add((cnt + 0.5) * (1 / anzahl))
                    Next

                End If

                fo.neuberechnen(False, True, False)

            End If
        Next

        ' Redraws once, after every item has been updated.
        neuzeichnen()

    End Sub

End Class
