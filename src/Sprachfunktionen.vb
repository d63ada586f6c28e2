''' <summary>
''' Language questions asked by qualified name (Sprachfunktionen.computer_deutsch). A class, so the
''' name does not clash with sprachmodul.computer_deutsch for bare calls.
''' </summary>
Public NotInheritable Class Sprachfunktionen
    Private Sub New()
    End Sub

    ''' <summary>
    ''' True when the computer's user interface is German.
    ''' </summary>
    Public Shared Function computer_deutsch() As Boolean
        Return sprachmodul.computer_deutsch()
    End Function
End Class
