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
        If controller.usb.IsOpen Then controller.usb.Close()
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
End Class
