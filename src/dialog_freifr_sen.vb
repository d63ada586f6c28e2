''' <summary>
''' Marks corner points whose angle lies within the chosen minimum and maximum as cut-out points on
''' each selected item that allows it, then recalculates those items and redraws once. Enter or OK
''' runs this and closes the dialog; Escape or Cancel only closes it.
''' </summary>
Public Class dialog_overcut

    Private Sub dialog_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ok()
        End If
        If e.KeyCode = Keys.Escape Then
            abbrechen()
        End If
    End Sub

    Private Sub buttons_Click(sender As System.Object, e As System.EventArgs) Handles btn_ok.Click, btn_abbrechen.Click
        ' Dispatches on the lowercased control name, so renaming either button silently stops its
        ' click from reaching ok or abbrechen.
        Select Case sender.name.ToString.ToLower
            Case "btn_ok" : ok()
            Case "btn_abbrechen" : abbrechen()
        End Select
    End Sub

    Public Sub ok()



        autofreifräsen()


        Me.Close()
    End Sub

    Public Sub abbrechen()
        Me.Close()
    End Sub
     
    Public Sub autofreifräsen()

        Dim mindestwinkel As Single = ud_mindestwinkel.value
        Dim maximalwinkel As Single = ud_maximalwinkel.value

       
        For Each t As class_items In fräsobjekte.items
            If t.selected Then
                If t.typ_automatisch_freifräsbar Then

                    Dim gegenuhrzeigersinn As Single
                    ' Items of type kt.teil keep the angle's sign and all others flip it, so one
                    ' range serves both. With a range of 80 to 100, an angle of -90 on a non-teil
                    ' item becomes 90, and that index is kept.
                    If t.typ = kt.teil Then
                        gegenuhrzeigersinn = 1
                    Else
                        gegenuhrzeigersinn = -1
                    End If

                    ' Old marks are discarded, so each run replaces the previous selection instead
                    ' of adding to it.
                    t.freifräsungen.Clear()
                    For index As Integer = 0 To t.original.count - 1
                        ' Neighbours are fetched at index - 1 and index + 1, so the first and last
                        ' points also ask for one position outside 0 to count - 1.
                        Dim winkel As Single = stuct_punkt.punkt_linienwinkel(t.original.get_punkt(index - 1), t.original.get_punkt(index), t.original.get_punkt(index + 1)) * gegenuhrzeigersinn
                        If winkel >= mindestwinkel AndAlso winkel <= maximalwinkel Then
                            t.freifräsungen.Add(index)
                        End If
                    Next

                    t.neuberechnen(True, True, False)


                End If
            End If
        Next
        neuzeichnen()
    End Sub

End Class
