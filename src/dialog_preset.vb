''' <summary>
''' First start on a system that is not German: the user picks the language of the interface and
''' its base language. mainwindow.translate fills both lists.
''' </summary>
Public Class dialog_preset

    Private Sub language_changed(ByVal info As eventinfo) Handles lst_language.changed
        sprache_wechseln(info)
    End Sub

    Private Sub baselanguage_changed(ByVal info As eventinfo) Handles lst_baselanguage.changed
        basissprache_wechseln(info.t_str)
    End Sub

    Private Sub ok_changed(ByVal info As eventinfo) Handles btn_ok.changed
        Me.Close()
    End Sub

End Class
