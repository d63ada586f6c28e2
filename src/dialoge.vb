''' <summary>
''' Messages and small queries on dialog_hinweis. Every text comes from the language table by its
''' id (dialog_hinweis.anzeigen translates it with the parameters).
''' </summary>
Public Module dialoge

    ''' <summary>
    ''' A message that a background thread leaves for the main window; its message timer shows it.
    ''' </summary>
    Public threadsafe_message As String = ""
    Public threadsafe_parameter As List(Of String) = Nothing

    ''' <summary>
    ''' A message with OK. Modal waits until the user closes it.
    ''' </summary>
    Public Sub hinweisbox(ByVal hinweis As String, Optional ByVal parameter As List(Of String) = Nothing, Optional ByVal modal As Boolean = False)
        dialog_hinweis.anzeigen(hinweis, modal, parameter, True)
    End Sub

    ''' <summary>
    ''' The newer code's name of hinweisbox.
    ''' </summary>
    Public Sub Hinweis(ByVal hinweis_ As String, Optional ByVal parameter As List(Of String) = Nothing, Optional ByVal modal As Boolean = False)
        hinweisbox(hinweis_, parameter, modal)
    End Sub

    ''' <summary>
    ''' A message from another thread: kept for the main window's message timer.
    ''' </summary>
    Public Sub ts_hinweisbox(ByVal hinweis As String, Optional ByVal parameter As List(Of String) = Nothing)
        threadsafe_parameter = parameter
        threadsafe_message = hinweis
    End Sub

    ''' <summary>
    ''' A question with yes and no; True for yes.
    ''' </summary>
    Public Function yesnobox(ByVal frage As String, Optional ByVal parameter As List(Of String) = Nothing) As Boolean
        dialog_hinweis.yes = False
        dialog_hinweis.anzeigen(frage, True, parameter, False, True, True)
        Return dialog_hinweis.yes
    End Function

    ''' <summary>
    ''' A message that stays open, without buttons, while the program works (progress); a second
    ''' call only changes its text. infobox_close closes it.
    ''' </summary>
    Public Sub infobox(ByVal hinweis As String, Optional ByVal parameter As List(Of String) = Nothing)
        dialog_hinweis.anzeigen(hinweis, False, parameter, False)
        Application.DoEvents()
    End Sub

    Public Sub infobox_close()
        If dialog_hinweis.Visible Then dialog_hinweis.Close()
    End Sub

    ''' <summary>
    ''' Asks for a number in the given unit, offering standard, and keeps it within min and max.
    ''' </summary>
    Public Function wertabfragen(ByVal frage As String, ByVal standard As Single, ByVal einheit As units.einheit, ByVal min As Single, ByVal max As Single) As Single
        With dialog_hinweis.ud_wert
            .a_unit = einheit
            .a_min = min
            .a_max = max
            .value = standard
        End With
        dialog_hinweis.anzeigen(frage, True, Nothing, True, False, False, False, True)
        Return dialog_hinweis.ud_wert.value
    End Function

    ''' <summary>
    ''' Asks for a line of text.
    ''' </summary>
    Public Function textabfrage(ByVal frage As String, Optional ByVal standard As String = "") As String
        dialog_hinweis.edt_text.Text = standard
        dialog_hinweis.anzeigen(frage, True, Nothing, True, False, False, True)
        Return dialog_hinweis.edt_text.Text
    End Function

    ''' <summary>
    ''' Asks for the postprocessor when none is chosen yet (modul_einstellungen.steuerung).
    ''' </summary>
    Public Sub postprozessorabfrage()
        dialog_postprocessor.ShowDialog()
    End Sub

End Module
