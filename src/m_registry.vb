''' <summary>
''' Raises the run and program counters to at least the values kept in the per-user settings, counts
''' this start, and writes both back, ignoring any failure.
''' </summary>
Module m_Registry
    Public Sub check_registry()
        Try
            runcount = larger(runcount, GetSetting("Calleza", "Setup", "RC", 0))
            runcount += 1 ' this start
            progs_created = larger(progs_created, GetSetting("Calleza", "Setup", "PC", 0))

            SaveSetting("Calleza", "Setup", "RC", runcount)
            SaveSetting("Calleza", "Setup", "PC", progs_created)
        Catch ex As Exception

        End Try
    End Sub
End Module
