''' <summary>
''' The controller code against the controller stand-in (stubs/controller) on a pseudo-terminal.
''' The stand-in is started here; Mono opens the pty only with stubs/controller/libserialshim.so
''' preloaded into the test process (LD_PRELOAD, see stubs/controller/serialshim.c).
''' </summary>
Public Class ControllerStandIn
    Implements IDisposable

    Public Const port As String = "/dev/ttyUSB8"
    Public stub As Process

    Public Shared Function repo() As String
        Dim d As New System.IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not System.IO.Directory.Exists(System.IO.Path.Combine(d.FullName, "stubs", "controller"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Public Sub New()
        Dim exe As String = System.IO.Path.Combine(repo(), "stubs", "controller", "bin", "Debug", "net48", "controller_stub.exe")
        stub = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The stand-in prints its pty path once it serves.
        stub.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not stub.HasExited Then stub.Kill()
    End Sub
End Class

Public Class ControllerTests
    Implements IClassFixture(Of ControllerStandIn)

    Private ReadOnly standin As ControllerStandIn

    Public Sub New(s As ControllerStandIn)
        standin = s
        If controller Is Nothing Then controller = New class_controller
        ' Closes the port and stops the timers a connect from the main window started.
        controller.shutdown("")
        controller.enabled = True
        Assert.True(controller.init_usb(ControllerStandIn.port, class_controller.c_baudrate))
        controller.Reset()
    End Sub

    <Fact>
    Public Sub Identify_and_status()
        Dim version As String = controller.Identify()
        Assert.Contains("Calleza Control", version)
        Assert.Equal(1600.0F, controller.steps_rev)
        Assert.Equal(5.0F, controller.units_rev)
        ' After the reset the error bit shows the reset; unlock clears it.
        Assert.True(controller.unlock(True, True))
        Dim state As class_controller.controllerstate_struct = controller.get_controller_state(False, False)
        Assert.False(controller.timeout)
        Assert.False(state.fehler)
        Assert.Equal(CByte(255), state.progbuffer_free)
    End Sub

    <Fact>
    Public Sub Jog_moves_the_position()
        controller.Identify()
        controller.unlock(True, True)
        controller.ramp_create()
        Dim start As Double = controller.pos.X
        Dim y0 As Double = controller.pos.Y
        controller.set_manual_dir_speed(New class_controller.split_punkt(100, 0, 0), 50)
        controller.send_command(class_controller.cmd.Manual_Motion_reset)
        controller.motion_update(0)
        controller.motion_update(200)
        For i = 1 To 30
            System.Threading.Thread.Sleep(10)
            controller.motion_update(200)
        Next
        controller.motion_update(0)
        controller.motion_update(0)
        Assert.False(controller.timeout)
        Assert.True(controller.pos.X > start)
        Assert.Equal(y0, controller.pos.Y)
    End Sub

    <Fact>
    Public Sub Queued_program_runs_to_its_end()
        controller.Identify()
        controller.unlock(True, True)
        controller.ramp_create()
        Dim x0 As Double = controller.pos.X
        Dim y0 As Double = controller.pos.Y
        controller.move_rel(1600, 800, 0, 50)
        Assert.Equal(x0 + 1600, controller.pos.X)
        Assert.Equal(y0 + 800, controller.pos.Y)
        Dim state As class_controller.controllerstate_struct = controller.get_controller_state(True, True)
        Assert.False(state.cnc_move)
        Assert.Equal(CByte(255), state.progbuffer_free)
    End Sub

    <Fact>
    Public Sub Refused_port_is_not_opened()
        Dim c As New class_controller
        Assert.False(c.init_usb("/dev/ttyUSB_missing", class_controller.c_baudrate))
        Assert.False(c.check_port("/dev/ttyUSB_missing"))
    End Sub
    ''' <summary>
    ''' The main window's port list and a right click on apply connect; an NC file opened through
    ''' the main window runs from the position dialog's start button, pauses at M0 and, started
    ''' again, runs to its end.
    ''' </summary>
    <Fact>
    Public Sub NC_program_from_the_main_window_runs_to_its_end()
        Dim fenster As mainwindow = starten()
        controller.shutdown("")
        fenster.lst_ports.auswahl(fenster.lst_ports.liste.Items.Count - 1)
        fenster.lst_ports.auswahl(fenster.lst_ports.liste.Items.IndexOf(ControllerStandIn.port))
        klicken(fenster.btn_apply, MouseButtons.Right)
        Assert.True(controller.usb.IsOpen)
        Dim datei As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "controllertest.nc")
        System.IO.File.WriteAllLines(datei, {"G90", "G0 X0 Y0 Z5", "G1 X5 Y5 F500", "M0", "G1 X10 Y0", "G0 X2 Y0 Z5"})
        fenster.open_file(datei, False, False)
        Dim dro As dialog_controller = CType(standardinstanz("dialog_controller"), dialog_controller)
        Dim start As Action = Sub() dro.GetType.GetMethod("btp_play_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dro, {dro.btn_programmstart, EventArgs.Empty})
        dialoge_schliessen(start)
        Assert.Equal(controller.mm2steps(5), CInt(controller.pos.X))
        Assert.Equal(controller.mm2steps(5), CInt(controller.pos.Y))
        dialoge_schliessen(start)
        Assert.Equal(controller.mm2steps(2), CInt(controller.pos.X))
        Assert.Equal(0, CInt(controller.pos.Y))
        Assert.Equal(0, controller.aktuelle_programmzeile)
        ' Ein Programm aus zwei Zeilen bremst in seiner letzten und läuft ebenso zu Ende.
        System.IO.File.WriteAllLines(datei, {"G0 X0 Y0 Z5", "G1 X5 Y5 F500"})
        fenster.open_file(datei, False, False)
        dialoge_schliessen(start)
        Assert.Equal(controller.mm2steps(5), CInt(controller.pos.X))
        Assert.Equal(controller.mm2steps(5), CInt(controller.pos.Y))
    End Sub

    ''' <summary>
    ''' F12 turns on the position dialog's keyboard mode; a held direction key jogs and its
    ''' release ends the jog (a stop after 3 s means the release was missed).
    ''' </summary>
    <Fact>
    Public Sub Keyboard_jog_ends_when_the_key_is_released()
        starten()
        controller.shutdown("")
        controller.port = ControllerStandIn.port
        controller.init()
        Dim taste As Keys = controller.tasten(class_controller.etaste.rechts)
        Dim x0 As Double = controller.pos.X
        Dim verpasst As Boolean = False
        Dim loslassen As New Timer With {.Interval = 300}
        Dim notstopp As New Timer With {.Interval = 3000}
        AddHandler loslassen.Tick, Sub()
                                       loslassen.Stop()
                                       tastatur.taste_setzen(taste, False)
                                   End Sub
        AddHandler notstopp.Tick, Sub()
                                      notstopp.Stop()
                                      verpasst = controller.manual_motion
                                      controller.manual_motion = False
                                  End Sub
        dialoge_schliessen(Sub()
                               tastatur.taste_setzen(Keys.F12, True)
                               warten_bis(Function() CType(standardinstanz("dialog_controller"), dialog_controller).tastatur_aktiv)
                               tastatur.taste_setzen(Keys.F12, False)
                               tastatur.taste_setzen(taste, True)
                               loslassen.Start()
                               notstopp.Start()
                               warten_bis(Function() Not notstopp.Enabled)
                           End Sub)
        Assert.False(verpasst)
        Assert.True(controller.pos.X > x0)
    End Sub

    Private Shared Sub warten_bis(ByVal bedingung As Func(Of Boolean))
        Dim ende As DateTime = DateTime.Now.AddSeconds(5)
        While Not bedingung() AndAlso DateTime.Now < ende
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        End While
    End Sub
End Class
