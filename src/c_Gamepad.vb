''' <summary>
''' Jogs the machine with the first gamepad: the left stick moves X and Y, the right stick Z. A
''' half deflected stick jogs at ud_gamepad_speed1, a fully deflected one at ud_gamepad_speed2.
''' The timer polls the pad every 25 ms, like the keyboard timer.
''' </summary>
Public Class c_Gamepad

    Public WithEvents t_gamepad As New Timer
    ''' <summary>
    ''' Follows the running jog: under Mono a timer does not tick again while its own tick runs.
    ''' </summary>
    Private WithEvents t_jog As New Timer With {.Interval = 25}
    Const totzone As Single = 0.2F

    Public Sub New()
        t_gamepad.Interval = 25
        t_gamepad.Start()
    End Sub

    ''' <summary>
    ''' The stick direction as a jog vector (components -100 to 100, as manuell_vektoren), and its
    ''' deflection 0 to 1.
    ''' </summary>
    Function stick_vektor(ByRef auslenkung As Single) As class_controller.split_punkt
        Dim state As Microsoft.Xna.Framework.Input.GamePadState = Microsoft.Xna.Framework.Input.GamePad.GetState(Microsoft.Xna.Framework.PlayerIndex.One)
        auslenkung = 0
        If Not state.IsConnected Then Return Nothing
        Dim x As Single = state.ThumbSticks.Left.X
        Dim y As Single = state.ThumbSticks.Left.Y
        Dim z As Single = state.ThumbSticks.Right.Y
        auslenkung = Math.Min(1.0F, Math.Max(Math.Abs(z), CSng(Math.Sqrt(x * x + y * y))))
        If auslenkung < totzone Then auslenkung = 0 : Return Nothing
        Return New class_controller.split_punkt(Math.Round(x * 100), Math.Round(y * 100), Math.Round(z * 100))
    End Function

    Function speed(ByVal auslenkung As Single) As Single
        If auslenkung < 0.75F Then Return mainwindow.ud_gamepad_speed1.value
        Return mainwindow.ud_gamepad_speed2.value
    End Function

    ''' <summary>
    ''' While a jog runs, later ticks update its direction and speed or end it when the stick is
    ''' released; otherwise a deflected stick starts one.
    ''' </summary>
    Private Sub t_gamepad_Tick(sender As Object, e As EventArgs) Handles t_gamepad.Tick, t_jog.Tick
        Dim auslenkung As Single
        Dim vektor As class_controller.split_punkt = stick_vektor(auslenkung)
        t_gamepad.Enabled = False
        If controller.controller_modus(class_controller.controllermodes.gamepad) Then
            If vektor Is Nothing Then
                controller.manual_motion = False
            Else
                controller.set_manual_dir_speed(vektor, speed(auslenkung))
            End If
        ElseIf vektor IsNot Nothing AndAlso controller.enabled AndAlso controller.controller_lock(class_controller.controllermodes.gamepad) Then
            t_gamepad.Enabled = True
            t_jog.Start()
            controller.do_manual_motion(vektor, speed(auslenkung))
            t_jog.Stop()
            controller.controller_freigeben()
            Exit Sub
        End If
        t_gamepad.Enabled = True
    End Sub

End Class
