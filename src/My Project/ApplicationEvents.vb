Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Runs once before the main window loads: the data folders, the settings (their absence
        ''' marks the first run), the licence state and the keyboard state for the jog keys.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            init_verzeichnisse()
            firstrun = Not einstellungen_laden(f_e)
            geometrie.read()
            tastatur.starten()
        End Sub

    End Class

End Namespace
