''' <summary>
''' Licence (c_geometry as geometrie) and registry counters: every key is refused, offline and
''' against the stand-in server (stubs/licence), and the program stays unregistered.
''' </summary>
Public Class LizenzTests

    Private Shared ReadOnly schluessel As String() = {"", "a#", "Reg_12345", "ABCD-EFGH-1234"}

    ''' <summary>
    ''' Closes the message boxes (dialog_hinweis) that the refusals show, so a modal box does not
    ''' hold the test.
    ''' </summary>
    Private Shared Sub mit_schliesser(ByVal aktion As Action)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Name = "dialog_hinweis" Then f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            aktion()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    Private Shared Function temp_lizenzdatei() As String
        Dim d As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "h8_lizenz_" & Guid.NewGuid.ToString("N"))
        System.IO.Directory.CreateDirectory(d)
        f_l = System.IO.Path.Combine(d, "lizenz.dat")
        Return f_l
    End Function

    ''' <summary>
    ''' A port free on this machine for the stand-in (test runs beside each other must not share one).
    ''' </summary>
    Private Shared Function freier_port() As Integer
        Dim l As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l.Start()
        freier_port = CType(l.LocalEndpoint, System.Net.IPEndPoint).Port
        l.Stop()
    End Function

    Private Shared Sub alle_abgelehnt()
        Dim datei As String = temp_lizenzdatei()
        For Each s As String In schluessel
            Dim g As New c_geometry
            mit_schliesser(Sub() g.r(s))
            Assert.True(g.sw, "key '" & s & "' was accepted")
            Assert.False(System.IO.File.Exists(datei), "a licence file was written for '" & s & "'")
            Dim neu As New c_geometry
            neu.read()
            Assert.True(neu.sw)
        Next
    End Sub

    <Fact>
    Public Sub Schluessel_offline_abgelehnt()
        ' Nothing listens on port 1 here: the request fails as without internet.
        internet.host = "http://localhost:1/"
        alle_abgelehnt()
    End Sub

    <Fact>
    Public Sub Schluessel_online_abgelehnt()
        Dim server As New Global.Lizenzserver.Lizenzserver
        Dim port As Integer = freier_port()
        server.start(port)
        Try
            internet.host = "http://localhost:" & port & "/"
            alle_abgelehnt()
            ' Keys of at least 4 characters reach the stand-in.
            Assert.True(server.anfragen >= 2)
        Finally
            server.stop()
        End Try
    End Sub

    <Fact>
    Public Sub Host_ist_Einstellung()
        Dim erwartet As String = If(Environment.GetEnvironmentVariable("CALLEZA_HOST"), "http://localhost:8642/")
        Dim g As New c_geometry
        Assert.True(g.sw)
        Assert.True(internet.host = erwartet OrElse internet.host.StartsWith("http://localhost:"))
    End Sub

    <Fact>
    Public Sub Startzaehler_steigt_um_eins()
        ' The counter rises when the main window loads (init → check_registry): closed and started again.
        starten().Close()
        Dim vorher As Integer = CInt(Val(GetSetting("Calleza", "Setup", "RC", "0")))
        runcount = 0 ' as in a new process
        starten(True)
        Dim nachher As Integer = CInt(Val(GetSetting("Calleza", "Setup", "RC", "0")))
        Assert.Equal(vorher + 1, nachher)
        Assert.Equal(nachher, runcount)
    End Sub

    <Fact>
    Public Sub Registrieren_im_Hauptfenster_abgelehnt()
        Dim fenster As mainwindow = starten()
        threadsafe_message = "" : infobox_close() ' a message left open would take the query's text without asking
        Assert.True(fenster.mnu_register.Visible)
        Dim server As New Global.Lizenzserver.Lizenzserver
        Dim port As Integer = freier_port()
        server.start(port)
        Dim alt As String = internet.host
        internet.host = "http://localhost:" & port & "/"
        Try
            ' The key is typed into the query (dialog_hinweis with its text field), the refusal closed.
            Dim gesehen As List(Of String) = dialoge_schliessen(Sub() fenster.mnu_register.PerformClick(),
                Sub(f)
                    Dim h As dialog_hinweis = TryCast(f, dialog_hinweis)
                    If h IsNot Nothing AndAlso h.edt_text.Visible Then h.edt_text.Text = "ABCD-EFGH-1234"
                End Sub)
            Assert.True(server.anfragen >= 1)
            Assert.DoesNotContain("ThreadExceptionDialog", gesehen)
        Finally
            internet.host = alt
            server.stop()
        End Try
        Assert.True(geometrie.sw)
        Assert.True(fenster.mnu_register.Visible)
    End Sub

    <Fact>
    Public Sub Erinnerung_bei_Menuebefehl()
        ' menues calls ic() when the second is a multiple of 5 (not on the first run): the reminder
        ' counts down and then closes.
        Dim fenster As mainwindow = starten()
        threadsafe_message = "" : infobox_close() ' nagscreen shows nothing while a message is open
        Dim erster_start As Boolean = firstrun
        firstrun = False
        Try
            While Not (Now.Second Mod 5 = 0 AndAlso Now.Millisecond < 500)
                System.Threading.Thread.Sleep(20)
            End While
            Dim gesehen As List(Of String) = dialoge_schliessen(Sub() fenster.mnu_zoom_in.PerformClick())
            Assert.Contains("dialog_hinweis", gesehen)
            Assert.DoesNotContain("ThreadExceptionDialog", gesehen)
            Assert.Equal(0, CType(standardinstanz("dialog_hinweis"), dialog_hinweis).nagcounter)
        Finally
            firstrun = erster_start
        End Try
    End Sub

    <Fact>
    Public Sub Entwicklerschalter_aus()
        Assert.False(mod_management.myself())
        Assert.NotEqual("", mod_management.GetDriveSerialNumber())
    End Sub

End Class
