''' <summary>
''' Image carve: the picture chosen in the menu is taken into the picture mode, where the
''' halftoner carves it in lines with the V-bit.
''' </summary>
Public Class dialog_carve

    Dim dateiname As String = ""

    Public Overloads Sub anzeigen(ByVal dateiname As String)
        Me.dateiname = dateiname
        MyBase.anzeigen(mainwindow)
    End Sub

    Private Sub ok_changed(ByVal info As eventinfo) Handles btn_ok.changed
        Me.Hide()
        If Not System.IO.File.Exists(dateiname) Then Exit Sub
        halftoner = New c_halftoner(dateiname)
        halftoner.mode = halftonemode.lines
        modus_start(progmode.PIC)
    End Sub

End Class
