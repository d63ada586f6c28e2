''' <summary>
''' Pacing of progress messages during long calculations.
''' </summary>
Public Module stepdebugger
    Private letzte_meldung As New Stopwatch

    ''' <summary>
    ''' True when a progress message is due (the first call, then at most every 200 ms), so a
    ''' long loop reports without slowing itself down.
    ''' </summary>
    Public Function debugtime() As Boolean
        If letzte_meldung.IsRunning AndAlso letzte_meldung.ElapsedMilliseconds < 200 Then Return False
        letzte_meldung.Restart()
        Return True
    End Function
End Module
