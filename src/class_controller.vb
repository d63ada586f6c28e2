''' <summary>
''' Runs a three-axis stepper controller over a serial port. It opens the port, checks the
''' identification text the firmware sends back, flashes new firmware with the settings and ramp
''' tables written into it, and streams motion to the controller. G-code files are read into nc_data
''' and split into braking segments; fahre_segment and crunch_line turn each segment into 6-byte
''' step records in cnc_buffer, and cnc_thread feeds these into the controller's program buffer
''' while it polls the controller's state. Manual jogging goes through do_manual_motion and
''' motion_update, which update pos from the step counts the controller reports. The cmode field,
''' guarded by modelock and claimed with controller_lock and released with controller_freigeben,
''' keeps the timers, the command interpreter, program runs and spindle changes from using the link
''' at the same time. Replies land in receive_buffer through USB_receive, which runs either from the
''' DataReceived event or from wait_data's own polling.
''' </summary>
Public Class class_controller

    ''' <summary>
    ''' Names the activity that owns the serial link at the moment, and frei means nobody owns it.
    ''' controller_lock moves cmode away from frei only when it is free, so two of these activities
    ''' cannot send commands at once.
    ''' </summary>
    Public Enum controllermodes As Byte
        frei = 0
        tastatur = 1
        maus = 2
        mausrad = 3
        gamepad = 4
        kommandointerpreter = 5
        programm = 6
        spindel = 7
        statuscheck = 8
    End Enum

    ''' <summary>
    ''' Number of entries in use in ramp_cnc and ramp_manual. ramp_create sets it and clamps it to
    ''' 10..c_ramp_max_steps, so the sine formula never divides by zero.
    ''' </summary>
    Public ramp_length As Integer
    ''' <summary>
    ''' Feed at the top of both ramps: the largest axis fmax times 1.5 times 4. f_check clamps every
    ''' feed to it, and the FMAX word selects it.
    ''' </summary>
    Public ramp_maxfeed As Single
    ''' <summary>
    ''' Step frequencies in Hz for program motion, indexed by ramp position and rising from
    ''' f_min_cnc to ramp_maxfeed. hz2ramp_cnc searches it, and create_hex turns it into timer
    ''' values for the firmware. It has c_ramp_max_steps + 1 = 7680 slots.
    ''' </summary>
    Public ramp_cnc(c_ramp_max_steps) As Single
    ''' <summary>
    ''' The same kind of ramp for manual jogging, starting at f_min_manual. feed2ramp_manual indexes
    ''' it, and create_hex writes it as the second table.
    ''' </summary>
    Public ramp_manual(c_ramp_max_steps) As Single
    ''' <summary>
    ''' Indexed by axis, ramp position and distance zone. It holds the largest change in an axis'
    ''' step frequency that bremsen lets pass without braking. trägheit_init fills it.
    ''' </summary>
    Public ramp_jump_allowance(2, c_ramp_max_steps, 1) As Single
    ''' <summary>
    ''' Multiplier per zone (nah 1.0, fern 1.5). A farther change in frequency is allowed to be 1.5
    ''' times larger.
    ''' </summary>
    Public ramp_jump_factors() As Single = New Single() {1.0F, 1.5F}
    ''' <summary>
    ''' Zone limits as fractions of ramp_length. Under 0.1·ramp_length steps ahead is nah.
    ''' calc_breakpositions stops looking ahead once 0.2·ramp_length steps have been summed. For
    ''' example, with ramp_length 800 the limits are 80 and 160 steps.
    ''' </summary>
    Public ramp_jump_zones() As Single = New Single() {0.1F, 0.2F}

    ''' <summary>
    ''' Key bindings indexed by etaste: the eight numpad directions, PageUp and PageDown for Z,
    ''' Shift and Ctrl for speed levels 2 and 3, and F12 as hotkey. Slots past etaste are None. read
    ''' and write keep the array in the settings file.
    ''' </summary>
    Public tasten As Windows.Forms.Keys() = {Keys.NumPad8, Keys.NumPad9, Keys.NumPad6, Keys.NumPad3, Keys.NumPad2, Keys.NumPad1, Keys.NumPad4, Keys.NumPad7, Keys.Prior, Keys.[Next], Keys.ShiftKey, Keys.ControlKey, Keys.F12, Keys.None, Keys.None, Keys.None, Keys.None, Keys.None, Keys.None, Keys.None}

    ''' <summary>
    ''' Jog directions for the first ten etaste keys, in percent per axis. get_vektorspeed divides
    ''' by 100, so a diagonal such as (100,100,0) drives both axes at their full share of the chosen
    ''' speed.
    ''' </summary>
    Public manuell_vektoren() As split_punkt = {New split_punkt(0, 100, 0),
        New split_punkt(+100, +100, 0),
        New split_punkt(+100, 0, 0),
        New split_punkt(+100, -100, 0),
        New split_punkt(0, -100, 0),
        New split_punkt(-100, -100, 0),
        New split_punkt(-100, 0, 0),
        New split_punkt(-100, +100, 0),
        New split_punkt(0, 0, 100),
        New split_punkt(0, 0, -100)}

    ''' <summary>
    ''' Chooses which construction calculate applies and how many points it waits for.
    ''' </summary>
    Public messmodus As einmessmodus
    ''' <summary>
    ''' Measured points in mm. Each point's r carries the tool radius, and shift_xy moves them
    ''' whenever the origin changes.
    ''' </summary>
    Public messpunkte As New List(Of punktstruktur)
    ''' <summary>
    ''' Edge lines built by calc_winkel and add_linie_rechteckig. calculate reads them by index 0..5
    ''' in the order it adds them.
    ''' </summary>
    Public messlinien As New List(Of linienstruktur)
    Public messkreis As punktstruktur
    ''' <summary>
    ''' Measured edge angle from linienwinkel, negated. The Y modes subtract 90 from it, and
    ''' rotate_program receives its negative.
    ''' </summary>
    Public messwinkel As Single = 0

    ''' <summary>
    ''' File line number of the last entry add_nc_line stored. start_prog uses it to send
    ''' aktuelle_programmzeile back to 0 after a complete run.
    ''' </summary>
    Public letztezeile As Integer
    ''' <summary>
    ''' The loaded program as straight segments: target in mm, step delta from the previous entry,
    ''' per-axis frequency and braking mark. rotate_program and paint_prog treat entry 0 as the
    ''' starting point of entry 1.
    ''' </summary>
    Public nc_data As New List(Of c_nc_data)
    ''' <summary>
    ''' File line that is highlighted and that prog_start starts from. displayupdate advances it
    ''' during runs when count_zeilen is set.
    ''' </summary>
    Public aktuelle_programmzeile As Integer
    ''' <summary>
    ''' Bounding box of all program targets in mm. The drawing uses its centre as the pivot for
    ''' rotation, and scan_surface uses its size as the area to probe.
    ''' </summary>
    Public bereich As New minmax
    ''' <summary>
    ''' The previous stored entry. add_nc_line and g23 measure from it, and nc_reset sets it to an
    ''' empty entry at the origin, so the first line's delta is counted from 0,0,0.
    ''' </summary>
    Public last As c_nc_data
    ''' <summary>
    ''' Highest Z seen while reading the file. It starts at Single.MinValue, and start_prog uses it
    ''' as the height for the first travel move.
    ''' </summary>
    Public max_z As Single
    ''' <summary>
    ''' Rotation already applied to nc_data, so that rotate_program only rotates by the difference
    ''' to the new angle.
    ''' </summary>
    Public aktuellerwinkel As Single = 0

    ''' <summary>
    ''' Machine position in steps per axis. displayupdate, motion_update, singlestep, shift_xy and
    ''' set_pos change it.
    ''' </summary>
    Public pos As New split_punkt
    ''' <summary>
    ''' Axis with the largest share of the last jog direction. singlestep moves this axis.
    ''' </summary>
    Public last_hauptachse As axis = axis.X
    ''' <summary>
    ''' Last non-zero jog sign per axis. An axis that stops moving keeps its old sign, which
    ''' antastabstand uses to decide on which side of the edge the tool sits.
    ''' </summary>
    Public last_richtungsvektor As New split_punkt(1.0F, 1.0F, 1.0F)

    ''' <summary>
    ''' Limit switch bit per axis for positive travel, and below it the bit for negative travel.
    ''' endschaltermaske_manuell adds the bits that match the direction of travel.
    ''' </summary>
    Public endschalter_vorwärts() As Endschalter = {Endschalter.X1, Endschalter.Y1, Endschalter.Z1}
    Public endschalter_rückwärts() As Endschalter = {Endschalter.X2, Endschalter.Y2, Endschalter.Z2}

    ''' <summary>
    ''' Step bit per axis (8, 16, 32). singlestep adds the axis' direction bit to it to form one
    ''' output byte.
    ''' </summary>
    Public stepbits() As Byte = {1 << 3, 1 << 4, 1 << 5} 'Pin D3, D4, D5
    ''' <summary>
    ''' Direction bit per axis for positive travel. config_dirbits sets it, together with
    ''' dirbits_back, from the invert boxes to 0 or to 1, 2 or 4.
    ''' </summary>
    Public dirbits_for() As Byte = {0, 0, 0}
    ''' <summary>
    ''' Direction bit per axis for negative travel. dirbyte adds these for negative deltas and the
    ''' forward bits for all others.
    ''' </summary>
    Public dirbits_back() As Byte = {1 << 0, 1 << 1, 1 << 2} 'Pin D0, D1, D2

    ''' <summary>
    ''' One named command and which inputs (angle, depth, diameter, length, time, X, Y, file) it
    ''' asks for.
    ''' </summary>
    Public Structure commandlist_struct
        Public cmd As kommando
        Public name As String
        Public requires_angle As Boolean
        Public requires_depth As Boolean
        Public requires_diameter As Boolean
        Public requires_length As Boolean
        Public requires_time As Boolean
        Public requires_x As Boolean
        Public requires_y As Boolean
        Public requires_file As Boolean
    End Structure


#Region "Variablen"

    ''' <summary>
    ''' Serial port name, kept in the settings file. When it is empty, init reports the controller
    ''' as disabled.
    ''' </summary>
    Public port As String = ""

    ''' <summary>
    ''' Largest feed per axis, in the same unit as F. get_config or Identify fills it. f_check keeps
    ''' each axis under it, and trägheit_init scales the jump limits by it.
    ''' </summary>
    Public fmax(2) As Single
    ''Stepper Einstellungen
    Public steps_rev As Single
    ''' <summary>
    ''' Distance per motor revolution. Together with steps_rev it gives the steps-per-distance
    ''' factor that every axis shares in feed2hz, mm2steps and steps2mm.
    ''' </summary>
    Public units_rev As Single
    ''' <summary>
    ''' Distance over which the ramp climbs to full speed. ramp_create turns it into ramp_length.
    ''' </summary>
    Public beschleunigungsdistanz As Single
    ''' <summary>
    ''' Lowest feed of the program ramp, and below it the lowest feed of the jog ramp. Both come
    ''' from the same form field.
    ''' </summary>
    Public f_min_cnc As Single
    Public f_min_manual As Single

    ''Befehlsstack
    Public command_stack As New List(Of String)
    ''' <summary>
    ''' Repeated by add_command when an empty command comes in.
    ''' </summary>
    Public lastcommand As String
    ''' <summary>
    ''' Works off command_stack every 100 ms once init has started it.
    ''' </summary>
    Friend WithEvents t_command As New Timer

    ''' <summary>
    ''' Direction of a single step; singlestep moves pos by this value.
    ''' </summary>
    Public Enum dir
        forward = +1
        backward = -1
    End Enum

#End Region

    ''' <summary>
    ''' Builds both speed ramps from the current settings. Precondition: get_config or Identify has
    ''' set units_rev and steps_rev, because feed2hz divides by units_rev.
    ''' </summary>
    Sub ramp_create()
        ' Ramp length in entries is the acceleration distance in steps times 4. For example, 10
        ' distance units with units_rev 5 and steps_rev 400 gives 10/5·400·4 = 3200 entries. The
        ' result is clamped to 10..7679.
        ramp_length = limit2(beschleunigungsdistanz / units_rev * steps_rev * 4, 10, c_ramp_max_steps)
        ' For example, fmax 1000, 1500 and 800 gives 1500·1.5·4 = 9000.
        ramp_maxfeed = larger(fmax(0), fmax(1), fmax(2)) * 1.5 * 4
        For i = 0 To ramp_length - 1
            ' A quarter sine wave from the minimum feed up to ramp_maxfeed, converted to Hz. Entry
            ' 0 is exactly the minimum and entry ramp_length−1 exactly the top. With 3200 entries,
            ' entry 1600 sits at sin(0.786) ≈ 70.7 % of the span.
            ramp_manual(i) = feed2hz(f_min_manual) + Math.Sin(i / (ramp_length - 1) * Math.PI / 2) * feed2hz(ramp_maxfeed - f_min_manual)
            ramp_cnc(i) = feed2hz(f_min_cnc) + Math.Sin(i / (ramp_length - 1) * Math.PI / 2) * feed2hz(ramp_maxfeed - f_min_cnc)
        Next
    End Sub

    ''' <summary>
    ''' Fills ramp_jump_allowance from the inertia percentages on the form and from ramp_cnc. open
    ''' calls it before reading a file, so ramp_create must have run earlier.
    ''' </summary>
    Sub trägheit_init()
        ' Inertia per axis in percent; 100 leaves no jump allowed at all.
        Dim trägheit As New split_punkt(mainwindow.ud_inertia_x.value, mainwindow.ud_inertia_y.value, mainwindow.ud_inertia_z.value)
        For Each achse As axis In [Enum].GetValues(GetType(axis))
            For Each zone As abstand In [Enum].GetValues(GetType(abstand))
                ' Only ramp positions up to the one for the axis' own fmax are filled. Higher
                ' slots keep their earlier contents (0 on the first call), so bremsen treats any
                ' change there as too large.
                For i = 0 To feed2ramp_cnc(fmax(achse))
                    ' Allowance = (100 − inertia)% · fmax · zone factor · cos(ramp frequency /
                    ' frequency at fmax · π/2), converted to Hz. Near standstill the cosine is
                    ' about 1, so the largest jumps are allowed. At fmax it is 0, so none is. For
                    ' example, inertia 20, fmax 1000 and the near zone give 800 at the start of
                    ' the ramp.
                    ramp_jump_allowance(achse, i, zone) = feed2hz((100 - trägheit.dp(achse)) * 0.01 * fmax(achse) * ramp_jump_factors(zone) * Math.Cos(ramp_cnc(i) / feed2hz(fmax(achse)) * Math.PI / 2))
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Ramp index for a feed: the feed is converted to Hz and looked up in the program ramp.
    ''' </summary>
    Function feed2ramp_cnc(ByVal f As Single) As Integer
        Return hz2ramp_cnc(feed2hz(f))
    End Function

    Function feed2ramp_manual(ByVal f As Single) As Integer
        Return hz2ramp_manual(feed2hz(f))
    End Function

    ''' <summary>
    ''' Linear search from index 1 for the first entry at or above hz, which is the lowest such
    ''' entry because the ramp rises. Frequencies below ramp_cnc(1) give 1, so the result is never
    ''' 0. Frequencies above the top give the last index.
    ''' </summary>
    Function hz2ramp_cnc(ByVal hz As Single) As Integer
        For i = 1 To ramp_length - 1
            If ramp_cnc(i) >= hz Then Return i
        Next
        Return ramp_length - 1
    End Function

    ''' <summary>
    ''' Same search as hz2ramp_cnc, over the jog ramp.
    ''' </summary>
    Function hz2ramp_manual(ByVal hz As Single) As Integer
        For i = 1 To ramp_length - 1
            If ramp_manual(i) >= hz Then Return i
        Next
        Return ramp_length - 1
    End Function

    ''' <summary>
    ''' Loads the controller settings in a fixed field order. It must stay the same as the order in
    ''' write, or every later field is read into the wrong place.
    ''' </summary>
    Sub read(ByVal f As readfile)
        f.io(port)
        f.io(pos.p)
        f.io(Me.F)
        f.io(Me.S)
        f.io(tasten)
        f.io(mainwindow.edt_webcam_path.Text)
        f.io(controller.endschalterstatus)
    End Sub

    ''' <summary>
    ''' Saves the port, position, F, S, key bindings, webcam path and limit switch mode, in the
    ''' order read expects.
    ''' </summary>
    Sub write(ByVal f As writefile)
        f.io(port)
        f.io(pos.p)
        f.io(Me.F)
        f.io(Me.S)
        f.io(tasten)
        f.io(mainwindow.edt_webcam_path.Text)
        f.io(controller.endschalterstatus)
    End Sub

    ''' <summary>
    ''' Set by USB_receive once the expected reply is complete. shutdown also sets it, so a waiting
    ''' wait_data loop ends.
    ''' </summary>
    Public read_complete As Boolean = False
    ''' <summary>
    ''' Reply bytes. The longest reply requested here is 64 bytes (Identify), which fits the
    ''' 101-byte buffer.
    ''' </summary>
    Public receive_buffer(100) As Byte
    ''' <summary>
    ''' Copies of the first two reply bytes. Most replies (state, acknowledgements, step counts) are
    ''' read through these.
    ''' </summary>
    Public byte1 As Byte
    Public byte2 As Byte
    ''' <summary>
    ''' Length of the reply wait_data is waiting for. USB_receive reads exactly this many bytes and
    ''' shuts down if more are waiting.
    ''' </summary>
    Public bytes_to_read As Integer
    ''' <summary>
    ''' Set when the last wait_data ran out of time; the reply fields then still hold older data.
    ''' </summary>
    Public timeout As Boolean = False

    ''' <summary>
    ''' Copies the settings from the form into the fields. The X-axis steps and distance serve all
    ''' three axes.
    ''' </summary>
    Sub get_config()
        With mainwindow
            STEPS_REV = .ud_steps_rev_x.value
            UNITS_REV = .ud_distance_rev_x.value
            BESCHLEUNIGUNGSDISTANZ = .ud_acceleration_distance.value
            Fmax(0) = .ud_max_feed_x.value
            Fmax(1) = .ud_max_feed_y.value
            Fmax(2) = .ud_max_feed_z.value
            f_min_cnc = .ud_min_feed.value
            f_min_manual = .ud_min_feed.value
        End With
    End Sub

#Region "Hex-Dateiupload und Steuerung-Firmwareupdate"

    ''' <summary>
    ''' Asks the controller for its 64-byte identification block: 32 characters of text followed by
    ''' eight 4-byte integers. It stores these as the current settings and writes them back into the
    ''' form. On timeout it returns a translated message instead, and init then rejects that as
    ''' firmware that does not match.
    ''' </summary>
    Function Identify() As String

        wait_data(cmd.Identify, 64)

        If timeout Then Return sprache.translate("cnc_keine_steuerung", Nothing, True, True)

        Dim result As String = ""

        For i = 0 To 31
            ' Each of the first 32 bytes becomes one character, so the text may carry trailing
            ' padding bytes.
            result &= Chr(receive_buffer(i))
        Next

        With mainwindow
            ' The integers sit at offsets 32, 36 … 60, in the order create_hex wrote them into the
            ' firmware's configuration block: steps, distance, acceleration, fmax X, Y, Z, then
            ' the two minimum feeds.
            Me.steps_rev = Me.buffer_i32(32).s32
            Me.units_rev = Me.buffer_i32(36).s32
            Me.beschleunigungsdistanz = Me.buffer_i32(40).s32
            Me.fmax(0) = Me.buffer_i32(44).s32
            Me.fmax(1) = Me.buffer_i32(48).s32
            Me.fmax(2) = Me.buffer_i32(52).s32
            Me.f_min_cnc = Me.buffer_i32(56).s32
            Me.f_min_manual = Me.buffer_i32(60).s32
            .ud_steps_rev_x.value = Me.steps_rev
            .ud_distance_rev_x.value = Me.units_rev
            .ud_acceleration_distance.value = Me.beschleunigungsdistanz
            .ud_max_feed_x.value = Me.fmax(0)
            .ud_max_feed_y.value = Me.fmax(1)
            .ud_max_feed_z.value = Me.fmax(2)
            .ud_min_feed.value = Me.f_min_cnc
            .ud_min_feed.value = Me.f_min_manual
        End With
        Return result

    End Function

    ''' <summary>
    ''' Puts four consecutive reply bytes from start into an i32, in the same field order that
    ''' i32_2_buffer writes them out.
    ''' </summary>
    Function buffer_i32(start As Integer) As struct_i32.i32
        buffer_i32.b0 = receive_buffer(start)
        buffer_i32.b1 = receive_buffer(start + 1)
        buffer_i32.b2 = receive_buffer(start + 2)
        buffer_i32.b3 = receive_buffer(start + 3)
    End Function

    ''' <summary>
    ''' Step frequency for a feed. For example, feed 10 with units_rev 5 and steps_rev 200 gives
    ''' 10/5·200 = 400.
    ''' </summary>
    Function feed2hz(ByVal feed As Single) As Single
        Return feed / Me.units_rev * Me.steps_rev
    End Function

    ''' <summary>
    ''' The value is rounded to a whole number of steps on return. For example, 1.3 with 40 steps
    ''' per unit gives 52.
    ''' </summary>
    Function mm2steps(ByVal units As Single) As Integer
        Return units * Me.steps_rev / Me.units_rev
    End Function

    ''' <summary>
    ''' Inverse of mm2steps, without rounding. For example, 52 steps at 40 per unit gives 1.3.
    ''' </summary>
    Function steps2mm(ByVal steps As Integer) As Single
        Return steps / Me.steps_rev * Me.units_rev
    End Function

    ''' <summary>
    ''' One steps_rev and units_rev serve all axes here, so the axis changes nothing.
    ''' </summary>
    Function steps2mm(ByVal steps As Integer, ByVal achse As axis) As Single
        Return steps2mm(steps)
    End Function

    ''' <summary>
    ''' Shows which limit inputs are triggered, but only when the controller reports a limit switch
    ''' error and the caller does not ask to ignore it. The state query itself may shut the link
    ''' down on a reset or timeout error.
    ''' </summary>
    Sub check_endstatus(ByVal ignore_endschalter As Boolean)
        If get_controller_state(False, False).endschalter AndAlso Not ignore_endschalter Then 'Funktioniert nur mit HW & Endschalter
            wait_data(cmd.Get_Endschalterstatus, 2)
            ' Byte 0 of the reply holds one bit per limit input. get_schalterstatus reads byte 1
            ' of the same reply instead.
            Dim endschalterstatus As Byte = Me.receive_buffer(0)
            Dim texte As New List(Of String)
            For i As Byte = 0 To 5
                ' The six limit inputs map to bits 0..5. A set bit produces the ok text and a
                ' clear bit the triggered text, one text per input in bit order.
                If bitset(endschalterstatus, i) Then
                    texte.Add(sprache.translate("pinstate_ok", Nothing, True, True))
                Else
                    texte.Add(sprache.translate("pinstate_ausgelöst", Nothing, True, True))
                End If
            Next
            ts_hinweisbox("cnc_endschalter", texte)
        End If
    End Sub

    ''' <summary>
    ''' Clears the controller's error state. It refuses when the state query already found a
    ''' critical error (which has shut the link down), and it reports success when the error bit is
    ''' clear afterwards. The two flags are passed on to both state queries.
    ''' </summary>
    Function unlock(Optional ByVal ignore_reset As Boolean = False, Optional ByVal ignore_timeout As Boolean = False) As Boolean
        Dim test As String = "Entsperre Steuerung "
        Dim status As controllerstate_struct
        status = get_controller_state(ignore_timeout, ignore_reset)
        If status.critical_error Then Return False
        Me.send_command(cmd.Unlock)
        ' Each character of the text is sent as one byte right after the Unlock command. The text
        ' is pure ASCII, so Asc gives one byte per character.
        For i = 0 To test.Length - 1
            Me.send_byte(Asc(test(i)))
        Next
        Return Not get_controller_state(ignore_timeout, ignore_reset).fehler
    End Function

    Public Structure command_struct
        Public cmd As kommando
        Public x As Integer
        Public y As Integer
        Public z As Integer
        Public F As Single
        Public S As Integer
        Public T As Integer
    End Structure

    Public Structure command_value_struct
        Public command As String
        Public valuestring As String
        Public value As Single
    End Structure


    ''' <summary>
    ''' Queues a typed command. The first command on an empty stack unlocks the controller first,
    ''' ignoring timeout errors.
    ''' </summary>
    Sub add_command(ByVal command As String)
        If command_stack.Count = 0 Then unlock(False, True)
        If command = "" Then
            If lastcommand <> "" Then command_stack.Add(lastcommand) 'Enter-Taste erneut drücken = Befehl wiederholen
        Else
            Me.command_stack.Add(command)
            Me.lastcommand = command
        End If
    End Sub

    ''' <summary>
    ''' Runs the oldest queued command when the interpreter can claim the controller. The timer
    ''' stops while the command runs, because a move blocks inside run and a second tick must not
    ''' start another command.
    ''' </summary>
    Private Sub t_commandstack_Tick(sender As Object, e As EventArgs) Handles t_command.Tick
        If Me.command_stack.Count = 0 Then Exit Sub

        If controller_lock(controllermodes.kommandointerpreter) Then
            t_command.Stop()
            Me.interpretierekommando(command_stack(0))
            ' The lock is released before the state is checked. After an error the whole stack is
            ' dropped; otherwise only the finished command is removed, so stack(0) is always the
            ' command being run.
            controller_freigeben()
            If get_controller_state(False, False).fehler Then
                command_stack.Clear()
            Else
                command_stack.RemoveAt(0)
            End If
            t_command.Start()
        End If
    End Sub

    ''' <summary>
    ''' Applies a parsed command. The tool number in the text counts from 1 and tools counts from 0.
    ''' F is always taken over because parse_text starts from the current F. The spindle is only
    ''' sent a new speed when S changed.
    ''' </summary>
    Sub interpretierekommando(ByVal command As String)
        Dim befehl As command_struct = parse_text(command)
        If befehl.T <> -1 Then
            tools.select_by_number(befehl.T - 1)
        End If
        Me.F = befehl.F
        If Me.S <> befehl.S Then set_rpm(befehl.S)
        If befehl.cmd = kommando.Move Then
            ' The x, y and z values are relative step counts. Axes without a word are 0.
            Me.move_rel(befehl.x, befehl.y, befehl.z, befehl.F)
        End If
    End Sub

#End Region

#Region "NC-Code erzeugung"

    ''' <summary>
    ''' Splits a word at its first digit, space, sign, comma or point. Everything after that,
    ''' letters included, goes into the value part. For example, "AX12.5" gives "AX" and 12.5, "X=5"
    ''' gives "X=" and 5, and "NULL" gives "NULL" with the default value 0.
    ''' </summary>
    Function split_command_value(ByVal s As String) As command_value_struct
        Dim x As Byte = 0
        Dim aufteilung(1) As String
        aufteilung(0) = ""
        aufteilung(1) = ""
        For i = 0 To s.Length - 1
            Select Case s(i)
                Case "0"c To "9"c, " "c, "+"c, "-"c, ","c, "."c
                    x = 1
            End Select
            aufteilung(x) &= s(i)
        Next
        Dim result As command_value_struct
        result.command = aufteilung(0)
        result.valuestring = aufteilung(1)
        result.value = str2s(aufteilung(1), einheit.None, 0.0F)
        Return result
    End Function

    ''' <summary>
    ''' Turns one line of typed text into a command_struct. F and S start at their current values,
    ''' so words that are left out keep them, and T = −1 means no tool change. Words are separated
    ''' by spaces ("X10 Y-5 F200"). Later words for the same axis overwrite earlier ones. Some words
    ''' (X=, NULL, SERIE) act straight away instead of filling the result.
    ''' </summary>
    Function parse_text(ByVal text As String) As command_struct
        Dim result As New command_struct
        result.cmd = kommando.None
        result.T = -1
        result.F = F
        result.S = S

        text = string_bis(text, ";"c, False)
        If text = "" Then Return result

        Dim cc() As String
        cc = text.ToUpper.Split(New Char() {" "c})
        Dim werte As command_value_struct

        For Each c In cc
            werte = split_command_value(c)
            Select Case werte.command
                Case "X"
                    ' X, Y and Z are relative distances converted to steps. For example, X10 at 40
                    ' steps per unit moves 400 steps.
                    result.x = mm2steps(werte.value)
                    result.cmd = kommando.Move
                Case "Y"
                    result.y = mm2steps(werte.value)
                    result.cmd = kommando.Move
                Case "Z"
                    result.z = mm2steps(werte.value)
                    result.cmd = kommando.Move
                Case "H"
                    ' H always moves up and R always moves down, whatever sign is typed.
                    result.z = Math.Abs(mm2steps(werte.value))
                    result.cmd = kommando.Move
                Case "R"
                    result.z = -Math.Abs(mm2steps(werte.value))
                    result.cmd = kommando.Move
                Case "AX"
                    ' The A words take absolute targets: target in steps minus current position
                    ' gives the relative move.
                    result.x = mm2steps(werte.value) - pos.X
                    result.cmd = kommando.Move
                Case "AY"
                    result.y = mm2steps(werte.value) - pos.Y
                    result.cmd = kommando.Move
                Case "AZ"
                    result.z = mm2steps(werte.value) - pos.Z
                    result.cmd = kommando.Move
                Case "X="
                    ' Sets the position without moving the machine.
                    set_pos(axis.X, werte.value)
                Case "Y="
                    set_pos(axis.Y, werte.value)
                Case "Z="
                    set_pos(axis.Z, werte.value)
                Case "F"
                    ' Converted from the user's feed unit to the base unit through einheiten.
                    result.F = einheiten.to_base(werte.value, einheit.vorschub_cnc)
                Case "S"
                    result.S = werte.value
                Case "T"
                    result.T = werte.value
                Case "NULL"
                    alle_nullen()
                Case "XY"
                    ' Relative move back to X = 0, Y = 0 from the current position.
                    result.x = -pos.X
                    result.y = -pos.Y
                    result.cmd = kommando.Move
                Case "XYZ"
                    result.x = -pos.X
                    result.y = -pos.Y
                    result.z = -pos.Z
                    result.cmd = kommando.Move
                Case "FMAX"
                    result.F = controller.ramp_maxfeed
                Case "SERIE"
                    ' serie claims the programm mode itself on each pass, so the interpreter's
                    ' lock is released first.
                    controller_freigeben()
                    If openfiledialog(filter.ncdaten, "") Then
                        controller.serie(dlg_file_open.FileName)
                    End If
            End Select
        Next
        Return result

    End Function

    ''' <summary>
    ''' Absolute step targets are turned into relative moves by subtracting pos; z_abs and xy_abs
    ''' below leave the other axes at 0.
    ''' </summary>
    Sub move_abs(ByVal x As Integer, ByVal y As Integer, ByVal z As Integer, ByVal feed As Single)
        move_rel(x - pos.X, y - pos.Y, z - pos.Z, feed)
    End Sub

    Sub z_abs(ByVal z As Integer, ByVal feed As Single)
        move_rel(0, 0, z - pos.Z, feed)
    End Sub

    Sub xy_abs(ByVal x As Integer, ByVal y As Integer, ByVal feed As Single)
        move_rel(x - pos.X, y - pos.Y, 0, feed)
    End Sub

    ''' <summary>
    ''' Both overloads take distances instead of steps and convert them with mm2steps.
    ''' </summary>
    Sub move_rel_mm(ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal feed As Single)
        move_rel(mm2steps(x), mm2steps(y), mm2steps(z), feed)
    End Sub

    Sub move_rel_mm(ByVal p As punktstruktur, ByVal feed As Single)
        move_rel(mm2steps(p.x), mm2steps(p.y), mm2steps(p.z), feed)
    End Sub

    ''' <summary>
    ''' Runs one straight move of x, y and z steps with a full ramp, and blocks until the controller
    ''' has finished it. Zero-length moves return at once. The feed is limited by f_check, and the
    ''' ramp is cut to half the line so that acceleration and braking both fit.
    ''' </summary>
    Sub move_rel(ByVal x As Integer, ByVal y As Integer, ByVal z As Integer, ByVal feed As Single)
        Dim line_length As Integer = vektorlänge(x, y, z)
        If line_length = 0 Then Exit Sub
        Dim steps As New split_punkt(x, y, z)
        feed = f_check(feed, steps)
        Dim ramp_feed As Integer = feed2ramp_cnc(feed)
        ' For example, a 100-step line at ramp index 80 is cut to 50: 50 steps accelerating, 0
        ' moving, 50 braking. A 1000-step line keeps 80/840/80.
        If ramp_feed > floor(line_length / 2.0F) Then ramp_feed = floor(line_length / 2.0F)
        Dim p As Integer
        ' The rounding state is cleared once, so the three parts continue each other's rounding
        ' and add up to exactly x, y and z steps.
        reset_line_cruncher()
        p = ramp_feed
        ' −1 stands for "no program line" in the records.
        crunch_line(steps, p, cmdtype.accelerate, -1, feed)
        p = line_length - 2 * ramp_feed
        crunch_line(steps, p, cmdtype.move, -1, feed)
        p = ramp_feed
        crunch_line(steps, p, cmdtype.decelerate, -1, feed)
        run(False)
    End Sub

#End Region

#Region "Befehlseinheiten"

    ''' <summary>
    ''' True only when the last two-byte reply arrived in time and consists of exactly the bytes 20
    ''' and 16.
    ''' </summary>
    Function check_bootloader_response() As Boolean
        If timeout Then Return False
        If byte1 <> 20 Then Return False
        If byte2 <> 16 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Pulses DTR for 10 ms and then waits 500 ms, so the board restarts into its loader before the
    ''' first request. wait_data sends its command byte last, so each request here ends with byte
    ''' 32.
    ''' </summary>
    Function hardware_reset() As Boolean
        usb.DtrEnable = True
        schlafen(10)
        usb.DtrEnable = False
        schlafen(500)
        Me.send_byte(48)
        wait_data(CType(32, cmd), 2)
        Return check_bootloader_response()
    End Function

    ''' <summary>
    ''' Two queries with three-byte replies; the middle byte of each is one part. For example, 4 and
    ''' 4 give 4 + 0.4. Because of Single rounding this is not exactly 4.4, which is why upload
    ''' compares it with a 0.01 tolerance.
    ''' </summary>
    Function bootloader_version() As Single
        Me.send_byte(65) : Me.send_byte(129)
        Me.wait_data(CType(32, cmd), 3)
        Dim result As Single = Me.byte2
        Me.send_byte(65) : Me.send_byte(130)
        Me.wait_data(CType(32, cmd), 3)
        result += Me.byte2 * 0.1
        Return result
    End Function

    ''' <summary>
    ''' Sends byte 80 and then 32, and expects the same two-byte acknowledgement as the other
    ''' requests.
    ''' </summary>
    Function enter_prog_mode() As Boolean
        Me.send_byte(80)
        Me.wait_data(CType(32, cmd), 2)
        Return check_bootloader_response()
    End Function


    Function leave_prog_mode() As Boolean
        Me.send_byte(81)
        Me.wait_data(CType(32, cmd), 2)
        Return check_bootloader_response()
    End Function

    ''' <summary>
    ''' Joins reply bytes 1 to 3 as hexadecimal without padding, so a byte below 16 adds a single
    ''' digit. upload compares the result with a fixed text.
    ''' </summary>
    Function device_id() As String
        Me.send_byte(117)
        Me.wait_data(CType(32, cmd), 5)
        device_id = ""
        For i = 1 To 3
            device_id &= Hex(Me.receive_buffer(i))
        Next
    End Function

    ''' <summary>
    ''' The byte address is halved before it is sent, and two bytes of the halved value follow byte
    ''' 85. Page addresses are multiples of 128, so the halving is exact.
    ''' </summary>
    Function set_address(ByVal addresse As Integer) As Boolean
        Dim adresse32 As struct_i32.i32
        adresse32.cj = addresse / 2
        Me.send_byte(85)
        Me.send_byte(adresse32.b0)
        Me.send_byte(adresse32.b1)
        Me.wait_data(CType(32, cmd), 2)
        Return check_bootloader_response()
    End Function

    ''' <summary>
    ''' Reads a hex file into the firmware image and writes every page that has data to the board. A
    ''' failed page stops the upload after closing the file. The status line is updated every 10
    ''' pages and on the last one.
    ''' </summary>
    Sub send_hexfile(ByVal datei As String)
        Me.add_statusline("setup_upload")
        Dim hex As read_text = New read_text(datei, encoders.ASCII)
        Dim line As String
        hex.readline()
        Dim line_length As Integer
        Dim address As Integer
        While Not hex.eof
            line = hex.readline()
            ' Records with length 00, such as the end record, carry no data.
            If line.Substring(0, 3) = ":00" Then Continue While
            ' Keeps the 9 header characters (':', length, four address digits, type) plus two
            ' characters per data byte, and drops the checksum. For example, ":10060000" plus 32
            ' data characters gives 41 characters.
            line = line.Substring(0, 9 + Convert.ToInt32(line.Substring(1, 2), 16) * 2)
            ' Padding with 'F' lets the 16-byte copy below run on shorter records; missing bytes
            ' become 0xFF.
            line &= New String("F"c, 32)
            ' The first three of the four address digits, times 16, give the address rounded down
            ' to 16. For example, "0600" gives 96·16 = 1536.
            line_length = Convert.ToInt32(line.Substring(3, 3), 16) * 16
            line = line.Substring(9)
            For i = 0 To 15
                firmware(line_length + i) = CByte(Convert.ToInt32(line.Substring(i * 2, 2), 16))
            Next
        End While
        For z = 0 To 251
            address = z * 128
            ' Page z is written when any byte from 127 before its start to its last byte is
            ' non-zero. The lower bound is clamped to 0 for page 0. Pages 0..251 end at byte
            ' 32255, inside the 32257-byte image.
            For adr = limit2(address - 127, 0, Single.MaxValue) To address + 127
                If firmware(adr) <> 0 Then
                    If Not set_address(address) Then
                        Me.add_statusline("fehlgeschlagen")
                        hex.close()
                        Exit Sub
                    End If
                    If write_page(address) Then
                        ' One write per page is enough, so the scan stops after the first
                        ' successful write.
                        Exit For
                    Else
                        Me.add_statusline("fehlgeschlagen")
                        hex.close()
                        Exit Sub
                    End If
                End If
            Next
            If z Mod 10 = 0 OrElse z = 251 Then
                update_statusline("setup_upload_prozent", strlist(Format(CSng(z / 251) * 100, "00"), "", ""))
            End If
        Next
        hex.close()
    End Sub

    ''' <summary>
    ''' Sends the four bytes 100, 0, 128, 70, then the 128 image bytes starting at adresse, then
    ''' byte 32, and expects the usual acknowledgement.
    ''' </summary>
    Function write_page(ByVal adresse As Integer) As Boolean
        Me.send_byte(100) : Me.send_byte(00) : Me.send_byte(128) : Me.send_byte(70)
        Me.usb.Write(firmware, adresse, 128)
        Me.wait_data(CType(32, cmd), 2)
        Return check_bootloader_response()
    End Function

    ''' <summary>
    ''' Reflashes the controller. The order is fixed: close the link, load the postprocessor and
    ''' form settings, check the port, build the ramps (create_hex writes them), generate the hex
    ''' file, reset into the loader at 115200 baud, check version and device, send the file, leave
    ''' programming mode, and reconnect through init. Each failed step closes the port and stops.
    ''' </summary>
    Sub upload()
        shutdown("")
        mainwindow.ct_cncstatus.document = ""
        modul_einstellungen.steuerung = "Calleza"
        postprozessor_öffnen(New readfile(My.Resources.pp_Calleza), True)
        Application.DoEvents()
        Me.get_config()
        If mainwindow.lst_ports.Text = "" Then hinweisbox("setup_no_port", Nothing) : Exit Sub
        If Not check_port(mainwindow.lst_ports.Text) Then hinweisbox("cnc_port_not_found", strlist(mainwindow.lst_ports.Text, "", "")) : Exit Sub

        Me.port = mainwindow.lst_ports.Text

        ramp_create()

        Dim hexfile As String = create_hex()

        Me.port = mainwindow.lst_ports.Text
        If Not init_usb(port, 115200) Then Exit Sub
        Me.add_statusline("setup_bootloader_connect")
        Dim success As Boolean = hardware_reset()
        Me.add_statusline(bool2str(success, "erfolgreich", "fehlgeschlagen"))
        If Not success Then usb.Close() : Exit Sub

        Me.add_statusline("setup_bootloader_version")
        Dim version As Single
        version = Me.bootloader_version()

        ' A version of 4.4 reports the ok message and any other the nok message; the upload goes
        ' on either way.
        If Math.Abs(version - 4.4) < 0.01 Then
            Me.add_statusline("setup_bootloader_version_ok", strlist(CStr(version), "", ""))
        Else
            Me.add_statusline("setup_bootloader_version_nok", strlist(CStr(version), "", ""))
        End If

        Me.add_statusline("setup_progmode")
        success = Me.enter_prog_mode()
        Me.add_statusline(bool2str(success, "erfolgreich", "fehlgeschlagen"))
        If Not success Then usb.Close() : Exit Sub

        Me.add_statusline("setup_device")
        Dim device As String
        device = device_id()
        ' A different device identifier aborts the upload before anything is written.
        If device = "1E95F" Then
            Me.add_statusline("setup_device_ok", strlist(device, "", ""))
        Else
            Me.add_statusline("setup_device_nok", strlist(device, "", ""))
            usb.Close()
            Exit Sub
        End If

        Me.send_hexfile(hexfile)
        Me.add_statusline("setup_progmode_leave")
        success = leave_prog_mode()
        Me.add_statusline(bool2str(success, "erfolgreich", "fehlgeschlagen"))
        If Not success Then usb.Close() : Exit Sub
        usb.Close()
        schlafen(500)
        ' init reconnects at c_baudrate and runs Identify against the new firmware. If it does not
        ' get enabled again, the port is forgotten.
        init()

        If Not enabled Then
            port = ""
            hinweisbox("setup_fail", Nothing)
        Else
            If Not dialog_controller.Visible Then dialog_controller.Show()
        End If
    End Sub

    ''' <summary>
    ''' True when the name appears among the serial ports the system currently lists.
    ''' </summary>
    Function check_port(ByVal anschluss As String) As Boolean
        For Each portname As String In System.IO.Ports.SerialPort.GetPortNames
            If portname = anschluss Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Writes a temporary hex file: the embedded firmware without blank lines and without its end
    ''' record, then the configuration block, then both ramp tables, then a single end record.
    ''' Returns the file's path.
    ''' </summary>
    Function create_hex() As String
        Dim destinationfilename As String = System.IO.Path.GetTempFileName()

        Dim test As writetext = New writetext(destinationfilename, encoders.ASCII)

        Dim firmware As String = My.Resources.Firmware
        Dim fwlines As List(Of String) = split_lines(firmware)

        For i = 0 To fwlines.Count - 1
            If fwlines(i) <> "" AndAlso fwlines(i) <> ":00000001FF" Then
                test.writeline(fwlines(i))
            End If
        Next

        ' Eight 4-byte integers at offsets 0..28, in the order Identify reads them back at offsets
        ' 32..60 of its reply.
        i32_2_buffer(i32_create(mainwindow.ud_steps_rev_x.value), 0 + 0)
        i32_2_buffer(i32_create(mainwindow.ud_distance_rev_x.value), 0 + 4)
        i32_2_buffer(i32_create(mainwindow.ud_acceleration_distance.value), 0 + 8)
        i32_2_buffer(i32_create(mainwindow.ud_max_feed_x.value), 0 + 12)
        i32_2_buffer(i32_create(mainwindow.ud_max_feed_y.value), 0 + 16)
        i32_2_buffer(i32_create(mainwindow.ud_max_feed_z.value), 0 + 20)
        i32_2_buffer(i32_create(mainwindow.ud_min_feed.value), 0 + 24)
        i32_2_buffer(i32_create(mainwindow.ud_min_feed.value), 0 + 28)
        ' The configuration block is 32 bytes: hexbuffer 0..15 goes to address 1504 and hexbuffer
        ' 16..31 to address 1520.
        write_hex_line(0, configinfoaddress, test, True)
        write_hex_line(16, 1520, test, True)

        ramp_convert(ramp_cnc)
        Dim address As Integer = 1536
        Dim start_index As Integer = 0
        ' 960 records of 16 bytes are 15360 bytes, the whole hexbuffer. The program ramp fills
        ' 1536..16895 and the jog ramp 16896..32255, which ends exactly at the top of the firmware
        ' image.
        For i = 0 To 959
            write_hex_line(start_index, address, test)
            address += 16
            start_index += 16
        Next
        ramp_convert(ramp_manual)
        address = 16896
        start_index = 0
        For i = 0 To 959
            write_hex_line(start_index, address, test)
            address += 16
            start_index += 16
        Next


        test.writeline(":00000001FF")
        test.close()

        Return destinationfilename
    End Function

    ''' <summary>
    ''' Bytes in one ramp table, equal to c_ramp_memory: 7680 entries of 2 bytes.
    ''' </summary>
    Public Const hexbuffersize As Integer = 15360
    ''' <summary>
    ''' Firmware image, indexed by byte address. send_hexfile fills it and sends it page by page.
    ''' </summary>
    Public firmware(32768 - 512) As Byte
    ''' <summary>
    ''' Address of the 32-byte configuration block that Identify reads back.
    ''' </summary>
    Public Const configinfoaddress As Integer = 1504
    ''' <summary>
    ''' Staging bytes for the next hex records; ramp_convert and i32_2_buffer fill it.
    ''' </summary>
    Public hexbuffer(hexbuffersize) As Byte
    Public p_hexbuffer As Integer
    ''' <summary>
    ''' Converts one ramp from Hz to two timer bytes per entry. Slots past ramp_length stay 0
    ''' because the buffer is cleared first.
    ''' </summary>
    Sub ramp_convert(ByVal ramp As Single())
        Dim adresse32 As struct_i32.i32
        p_hexbuffer = 0
        For i = 0 To hexbuffersize - 1
            hexbuffer(i) = 0
        Next
        For i = 0 To ramp_length - 1
            ' 256·65536 minus 2,000,000/frequency; 2,000,000 equals c_takt_steptimer. For example,
            ' 1000 Hz gives 16777216 − 2000 = 16775216.
            adresse32.cj = 256 * 65536.0 - 2 * 1000 * 1000 / ramp(i)
            ' When this byte of the value is below 255, both stored bytes are set to 0.
            If adresse32.b2 < c_size_befehlsspeicher Then
                adresse32.b1 = 0
                adresse32.b0 = 0
            End If
            hexbuffer(p_hexbuffer) = adresse32.b1
            hexbuffer(p_hexbuffer + 1) = adresse32.b0
            p_hexbuffer += 2
        Next
    End Sub

    ''' <summary>
    ''' Writes the four bytes of an i32 into hexbuffer at address, in the field order that
    ''' buffer_i32 reads back.
    ''' </summary>
    Sub i32_2_buffer(ByVal Value As struct_i32.i32, ByVal address As Integer)
        hexbuffer(address + 0) = Value.b0
        hexbuffer(address + 1) = Value.b1
        hexbuffer(address + 2) = Value.b2
        hexbuffer(address + 3) = Value.b3
    End Sub

    ''' <summary>
    ''' Emits one Intel HEX data record: ':' , length 10, four address digits, type 00, the 16 bytes
    ''' from startindex, and the checksum.
    ''' </summary>
    Sub write_hex_line(ByVal startindex As Integer, ByVal address As Integer, ByVal t As writetext, Optional ByVal debugging As Boolean = False)
        Const anzahl As Integer = 16
        Dim s As Integer = 0
        Dim w As String = ":" & Hex(16) & Hex(address).ToString.PadLeft(4, "0"c) & "00"
        For i = 0 To anzahl - 1
            w &= Hex(hexbuffer(startindex + i)).PadLeft(2, "0"c)
        Next
        ' Sums the 20 bytes after ':' (length, two address bytes, type, 16 data bytes).
        For b = 0 To 19
            s += Convert.ToInt32(w.Substring(1 + b * 2, 2), 16)
        Next
        Dim checksum As Byte = s Mod 256
        ' Two's complement of the low byte. For example, a sum of 0x1234 has low byte 0x34 = 52,
        ' and the checksum is 256 − 52 = 204 = CC; a low byte of 0 stays 0.
        If checksum <> 0 Then checksum = 256 - checksum
        w &= Hex(checksum).PadLeft(2, "0"c)
        t.writeline(w)
    End Sub
#End Region

#Region "Tastatur"

    ''' <summary>
    ''' Polls the keys every 25 ms once init has started it.
    ''' </summary>
    Public WithEvents t_keyboard As New Timer
    ''' <summary>
    ''' etaste index of the key that started the jog in progress.
    ''' </summary>
    Dim aktive_taste As Integer = 0

    ''' <summary>
    ''' Set by prog_stop. cnc_thread pauses the controller when it sees it, and run clears it
    ''' afterwards.
    ''' </summary>
    Public prog_anhalten As Boolean = False
    ''' <summary>
    ''' run waits on this flag; cnc_thread clears it on every exit path.
    ''' </summary>
    Public prog_running As Boolean = False
    Public count_zeilen As Boolean = False
    ''' <summary>
    ''' Step records waiting to be sent. crunch_line appends them, cnc_thread consumes them by
    ''' index, and run empties the list when done.
    ''' </summary>
    Public cnc_buffer As New List(Of cnc_buffer_class)
    ''' <summary>
    ''' Keeps the do_manual_motion loop running; the key timer clears it when the key is released.
    ''' </summary>
    Public manual_motion As Boolean = False
    ''' <summary>
    ''' Jog direction and speed. Input sources write them and the motion loop reads them, both under
    ''' dirspeedlock.
    ''' </summary>
    Private manual_vektor As New split_punkt
    Private manual_speed As Single
    Private dirchange As Boolean
    Private dirspeedlock As New Object
    ''' <summary>
    ''' Add values sent with the previous motion_update. The step count returned by the next update
    ''' was made with these values.
    ''' </summary>
    Public lastaddierwerte(2) As Integer
    Public lastvektor As New split_punkt
    ''' <summary>
    ''' Running sum of reported steps times add values per axis; each full 256 counts as one machine
    ''' step.
    ''' </summary>
    Public gesamtaddition As New split_punkt
    Private cmode As controllermodes = controllermodes.frei
    Private modelock As New Object
    ''' <summary>
    ''' Limit switch mode 0, 1 or 2. It selects which switch bits the two mask functions add, and is
    ''' kept in the settings file.
    ''' </summary>
    Public endschalterstatus As Integer
    Public Gamepad As c_Gamepad
    ''' <summary>
    ''' refresh_portlist sets it when the saved port is present; shutdown and a failed
    ''' identification clear it.
    ''' </summary>
    Public enabled As Boolean = False
    ''' <summary>
    ''' Current feed and spindle speed; commands and files start from these values.
    ''' </summary>
    Public F As Double = 10
    Public S As Double = 24000

    ''' <summary>
    ''' Reads every bound key once and discards the result.
    ''' </summary>
    Sub keyboard_flush()
        For Each Taste As etaste In [Enum].GetValues(GetType(etaste))
            tastatur.GetAsyncKeyState(tasten(Taste))
        Next
    End Sub

    Enum etaste As Byte
        oben = 0
        rechts_oben = 1
        rechts = 2
        rechts_unten = 3
        unten = 4
        links_unten = 5
        links = 6
        links_oben = 7
        hoch = 8
        runter = 9
        Geschwindigkeit2 = 10
        Geschwindigkeit3 = 11
        Hotkey = 12
    End Enum

    ''' <summary>
    ''' Polls the keyboard every tick. The hotkey opens the controller dialog. While a keyboard jog
    ''' runs, it stops the jog on release or passes on new speed keys. When idle it starts a jog for
    ''' the first pressed direction key. The timer is disabled during the tick so that a blocking
    ''' jog does not re-enter it.
    ''' </summary>
    Private Sub t_keyboard_Tick(sender As Object, e As EventArgs) Handles t_keyboard.Tick

        If tastatur.GetAsyncKeyState(tasten(etaste.Hotkey)) Then

            If Not dialog_controller.Visible Then dialog_controller.Show(mainwindow)
            dialog_controller.tastaturstatus(True)
        End If
        t_keyboard.Enabled = False
        If controller_modus(controllermodes.tastatur) Then
            ' Keys are looked up by the index of the key that started the jog, so only releasing
            ' that key ends it.
            If tastatur.GetAsyncKeyState(tasten(aktive_taste)) = 0 Then
                controller.manual_motion = False
            Else
                set_manual_dir_speed(manuell_vektoren(aktive_taste), get_keyboard_speed(manuell_vektoren(aktive_taste)))
            End If
        End If

        If controller_frei() AndAlso dialog_controller.tastatur_aktiv Then
            ' Only the ten direction keys start a jog; the speed keys and the hotkey do not.
            For Taste As etaste = etaste.oben To etaste.runter
                If tastatur.GetAsyncKeyState(tasten(Taste)) <> 0 AndAlso controller_lock(controllermodes.tastatur) Then
                    aktive_taste = Taste
                    t_keyboard.Enabled = True
                    ' Blocks until the key is released, and only then is the lock given back.
                    do_manual_motion(manuell_vektoren(aktive_taste), get_keyboard_speed(manuell_vektoren(aktive_taste)))
                    controller_freigeben()
                    Exit Sub
                End If
            Next
        End If
        t_keyboard.Enabled = True
    End Sub

    ''' <summary>
    ''' Ctrl is checked after Shift, so holding both gives level 3. The keys come from tasten slots
    ''' 10 and 11.
    ''' </summary>
    Function get_keyboard_speed(ByVal tastenvektor As split_punkt) As Single
        Dim geschwindigkeitsstufe As Byte = 0
        If tastatur.GetAsyncKeyState(tasten(etaste.Geschwindigkeit2)) Then geschwindigkeitsstufe = 1
        If tastatur.GetAsyncKeyState(tasten(etaste.Geschwindigkeit3)) Then geschwindigkeitsstufe = 2
        Return get_vektorspeed(tastenvektor, geschwindigkeitsstufe)
    End Function

    ''' <summary>
    ''' Level 0 returns the minimum jog feed whatever the direction. Higher levels scale each axis'
    ''' fmax by its percentage and by the speed percentage from the form, and return the length of
    ''' the result. For example, a diagonal with fmax 1000 on X and Y at 50 % gives (500, 500, 0), a
    ''' length of about 707.
    ''' </summary>
    Function get_vektorspeed(ByVal vektor As split_punkt, ByVal geschwindigkeitsstufe As Byte) As Single
        Dim f_prozent As Single = 1.0F
        Select Case geschwindigkeitsstufe
            Case 0 : Return f_min_manual
            Case 1 : f_prozent = mainwindow.ud_speed_2.value / 100.0F
            Case 2 : f_prozent = mainwindow.ud_speed_3.value / 100.0F
        End Select
        Dim speedvektor As New split_punkt
        For Each a As axis In [Enum].GetValues(GetType(axis))
            speedvektor.dp(a) = vektor.dp(a) / 100 * fmax(a) * f_prozent
        Next
        Return vektorlänge(speedvektor.p)
    End Function

#End Region

#Region "Einlesen und Interpretieren"

    ''' <summary>
    ''' Runs cnc_buffer to the end and blocks the caller while it does. cnc_thread runs at highest
    ''' priority while this thread pumps window events every 20 ms, so a stop request can reach
    ''' prog_anhalten. The program limit switch mask is configured first, and afterwards the buffer
    ''' and the pause flag are reset and any limit switch error is shown.
    ''' </summary>
    Sub run(ByVal count As Boolean)
        scr.suppress_paint = True
        count_zeilen = count
        prog_running = True
        config(endschaltermaske_cnc())
        Dim cncthread As New System.Threading.Thread(AddressOf cnc_thread)
        cncthread.Priority = System.Threading.ThreadPriority.Highest
        cncthread.Start()
        While prog_running
            System.Threading.Thread.Sleep(20)
            Application.DoEvents()
        End While
        cnc_buffer.Clear()
        prog_anhalten = False
        check_endstatus(False)
        count_zeilen = False
        scr.suppress_paint = False
    End Sub

    ''' <summary>
    ''' Adds one record's step delta to pos and takes over its feed for display.
    ''' </summary>
    Sub add_to_display(ByVal command As Integer)
        For Each a As axis In [Enum].GetValues(GetType(axis))
            pos.dp(a) += cnc_buffer(command).delta.dp(a)
        Next
        F = cnc_buffer(command).feed
    End Sub

    ''' <summary>
    ''' Feeds cnc_buffer to the controller. Fill phase: while records remain, read the state, stop
    ''' on error, pause on request, and send as many 6-byte records as the controller has free
    ''' slots. Drain phase: poll until the controller stops moving. At the end pos is advanced by
    ''' the finished records, with a pause crediting the interrupted record in part.
    ''' </summary>
    Sub cnc_thread()
        Dim bufferlength As Integer
        ' Room for a full controller buffer: 255 records of 6 bytes, plus one slot.
        Dim cncbufferout(c_size_befehlsspeicher * c_command_length) As Byte

        bufferlength = 0

        Dim finishedcommand As Integer = 0
        Dim getstate As Boolean
        Dim status As controllerstate_struct

        Dim start As Boolean = False
        getstate = True
        Do Until bufferlength >= cnc_buffer.Count
            status = get_controller_state()
            If status.fehler Then
                prog_running = False
                Exit Sub
            End If
            If prog_anhalten Then
                Me.send_command(cmd.Prog_pause)
                start = True
                Exit Do
            End If

            If status.progbuffer_free > 0 Then
                ' Records already done = records sent − records still queued (255 − free) − 2. For
                ' example, 300 sent with 200 free gives 300 − 55 − 2 = 243, so records up to 243
                ' are added to pos. The 2 keeps the last two records unaccounted for.
                displayupdate(finishedcommand, bufferlength - (c_size_befehlsspeicher - status.progbuffer_free) - 2)
                Dim index As Integer = 0 'Anzahl hinzugefügter Einträge in Buffer
                Do While status.progbuffer_free > 0 AndAlso bufferlength < cnc_buffer.Count
                    ' Byte 0 is 4, the value of cmd.Prog_data.
                    cncbufferout(index * 6 + 0) = 4 + 0
                    ' Direction bits use bits 0..2 (at most 7), and accel_decel·8 puts the ramp
                    ' kind in bits 3..4.
                    cncbufferout(index * 6 + 1) = cnc_buffer(bufferlength).dir + cnc_buffer(bufferlength).accel_decel * 8
                    ' At most 63 steps per record, so length·4 is at most 252 and fits the byte.
                    cncbufferout(index * 6 + 2) = cnc_buffer(bufferlength).length << 2
                    For i = 0 To 2
                        cncbufferout(index * 6 + 3 + i) = cnc_buffer(bufferlength).add(i)
                    Next
                    bufferlength += 1
                    index += 1
                    status.progbuffer_free -= 1
                Loop
                ' Records collected in this pass go out in one write.
                send_data(cncbufferout, index * 6)
            End If
            If was_true(getstate) Then Me.send_command(cmd.Prog_start)
        Loop

        status = get_controller_state()
        Do While status.cnc_move
            Dim aktueller_status As controllerstate_struct = get_controller_state()
            If aktueller_status.fehler Then
                prog_running = False
                Exit Sub
            End If
            If prog_anhalten AndAlso Not start Then
                Me.send_command(cmd.Prog_pause)
                start = True
            End If
            ' Same bookkeeping as in the fill phase while the controller works down its buffer.
            displayupdate(finishedcommand, bufferlength - (c_size_befehlsspeicher - aktueller_status.progbuffer_free) - 2)
            status = get_controller_state()
        Loop

        If prog_anhalten Then
            Dim reststeps As Integer = get_kommandorest()
            For Each a As axis In [Enum].GetValues(GetType(axis))
                ' The interrupted record is credited in proportion to the steps it did. For
                ' example, length 40, delta X 20 and 10 steps left give 20·30/40 = 15.
                pos.dp(a) += cnc_buffer(finishedcommand).delta(a) * (cnc_buffer(finishedcommand).length - reststeps) / cnc_buffer(finishedcommand).length
            Next
        Else
            displayupdate(finishedcommand, cnc_buffer.Count - 1)
        End If

        prog_running = False
    End Sub


    ''' <summary>
    ''' Credits records finishedcommand..endcommand to pos and moves the caller's counter past them,
    ''' since it is passed ByRef. An endcommand below the start, which happens early in a run,
    ''' credits nothing.
    ''' </summary>
    Sub displayupdate(ByRef finishedcommand As Integer, ByVal endcommand As Integer)
        For i = finishedcommand To endcommand
            add_to_display(finishedcommand)
            finishedcommand += 1
            If count_zeilen Then
                ' With count_zeilen set, the highlighted line follows the records as they finish.
                aktuelle_programmzeile = cnc_buffer(i).zeilennummer
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the last main jog axis by one step: the Singlestep command, then one byte of step bit
    ''' plus direction bit, and pos moves by ±1.
    ''' </summary>
    Sub singlestep(ByVal dir As dir)
        send_command(cmd.Singlestep)
        If dir = dir.forward Then
            send_byte(stepbits(last_hauptachse) + dirbits_for(last_hauptachse))
            pos.dp(last_hauptachse) += 1
        Else
            send_byte(stepbits(last_hauptachse) + dirbits_back(last_hauptachse))
            pos.dp(last_hauptachse) -= 1
        End If
    End Sub

    ''' <summary>
    ''' Stores a new direction and speed and flags a direction change when any component differs.
    ''' </summary>
    Sub set_manual_dir_speed(ByVal vektor As split_punkt, ByVal speed As Single)
        SyncLock dirspeedlock
            If vektor.X <> manual_vektor.X OrElse vektor.Y <> manual_vektor.Y OrElse vektor.Z <> manual_vektor.Z Then
                dirchange = True
            End If
            manual_vektor = vektor
            manual_speed = speed
        End SyncLock
    End Sub

    ''' <summary>
    ''' One jog from start to stop. The step accumulator is cleared, the controller's jog state is
    ''' reset, and speed starts at 0 before the controller is unlocked. The loop refreshes the speed
    ''' every 10 ms until manual_motion drops, then ramps to 0 and waits until the controller
    ''' reports no more jog motion or an error.
    ''' </summary>
    Sub do_manual_motion(ByVal dir As split_punkt, ByVal speed As Single)
        manual_motion = True
        gesamtaddition.p = punkt_create(0.0F)
        set_manual_dir_speed(dir, speed)
        send_command(cmd.Manual_Motion_reset)
        motion_update(0)
        unlock(False, True)
        motion_update(feed2ramp_manual(manual_speed))
        While manual_motion
            ' Records the current direction so singlestep and antastabstand use the latest jog.
            save_hauptachse_und_richtungsvektor()
            motion_update(feed2ramp_manual(manual_speed))
            schlafen(10)
            ' Mono fires no timer tick inside its own handler, so the key release is looked at here.
            If controller_modus(controllermodes.tastatur) Then t_keyboard_Tick(t_keyboard, Nothing)
        End While
        motion_update(0)
        Do While get_controller_state().manual_move
            If get_controller_state().fehler Then Exit Do
            schlafen(10)
        Loop
        ' This update after standstill collects the steps made while braking, so pos ends correct.
        motion_update(0)
        ' In limit switch mode 2 a triggered switch is shown after the jog.
        If endschalterstatus = 2 Then
            If get_controller_state().endschalter Then
                hinweisbox("hw_endschalter", Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Remembers, per axis, the sign of every non-zero jog component, and the axis with the largest
    ''' share. Axes at 0 keep their previous sign.
    ''' </summary>
    Sub save_hauptachse_und_richtungsvektor()
        Dim maxwert As Single
        SyncLock dirspeedlock
            maxwert = 0
            For Each a As axis In [Enum].GetValues(GetType(axis))
                If abs(CSng(manual_vektor.dp(a))) > 0 Then
                    last_richtungsvektor.dp(a) = manual_vektor.dp(a)
                End If
                If iflarger(abs(CSng(manual_vektor.dp(a))), maxwert) Then
                    last_hauptachse = a
                End If
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sends the jog state and books the steps the controller made since the previous update. The
    ''' order is: Motion_Update, the add values for Z, Y, X, the speed as two bytes, and the
    ''' direction byte. wait_data then sends the limit mask as its command byte and reads back a
    ''' 2-byte step count.
    ''' </summary>
    Sub motion_update(ByVal speed As Integer)
        Dim addierwerte() As Integer
        Dim geschwindigkeit As struct_i32.i32
        Dim schritte As Integer
        Dim vorher, nachher As Double
        SyncLock dirspeedlock
            addierwerte = New Integer(2) {}
            send_command(cmd.Motion_Update)
            For d = 2 To 0 Step -1
                addierwerte(d) = controller_addierwert(manual_vektor.dp(d), vektorlänge(manual_vektor.p))
                send_byte(addierwerte(d))
            Next
            ' Ramp index times 8. For example, index 100 is sent as 800.
            geschwindigkeit.cj = speed * 2 * 4
            send_byte(geschwindigkeit.b1)
            send_byte(geschwindigkeit.b0)
            send_byte(dirbyte(manual_vektor))
            wait_data(CType(endschaltermaske_manuell(manual_vektor), cmd), 2)
            ' The count arrives low byte first; for example, bytes 44 and 1 mean 300 steps.
            schritte = byte1 + byte2 * 256
            For e As Integer = 0 To 2
                vorher = floor(CSng(gesamtaddition.dp(e) / 256))
                ' The reported steps were made with the previous add values and direction, so
                ' those are used here. For example, add value 32 and 40 steps move the accumulator
                ' by 1280, which is 5 whole steps; they are applied with the sign of the previous
                ' direction.
                gesamtaddition.dp(e) += schritte * lastaddierwerte(e)
                nachher = floor(CSng(gesamtaddition.dp(e) / 256))
                pos.dp(e) += (nachher - vorher) * sign(CSng(lastvektor.dp(e)))
            Next
            lastaddierwerte = addierwerte
            lastvektor = manual_vektor
            dirchange = False
        End SyncLock
    End Sub

#End Region

#Region "Handsteuerung"

#Region "Geschwindigkeitsrampe"

    ''' <summary>
    ''' Three per-axis values in a Double array. The default property lets callers write pos(axis).
    ''' p reads and writes them as a punktstruktur, and p_mm converts them through mm2steps and
    ''' steps2mm.
    ''' </summary>
    Class split_punkt

        Public werte() As Double = New Double(2) {}

        Public Default Property dp(ByVal achse As axis) As Double
            Get
                Return werte(achse)
            End Get
            Set(ByVal value As Double)
                werte(achse) = value
            End Set
        End Property

        Public Property p As punktstruktur
            Get
                Return punkt_create(werte(0), werte(1), werte(2), 0)
            End Get
            Set(ByVal value As punktstruktur)
                Me.werte(0) = value.x
                Me.werte(1) = value.y
                Me.werte(2) = value.z
            End Set
        End Property

        Public Property p_mm As punktstruktur
            Get
                ' steps2mm takes an Integer, so each value is rounded to a whole step first.
                Return punkt_create(controller.steps2mm(werte(0)), controller.steps2mm(werte(1)), controller.steps2mm(werte(2)), 0)
            End Get
            Set(ByVal value As punktstruktur)
                Me.werte(0) = controller.mm2steps(value.x)
                Me.werte(1) = controller.mm2steps(value.y)
                Me.werte(2) = controller.mm2steps(value.z)
            End Set
        End Property

        Public Property X As Double
            Get
                Return werte(0)
            End Get
            Set(value As Double)
                werte(0) = value
            End Set
        End Property

        Public Property Y As Double
            Get
                Return werte(1)
            End Get
            Set(value As Double)
                werte(1) = value
            End Set
        End Property

        Public Property Z As Double
            Get
                Return werte(2)
            End Get
            Set(value As Double)
                werte(2) = value
            End Set
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            werte(0) = x
            werte(1) = y
            werte(2) = z
        End Sub

        ''' <summary>
        ''' New object with the same three values, so changing the copy leaves the original alone.
        ''' </summary>
        Public Function copy() As split_punkt
            Return New split_punkt(X, Y, Z)
        End Function

    End Class

    ''' <summary>
    ''' One controller step record: direction bits, cmdtype, up to 63 steps, per-axis add values. It
    ''' also holds the step delta to add to pos and the source line and feed for display.
    ''' </summary>
    Class cnc_buffer_class
        Public dir As Byte
        Public accel_decel As Byte
        Public length As Integer
        Public add(2) As Byte
        Public delta As split_punkt
        Public zeilennummer As Integer
        Public feed As Single
    End Class

    ''' <summary>
    ''' One straight program segment. pos is the target in mm and delta the steps from the previous
    ''' entry. steps is their vector length; fahre_segment uses it up, and start_prog restores it
    ''' from steps_save. halt marks an M0/M1 pause, hz holds the per-axis step frequency, and
    ''' bremsen marks the end of a braking segment.
    ''' </summary>
    Class c_nc_data
        Public zeilennummer As Integer
        Public pos As New split_punkt
        Public delta As New split_punkt
        Public steps As Integer
        Public steps_save As Integer
        Public halt As Boolean
        Public F As Single
        Public S As Single
        Public hz As New split_punkt
        Public bremsen As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal f As Single, ByVal s As Single, ByVal zeile As Integer)
            pos.p = punkt_create(x, y, z, 0)
            Me.F = f
            Me.S = s
            zeilennummer = zeile
        End Sub
    End Class

    ''' <summary>
    ''' Bit positions in the Get_Error reply byte.
    ''' </summary>
    Public Enum errorbits As Byte
        reset = 0
        timeout = 1
        enable = 2
        invalid_cmd = 3
        endschalter = 4
    End Enum

    ''' <summary>
    ''' Bit masks of the limit inputs, in the same bit positions as Eingangspins. Alle is 127, bits
    ''' 0..6.
    ''' </summary>
    Public Enum Endschalter As Byte
        X1 = 1 << 0
        Y1 = 1 << 2
        Z1 = 1 << 4
        X2 = 1 << 1
        Y2 = 1 << 3
        Z2 = 1 << 5
        Sensor = 1 << 6
        Alle = (2 ^ 7) - 1
    End Enum

    ''' <summary>
    ''' Bit positions of the inputs in the limit status byte; get_schalterstatus tests them.
    ''' </summary>
    Public Enum Eingangspins As Byte
        X1 = 0
        X2 = 1
        Y1 = 2
        Y2 = 3
        Z1 = 4
        Z2 = 5
        Sensor = 6
        Fehler = 7
    End Enum

    ''' <summary>
    ''' Third index of ramp_jump_allowance and ramp_jump_factors.
    ''' </summary>
    Public Enum abstand As Byte
        nah = 0
        fern = 1
    End Enum

    ''' <summary>
    ''' A snapshot only: another thread may claim the controller right after. Use controller_lock to
    ''' claim it.
    ''' </summary>
    Function controller_frei() As Boolean
        SyncLock Me.modelock
            If Me.cmode = controllermodes.frei Then Return True
        End SyncLock
        Return False
    End Function


    ''' <summary>
    ''' Test-and-set under modelock. Every True must be followed by controller_freigeben, or every
    ''' later lock attempt fails.
    ''' </summary>
    Function controller_lock(ByVal modus As controllermodes) As Boolean
        SyncLock Me.modelock
            If Me.cmode = controllermodes.frei Then
                Me.cmode = modus
                Return True
            Else
                Return False
            End If
        End SyncLock
    End Function

    Function controller_modus(ByVal modus As controllermodes) As Boolean
        SyncLock Me.modelock
            If Me.cmode = modus Then Return True
        End SyncLock
        Return False
    End Function

    ''' <summary>
    ''' Frees the controller whoever holds it.
    ''' </summary>
    Sub controller_freigeben()
        SyncLock Me.modelock
            Me.cmode = controllermodes.frei
        End SyncLock
    End Sub

    ''' <summary>
    ''' Adds a new translated line to the status box; update_statusline below overwrites its last
    ''' line instead, which is how the upload percentage is updated in place.
    ''' </summary>
    Sub add_statusline(ByVal s As String, Optional ByVal parameter As List(Of String) = Nothing)
        mainwindow.ct_cncstatus.addline(sprache.translate(s, parameter, True, True))
    End Sub

    Sub update_statusline(ByVal s As String, Optional ByVal parameter As List(Of String) = Nothing)
        mainwindow.ct_cncstatus.update_lastline(sprache.translate(s, parameter, True, True))
    End Sub

    ''' <summary>
    ''' Refills the port list with the system's serial ports and marks the saved port and enables
    ''' the controller when that port exists. It adds a placeholder when there are none, and always
    ''' a final refresh item.
    ''' </summary>
    Sub refresh_portlist()
        With mainwindow.lst_ports
            .clear()

            For Each portname As String In System.IO.Ports.SerialPort.GetPortNames
                .add(portname, 0, "")
                If portname = Me.port Then
                    mainwindow.lst_ports.Text = Me.port
                    Me.enabled = True
                End If
            Next
            If System.IO.Ports.SerialPort.GetPortNames.Length = 0 Then .add(sprache.translate("no_port", Nothing, True, True), 0, "")
            .add(sprache.translate("portlist_refresh", Nothing, True, True), 0, "")
        End With
    End Sub

    ''' <summary>
    ''' Connects to the saved port at c_baudrate, resets the controller and checks its
    ''' identification. On a match it applies the direction bits and a full 255 mask, unlocks
    ''' (ignoring the reset it just caused), builds the ramps from the identified settings, and
    ''' starts the key timer (25 ms), the command timer and the status timer (100 ms each).
    ''' Otherwise it reports firmware that does not match and closes the port.
    ''' </summary>
    Sub init()
        refresh_portlist()
        Dim version As String
        If Not Me.enabled Then
            If Me.port = "" Then
                add_statusline("cnc_disabled")
            Else
                add_statusline("cnc_port_not_found", strlist(port, "", ""))
            End If
            Exit Sub
        End If

        If Not init_usb(port, c_baudrate) Then
            Exit Sub
        End If

        Reset()

        version = Identify()

        If version.Contains("Calleza Control") Then
            config_dirbits()
            config(c_size_befehlsspeicher)
            unlock(True, True)
            ramp_create()
            t_keyboard.Interval = 25
            t_keyboard.Start()
            t_command.Interval = 100
            t_command.Start()
            t_status.Interval = 100
            t_status.Start()
            add_statusline("cnc_init_success", strlist(version.Replace("Calleza Control ", ""), "", ""))
            If mainwindow.chk_gamepad.checked Then
                controller.Gamepad = New c_Gamepad
            End If
            mainwindow.mnu_controller.Enabled = True
            set_high_priority()
            set_rpm(Me.S)
        Else
            Me.add_statusline("cnc_firmware_wrong")
            enabled = False
            usb.Close()
        End If

    End Sub

    ''' <summary>
    ''' A process priority that cannot be raised only produces a status line.
    ''' </summary>
    Sub set_high_priority()

        Try
            Dim p As Process
            p = Process.GetCurrentProcess
            p.PriorityClass = ProcessPriorityClass.High
        Catch ex As Exception
            Me.add_statusline("cnc_priority_low")
        End Try

    End Sub

    ''' <summary>
    ''' Leaves the controller 100 ms before the next command.
    ''' </summary>
    Sub Reset()
        send_command(cmd.Reset)
        System.Threading.Thread.Sleep(100)
    End Sub

    Function fahre_segment(ByVal startzeile As Integer) As Integer
        Dim ende As Integer = startzeile
        Dim gesamtlänge As Integer = nc_data(ende).steps
        While Not nc_data(ende).bremsen
            ende += 1
            gesamtlänge += nc_data(ende).steps
        End While
        ' The ramp comes from the first line's feed, cut to half the segment so acceleration and
        ' braking fit.
        Dim ramp_len As Integer = limit2(feed2ramp_cnc(nc_data(startzeile).F), 0, floor(gesamtlänge / 2))
        'Vorschub-Rampe
        Dim rest_accel, rest_move As Integer
        rest_accel = ramp_len
        rest_move = gesamtlänge - 2 * ramp_len
        Dim aktuellerbefehl As Integer = startzeile

        While rest_accel > 0
            Me.reset_line_cruncher()
            If nc_data(aktuellerbefehl).steps <= rest_accel Then
                crunch_line(aktuellerbefehl, nc_data(aktuellerbefehl).steps, cmdtype.accelerate)
                rest_accel -= nc_data(aktuellerbefehl).steps
                aktuellerbefehl += 1
            Else
                crunch_line(aktuellerbefehl, rest_accel, cmdtype.accelerate)
                ' A line only partly used keeps its remaining steps, so the next phase continues
                ' inside it.
                nc_data(aktuellerbefehl).steps -= rest_accel
                rest_accel = 0
            End If
        End While

        While rest_move > 0
            ' Rounding is reset only when a line is started from the beginning. A line continued
            ' from the previous phase keeps its rounding state and ends exactly on its target.
            If nc_data(aktuellerbefehl).steps = nc_data(aktuellerbefehl).steps_save Then Me.reset_line_cruncher()
            If nc_data(aktuellerbefehl).steps <= rest_move Then
                crunch_line(aktuellerbefehl, nc_data(aktuellerbefehl).steps, cmdtype.move)
                rest_move -= nc_data(aktuellerbefehl).steps
                aktuellerbefehl += 1
            Else
                crunch_line(aktuellerbefehl, rest_move, cmdtype.move)
                nc_data(aktuellerbefehl).steps -= rest_move
                rest_move = 0
            End If
        End While

        While aktuellerbefehl <= ende
            If nc_data(aktuellerbefehl).steps = nc_data(aktuellerbefehl).steps_save Then Me.reset_line_cruncher()
            crunch_line(aktuellerbefehl, nc_data(aktuellerbefehl).steps, cmdtype.decelerate)
            aktuellerbefehl += 1
        End While

        Return ende + 1
    End Function

#End Region

    ''' <summary>
    ''' Takes feed and spindle speed from the current tool, but only while the port is open.
    ''' </summary>
    Sub toolupdate()
        If Not usb.IsOpen Then Exit Sub
        Me.F = tools.g(te.lvorschub, -1)
        Me.set_rpm(tools.g(te.drehzahl, -1))
    End Sub

    Friend WithEvents t_status As New Timer
    ''' <summary>
    ''' Polls the controller every 100 ms while nobody else owns it, so errors that shut the link
    ''' down are noticed when idle. Timeout errors are ignored here.
    ''' </summary>
    Private Sub t_status_tick(sender As Object, e As EventArgs) Handles t_status.Tick
        t_status.Enabled = False
        If controller_lock(controllermodes.statuscheck) Then
            get_controller_state(True)
            controller_freigeben()
        End If
        t_status.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the progress of crunch_line, so the next call starts a new line.
    ''' </summary>
    Sub reset_line_cruncher()
        crunch_stepsdone = 0
        For Each a As axis In [Enum].GetValues(GetType(axis))
            crunch_done.dp(a) = 0
        Next
    End Sub

    ''' <summary>
    ''' Queues part of an nc_data entry, with its delta, line number and feed.
    ''' </summary>
    Sub crunch_line(ByVal aktuellerbefehl As Integer, ByVal stepstogo As Long, ByVal accel_decel As cmdtype)
        Call crunch_line(nc_data(aktuellerbefehl).delta, stepstogo, accel_decel, nc_data(aktuellerbefehl).zeilennummer, nc_data(aktuellerbefehl).F)
    End Sub

    ''' <summary>
    ''' Per-axis steps of the record being built, and steps already queued for the current line.
    ''' </summary>
    Public crunch_delta, crunch_done As New split_punkt
    Public crunch_stepsdone As Long

    ''' <summary>
    ''' Splits stepstogo into records of at most 63 steps along the direction given by steps. Each
    ''' axis gets round(axis total · steps done / line length − already queued), so rounding errors
    ''' do not add up across records. For example, X 100 and Y 30 over length 104 give 61 and 18 for
    ''' the first 63 steps and 39 and 12 for the remaining 41.
    ''' </summary>
    Sub crunch_line(ByVal steps As split_punkt, ByVal stepstogo As Long, ByVal accel_decel As cmdtype, ByVal zeilennummer As Integer, ByVal feed As Single)
        Dim delta_backup As Integer = vektorlänge(steps.p)
        Dim stepsnow As Integer

        Do While stepstogo > 0
            stepsnow = stepstogo
            If stepstogo > c_befehl_maxsteps Then
                stepsnow = c_befehl_maxsteps
            End If
            crunch_stepsdone += stepsnow
            For Each a As axis In [Enum].GetValues(GetType(axis))
                crunch_delta.dp(a) = round(steps.dp(a) * crunch_stepsdone / delta_backup - crunch_done.dp(a))
                crunch_done.dp(a) += crunch_delta.dp(a)
            Next
            Dim cmd As New cnc_buffer_class
            With cmd
                .delta = New split_punkt(crunch_delta.X, crunch_delta.Y, crunch_delta.Z)
                .zeilennummer = zeilennummer
                .feed = feed
                .dir = dirbyte(.delta)
                .accel_decel = accel_decel
                .length = stepsnow
                For Each a As axis In [Enum].GetValues(GetType(axis))
                    ' Add values come from this record's own delta and length.
                    .add(a) = controller_addierwert(.delta.dp(a), stepsnow)
                Next
            End With
            cnc_buffer.Add(cmd)
            ' The last part leaves stepstogo at 0 or below, which ends the loop.
            stepstogo -= c_befehl_maxsteps
        Loop
    End Sub

    ''' <summary>
    ''' Per-axis add value for the controller, 0 for an axis that does not move: (256·|axis| + 127)
    ''' / (4·total + 1), rounded to an Integer on return. For example, an axis carrying all 63 of 63
    ''' steps gives 16255/253 ≈ 64.
    ''' </summary>
    Function controller_addierwert(ByVal achsvektor As Integer, ByVal gesamtvektor As Integer) As Integer
        If achsvektor = 0 Then Return 0
        gesamtvektor *= 4
        Return (256 * Math.Abs(achsvektor) + 127) / (gesamtvektor + 1)
    End Function


#End Region

#Region "Einmessmodus"

    Sub reset_messpunkte()
        Me.messpunkte.Clear()
        Me.messlinien.Clear()
    End Sub

    ''' <summary>
    ''' Webcam offset from the form in mm, with Z at 0.
    ''' </summary>
    Function webcamverschiebung() As punktstruktur
        Return punkt_create(mainwindow.ud_webcam_shift_x.value, mainwindow.ud_webcam_shift_y.value, 0, 0)
    End Function

    ''' <summary>
    ''' Adds the current position in mm as a measured point, with r = tool radius, plus the webcam
    ''' offset when the webcam is active. A point equal to an existing one is ignored. Then
    ''' calculate runs.
    ''' </summary>
    Sub add_messpunkt(ByVal touch As Boolean)
        Dim einmesspunkt As punktstruktur

        einmesspunkt = punkt_create(Me.pos.p_mm.x, Me.pos.p_mm.y, Me.pos.p_mm.z, tools.g(te.durchmesser, -1) / 2)
        Dim webcam_off As punktstruktur = punkt_create(0.0F)
        If dialog_controller.btn_webcam.aktiv Then webcam_off = webcamverschiebung()
        einmesspunkt = punkt_plus(einmesspunkt, webcam_off)

        For Each p In Me.messpunkte 'Doppelte messpunkte ignorieren
            If punkt_vergleich(p, einmesspunkt) Then Exit Sub
        Next
        Me.messpunkte.Add(einmesspunkt)
        Me.calculate()
    End Sub

    ''' <summary>
    ''' Sets the measured angle from two points and adds the edge line. Both ends are offset by the
    ''' first point's radius and the line is lengthened by 500.
    ''' </summary>
    Sub calc_winkel(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur)
        messwinkel = -linienwinkel(p1, p2)
        messlinien.Add(linie_erweitern(linie_create(zweipunktoffset(p1, p2, p1.r, -1), zweipunktoffset(p2, p1, p1.r, 1)), 500))
    End Sub

    ''' <summary>
    ''' Adds a line at winkel to the measured edge through punkt. The point is first moved by its
    ''' radius at right angles; minus = −1 moves it to the other side. The line extends 500 both
    ''' ways.
    ''' </summary>
    Sub add_linie_rechteckig(ByVal punkt As punktstruktur, ByVal winkel As Single, Optional ByVal minus As Single = 1)
        Dim neugepunkt As punktstruktur = punkt_winkel_abstand(punkt, messwinkel + winkel - 90, punkt.r * minus)
        Dim p1, p2 As punktstruktur
        p1 = punkt_winkel_abstand(neugepunkt, -messwinkel + winkel, 500)
        p2 = punkt_winkel_abstand(neugepunkt, -messwinkel + winkel, -500)
        messlinien.Add(linie_create(p1, p2))
    End Sub

    ''' <summary>
    ''' Does nothing outside the measuring work mode. Each mode waits for its exact number of points
    ''' (the circle needs at least 3). It then builds edge lines, takes their intersection as the
    ''' new XY origin, and rotates the program by the measured angle. The block modes use the
    ''' crossing of the corner diagonals as the centre.
    ''' </summary>
    Sub calculate()
        If Arbeitsmodusmodul.arbeitsmodus <> Arbeitsmodusmodul.am.cnc_einmessen Then Exit Sub
        Select Case Me.messmodus
            Case einmessmodus.kreismitte
                If Me.messpunkte.Count >= 3 Then
                    Me.messkreis = iterate_kreismittelpunkt()
                End If
            Case einmessmodus.schräg_x
                If Me.messpunkte.Count = 3 Then
                    Me.calc_winkel(messpunkte(1), messpunkte(0))
                    Me.add_linie_rechteckig(messpunkte(2), 90, 1)
                    Dim schnittpunkt1 As punktstruktur = gerade_schnittpunkt(messlinien(0), messlinien(1)).punkt
                    Me.shift_xy(schnittpunkt1)
                    Me.rotate_program(-messwinkel)
                End If
            Case einmessmodus.schräg_y
                If Me.messpunkte.Count = 3 Then
                    Me.calc_winkel(messpunkte(2), messpunkte(1))
                    Me.add_linie_rechteckig(messpunkte(0), 90, 1)
                    ' In the Y modes the edge runs along Y, so 90 is subtracted before the program
                    ' is rotated.
                    Me.messwinkel -= 90
                    Dim schnittpunkt1 As punktstruktur = gerade_schnittpunkt(messlinien(0), messlinien(1)).punkt
                    Me.shift_xy(schnittpunkt1)
                    Me.rotate_program(-messwinkel)
                End If
            Case einmessmodus.blockmitte_x
                If Me.messpunkte.Count = 5 Then
                    Me.calc_winkel(messpunkte(1), messpunkte(0))
                    Me.add_linie_rechteckig(messpunkte(2), +90, +1)
                    Me.add_linie_rechteckig(messpunkte(3), +180, -1)
                    Me.add_linie_rechteckig(messpunkte(4), +270, +1)

                    Dim eckpunkte As New List(Of punktstruktur)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(0), messlinien(1)).punkt)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(1), messlinien(2)).punkt)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(2), messlinien(3)).punkt)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(3), messlinien(0)).punkt)

                    ' Diagonals from corner 0 to 2 and from corner 1 to 3. Their crossing is the
                    ' centre of the block.
                    Me.messlinien.Add(linie_create(eckpunkte(0), eckpunkte(2)))
                    Me.messlinien.Add(linie_create(eckpunkte(1), eckpunkte(3)))
                    shift_xy(gerade_schnittpunkt(messlinien(4), messlinien(5)).punkt)

                    rotate_program(-messwinkel)
                End If
            Case einmessmodus.blockmitte_y
                If Me.messpunkte.Count = 5 Then
                    Me.calc_winkel(messpunkte(2), messpunkte(1))
                    Me.add_linie_rechteckig(messpunkte(0), +90, +1)
                    Me.add_linie_rechteckig(messpunkte(4), +180, +1)
                    Me.add_linie_rechteckig(messpunkte(3), +270, +1)

                    Me.messwinkel -= 90

                    Dim eckpunkte As New List(Of punktstruktur)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(0), messlinien(1)).punkt)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(1), messlinien(2)).punkt)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(2), messlinien(3)).punkt)
                    eckpunkte.Add(gerade_schnittpunkt(messlinien(3), messlinien(0)).punkt)

                    Me.messlinien.Add(linie_create(eckpunkte(0), eckpunkte(2)))
                    Me.messlinien.Add(linie_create(eckpunkte(1), eckpunkte(3)))
                    Me.shift_xy(gerade_schnittpunkt(messlinien(4), messlinien(5)).punkt)

                    rotate_program(-messwinkel)
                End If
        End Select
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Circle centre: the circle through the first three points. With more points it runs 10001
    ''' passes, each moving the centre towards the point that deviates most from the mean distance,
    ''' by 0.005 times that deviation. The radius becomes the mean distance, and the centre becomes
    ''' the new origin.
    ''' </summary>
    Function iterate_kreismittelpunkt() As punktstruktur
        Dim middlepunkt As punktstruktur = punkt_kreismittelpunkt(messpunkte(0), messpunkte(1), messpunkte(2))
        middlepunkt.r = abstand_3d(middlepunkt, messpunkte(0))
        Dim abstand As Single
        Dim diff As Single
        Dim damaligesmaximalerror As punktstruktur
        If messpunkte.Count > 3 Then
            Dim cnt As Integer
            Dim cnt_max As Integer = 10000

            For cnt = 0 To cnt_max
                abstand = 0
                For Each p In messpunkte
                    abstand += abstand_3d(p, middlepunkt)
                Next
                abstand = abstand / messpunkte.Count
                diff = 0
                For Each p In messpunkte
                    ' When every deviation is 0, diff stays 0 and the centre does not move in that
                    ' pass.
                    If Math.Abs(abstand_3d(p, middlepunkt) - abstand) > Math.Abs(diff) Then
                        diff = abstand_3d(p, middlepunkt) - abstand
                        damaligesmaximalerror = p
                    End If
                Next
                middlepunkt = punkt_interpolate_position(middlepunkt, damaligesmaximalerror, diff * 0.005)
            Next
            middlepunkt.r = abstand
        End If
        punkt_debug(middlepunkt, "")

        shift_xy(middlepunkt)
        Return middlepunkt
    End Function

#End Region

#Region "NC-Programm"

#Region "Öffnen"


    ''' <summary>
    ''' Empties the loaded program and its grid. It resets the bounding box, rotation and max_z, and
    ''' restarts deltas from the origin.
    ''' </summary>
    Sub nc_reset()
        Arbeitsmodusmodul.arbeitsmodusstarten(Arbeitsmodusmodul.am.selektieren, False)
        nc_data.Clear()
        dialog_controller.dg_nc.Rows.Clear()
        bereich = New minmax
        Me.aktuellerwinkel = 0
        max_z = Single.MinValue
        m_modus.modus = progmode.CNC
        last = New c_nc_data
    End Sub

    ''' <summary>
    ''' Reads a G-code file into nc_data, one grid row per file line. G, M, X, Y, Z, I, J, F and S
    ''' are modal: they keep their values across lines, so "X10" alone repeats the last G. Nothing
    ''' moves until X, Y and Z have each been seen once. M0/M1 insert a halt at the last position.
    ''' G0 uses Single.MaxValue as feed, which f_check cuts to the axis maxima. G2 is clockwise and
    ''' G3 counter-clockwise.
    ''' </summary>
    Sub open(ByVal dateiname As String)
        Dim zeile As String

        Dim ramp_vorschub As Single
        Dim ramp_drehzahl As Single
        Dim i, j As Single
        Dim p As Integer = -1
        Dim zeilennummer As Integer
        Dim x, y, z_ As Single
        Dim m As Integer = -1
        Dim alle_vorgänge As List(Of DataGridViewRow)

        ramp_vorschub = F
        ramp_drehzahl = S
        x = Single.MinValue
        y = Single.MinValue
        z_ = Single.MinValue
        zeilennummer = 0

        If Not enabled Then hinweisbox("hw_cnc_disabled", Nothing) : Exit Sub

        nc_reset()
        trägheit_init()
        alle_vorgänge = New List(Of DataGridViewRow)

        Dim cncfile As read_text = New read_text(dateiname, encoders.ASCII)
        While Not cncfile.eof
            zeile = cncfile.readline.Trim.ToUpper
            Dim zeilenvorgaenge As String = string_bis(zeile, "("c, False).ToUpper
            ' The letters of MSG would otherwise be read as an S word and a G word.
            zeilenvorgaenge = zeilenvorgaenge.Replace("MSG", "")
            Dim new_row As New DataGridViewRow
            alle_vorgänge.Add(new_row)
            new_row.CreateCells(dialog_controller.dg_nc, zeilennummer, zeile)
            For k As Integer = 0 To zeilenvorgaenge.Length - 1
                Select Case zeilenvorgaenge(k)
                    Case "G"c
                        p = nc_value(zeilenvorgaenge, k)
                    Case "M"c
                        m = nc_value(zeilenvorgaenge, k)
                    Case "X"c
                        x = einheiten.to_base(nc_value(zeilenvorgaenge, k), einheit.länge_cnc)
                    Case "Y"c
                        y = einheiten.to_base(nc_value(zeilenvorgaenge, k), einheit.länge_cnc)
                    Case "Z"c
                        z_ = einheiten.to_base(nc_value(zeilenvorgaenge, k), einheit.länge_cnc)
                    Case "I"c
                        i = einheiten.to_base(nc_value(zeilenvorgaenge, k), einheit.länge_cnc)
                    Case "J"c
                        j = einheiten.to_base(nc_value(zeilenvorgaenge, k), einheit.länge_cnc)
                    Case "F"c
                        ramp_vorschub = einheiten.to_base(nc_value(zeilenvorgaenge, k), einheit.vorschub_cnc)
                    Case "S"c
                        ramp_drehzahl = nc_value(zeilenvorgaenge, k)
                End Select
            Next
            iflarger(z_, max_z)
            Select Case m
                Case 0, 1
                    Dim pausedata As New c_nc_data(last.pos.X, last.pos.Y, last.pos.Z, ramp_vorschub, ramp_drehzahl, zeilennummer)
                    pausedata.halt = True
                    Me.nc_data.Add(pausedata)
                    ' Resetting m makes a pause fire on its own line only.
                    m = -1
            End Select
            If x > Single.MinValue AndAlso y > Single.MinValue AndAlso z_ > Single.MinValue Then
                Select Case p
                    Case 0
                        Me.add_nc_line(New c_nc_data(x, y, z_, Single.MaxValue, ramp_drehzahl, zeilennummer))
                    Case 1
                        Me.add_nc_line(New c_nc_data(x, y, z_, ramp_vorschub, ramp_drehzahl, zeilennummer))
                    Case 2
                        Me.g23(x, y, z_, i, j, True, ramp_vorschub, ramp_drehzahl, zeilennummer)
                    Case 3
                        Me.g23(x, y, z_, i, j, False, ramp_vorschub, ramp_drehzahl, zeilennummer)
                End Select
            End If

            zeilennummer += 1
        End While
        dialog_controller.dg_nc.Rows.AddRange(alle_vorgänge.ToArray)
        cncfile.close()
        Me.aktuelle_programmzeile = 0
        Me.calc_breakpositions()
        If Not dialog_controller.Visible Then dialog_controller.Show(mainwindow)
    End Sub

    ''' <summary>
    ''' Approximates an arc by short lines from last.pos to X/Y/Z. The centre is last.pos + (I, J),
    ''' and the radius is the distance from the centre to the target. The step angle comes from
    ''' umfang(r) and the arc resolution, clamped to 0.001..5 and adjusted by Bögen.schrittweite.
    ''' Clockwise arcs step negatively, and equal start and end angles make a full circle.
    ''' </summary>
    Sub g23(ByVal X As Single, ByVal Y As Single, ByVal Z As Single, ByVal i As Single, ByVal j As Single, ByVal uhrzeigersinn As Boolean, ByVal f As Single, ByVal s As Single, ByVal zeile As Integer)

        Dim cp, currentpos As punktstruktur
        cp = punkt_create(X, Y, Z, 0)
        currentpos = punkt_plus(Me.last.pos.p, i, j, 0)
        Dim r As Single = abstand_2d(cp, currentpos)
        Dim startwinkel As Single = linienwinkel(currentpos, Me.last.pos.p)
        Dim endwinkel As Single = linienwinkel(currentpos, cp)
        Dim aktuelles_z, z_ As Single

        aktuelles_z = last.pos.Z

        Dim schrittweite As Single

        schrittweite = 360 / (umfang(r) / gcode.setup.kreise_auflösung)
        schrittweite = limit2(schrittweite, 0.001, 5)
        schrittweite = Bögen.schrittweite(startwinkel, endwinkel, schrittweite)

        If uhrzeigersinn Then
            If endwinkel > startwinkel Then startwinkel += 360
            If endwinkel = startwinkel Then endwinkel -= 360
            schrittweite = -schrittweite
        Else
            If startwinkel > endwinkel Then endwinkel += 360
            If endwinkel = startwinkel Then startwinkel -= 360
        End If

        ' Z is spread evenly over the generated points. For example, 0° to 90° in 5° steps gives
        ' (90 − 5)/5 = 17 points, each adding a seventeenth of the Z change.
        z_ = (Z - last.pos.Z) / ((endwinkel - (startwinkel + schrittweite)) / schrittweite)


        For w As Single = startwinkel + schrittweite To endwinkel - schrittweite * 0.99 Step schrittweite
            aktuelles_z += z_
            Dim p As punktstruktur = punkt_winkel_abstand(currentpos, w, r)
            Me.add_nc_line(New c_nc_data(p.x, p.y, aktuelles_z, f, s, zeile))
        Next

        ' The arc always ends exactly on the programmed target.
        Me.add_nc_line(New c_nc_data(X, Y, Z, f, s, zeile))
    End Sub

    ''' <summary>
    ''' Adds a segment unless it is shorter than 5 steps; the first segment is always added. A
    ''' dropped segment does not become last, so its distance joins the next delta. The bounding box
    ''' includes dropped targets too.
    ''' </summary>
    Sub add_nc_line(ByVal line As c_nc_data)
        With line
            bereich.check(.pos.p)
            For Each a As axis In [Enum].GetValues(GetType(axis))
                ' Each absolute target is rounded to steps before the difference is taken, so
                ' rounding never drifts along a path.
                .delta.dp(a) = mm2steps(.pos.dp(a)) - mm2steps(last.pos.dp(a))
            Next
            .steps = vektorlänge(.delta.p)
            .steps_save = .steps

            If .steps >= 5 OrElse nc_data.Count = 0 Then
                'Zu kleine Schritte nicht einfügen
                .F = f_check(.F, .delta)
                For Each a As axis In [Enum].GetValues(GetType(axis))
                    ' Per-axis frequency = axis share of the line times feed. For example, delta
                    ' (300, 400, 0) over 500 steps at F 100 gives 60 and 80, converted to Hz.
                    .hz(a) = feed2hz(.delta.dp(a) / .steps * .F)
                Next
                nc_data.Add(line)
                last = line
                letztezeile = line.zeilennummer
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the number that follows the letter at startindex: digits, spaces, signs, commas and
    ''' points, up to the first other character. For example, "G01X5" read at G gives "01", that is
    ''' 1.
    ''' </summary>
    Function nc_value(ByVal s As String, ByVal startindex As Integer) As Single
        Dim zw As String = ""
        For i = startindex + 1 To s.Length - 1
            Select Case s(i)
                Case "0"c To "9"c, " "c, "+"c, ","c, "."c, "-"c
                    zw &= s(i)
                Case Else
                    Exit For
            End Select
        Next
        Return str2s(zw, einheit.None, 0.0F)
    End Function

    ''' <summary>
    ''' Marks where the machine has to brake. A line brakes before a halt or a change of F or S. It
    ''' also brakes when a following line within the look-ahead distance differs on some axis by
    ''' more than ramp_jump_allowance permits. The last line always brakes, which fahre_segment
    ''' relies on. An empty program is left unmarked.
    ''' </summary>
    Sub calc_breakpositions()
        If nc_data.Count = 0 Then Exit Sub
        Dim first As c_nc_data
        Dim cnt As Integer
        Dim gesamtdistanz As Integer

        ' Entries 1 to Count−2 are examined here; the last entry is set after the loop.
        For i = 1 To nc_data.Count - 2
            first = nc_data(i)
            If nc_data(i + 1).halt OrElse nc_data(i + 1).F <> first.F OrElse nc_data(i + 1).S <> first.S Then
                first.bremsen = True
            Else
                first.bremsen = False
            End If

            gesamtdistanz = 0
            cnt = i + 1
            ' Looks ahead from line i while fewer than ramp_jump_zones(1)·ramp_length steps lie
            ' between; with ramp_length 800 that is 160 steps.
            While cnt < nc_data.Count AndAlso gesamtdistanz <= ramp_jump_zones(1) * ramp_length
                For Each a As axis In [Enum].GetValues(GetType(axis))

                    ' A frequency change too large on any axis marks line i itself when it is the
                    ' next line, otherwise the later line. The GoTo then leaves both loops.
                    If bremsen(a, first.hz(a), nc_data(cnt).hz(a), gesamtdistanz) Then
                        If cnt = i + 1 Then
                            first.bremsen = True
                        Else
                            nc_data(cnt).bremsen = True
                        End If
                        GoTo skip_checks
                    End If
                Next
                gesamtdistanz += nc_data(cnt).steps
                cnt += 1
            End While
skip_checks:
        Next
        nc_data(nc_data.Count - 1).bremsen = True
    End Sub

    ''' <summary>
    ''' True when an axis' frequency changes too much. The zone depends on how far ahead the change
    ''' is (under 0.1·ramp_length is nah), and the limit is read at the ramp position of the old
    ''' frequency. For example, going from 1000 Hz to −200 Hz is a change of 1200.
    ''' </summary>
    Function bremsen(ByVal Achse As axis, ByVal hz_alt As Single, ByVal hz_neu As Single, ByVal entfernung As Integer) As Boolean
        Dim zone As abstand
        If entfernung < ramp_jump_zones(0) * ramp_length Then
            zone = abstand.nah
        Else
            zone = abstand.fern
        End If
        If Math.Abs(hz_neu - hz_alt) < ramp_jump_allowance(Achse, hz2ramp_cnc(Math.Abs(hz_alt)), zone) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Lowers the feed until no axis exceeds its fmax, then clamps it to 0..ramp_maxfeed. Each axis
    ''' is checked against the feed the previous axes left. For example, delta (300, 400) over 500
    ''' steps, F 2000 and both fmax 1000: X needs 1666.7, then Y needs 1250.
    ''' </summary>
    Function f_check(ByVal f_soll As Single, ByVal delta As split_punkt) As Single
        Dim h As Single
        Dim steps As Integer
        steps = vektorlänge(delta.p)
        For Each a As axis In [Enum].GetValues(GetType(axis))
            h = abs(CSng(delta.dp(a) / steps)) * f_soll
            If h > fmax(a) Then
                f_soll = fmax(a) / abs(CSng(delta.dp(a) / steps))
            End If
        Next
        Return limit2(f_soll, 0, ramp_maxfeed)
    End Function


    ''' <summary>
    ''' Rotates all targets except entry 0 about the origin, by the difference to the angle already
    ''' applied. It then recomputes deltas, feeds, frequencies, the bounding box and the braking
    ''' marks, and redraws.
    ''' </summary>
    Sub rotate_program(ByVal winkel As Single)
        If nc_data.Count = 0 Then Exit Sub

        Dim rotationsmatrix As New rotationsmatrix(winkel - Me.aktuellerwinkel, punkt_create(0.0F))
        Me.aktuellerwinkel = winkel
        bereich = New minmax
        For i = 1 To nc_data.Count - 1
            With nc_data(i)
                .pos.p = rotationsmatrix.rotate(.pos.p)
                bereich.check(.pos.p)
                For Each a As axis In [Enum].GetValues(GetType(axis))
                    .delta.dp(a) = mm2steps(.pos.dp(a)) - mm2steps(nc_data(i - 1).pos.dp(a))
                Next
                .steps = vektorlänge(.delta.p)
                .steps_save = .steps
                .F = f_check(.F, .delta)
                For Each a As axis In [Enum].GetValues(GetType(axis))
                    .hz(a) = feed2hz(.delta.dp(a) / .steps * .F)
                Next
            End With
        Next
        Me.calc_breakpositions()
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Draws each segment from the previous entry, rotated about the centre of the bounding box by
    ''' the screen rotation. Braking points get a circle, and segments of the current line are drawn
    ''' thick, with a cross where that line starts.
    ''' </summary>
    Sub paint_prog(ByVal e As Drawing.Graphics)
        If Not enabled Then Exit Sub

        If nc_data.Count = 0 Then Exit Sub
        Dim first As c_nc_data
        Dim rotationsmatrix As New rotationsmatrix(scr.rotation, punkt_mittelpunkt(bereich.min, bereich.max))
        first = nc_data(0)
        For i = 1 To nc_data.Count - 1
            With nc_data(i)
                modul_paint_funktionen.drawsimline(e, Pens.Black, rotationsmatrix, first.pos.p, .pos.p)
                If .bremsen Then
                    modul_paint_funktionen.drawkreis(e, Brushes.Crimson, rotationsmatrix.rotate(.pos.p), 3)
                End If

                If .zeilennummer = aktuelle_programmzeile Then
                    modul_paint_funktionen.drawsimline(e, modul_paint_funktionen.redthickpen, rotationsmatrix, first.pos.p, .pos.p)
                    If first.zeilennummer <> aktuelle_programmzeile Then
                        modul_paint_funktionen.drawkreuz(e, modul_paint_funktionen.redthickpen, rotationsmatrix.rotate(first.pos.p), 10)
                    End If
                End If
                first = nc_data(i)
            End With
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Draws the current machine position as a cross, rotated the same way as the program.
    ''' </summary>
    Sub paint(ByVal e As Drawing.Graphics)
        If Not enabled Then Exit Sub
        Dim rotationsmatrix As New rotationsmatrix(scr.rotation, punkt_mittelpunkt(bereich.min, bereich.max))
        modul_paint_funktionen.drawkreuz(e, Pens.Blue, rotationsmatrix.rotate(pos.p_mm), 10)
    End Sub

    ''' <summary>
    ''' value is in mm and stored as steps; the machine does not move.
    ''' </summary>
    Sub set_pos(ByVal achse As axis, ByVal value As Single)
        value = mm2steps(value)
        pos.dp(achse) = value
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' Zeroes one axis. With the webcam active, X and Y become minus the webcam offset, so the
    ''' point under the camera is the origin. Z always becomes 0.
    ''' </summary>
    Sub nullen(ByVal achse As axis)
        If dialog_controller.btn_webcam.aktiv Then
            If achse = axis.X Then set_pos(achse, -webcamverschiebung().x)
            If achse = axis.Y Then set_pos(achse, -webcamverschiebung().y)
        Else
            set_pos(achse, 0)
        End If
        If achse = axis.Z Then set_pos(achse, 0)
    End Sub

    Sub alle_nullen()
        For Each a As axis In [Enum].GetValues(GetType(axis))
            nullen(a)
        Next
    End Sub

    ''' <summary>
    ''' After touching an edge, sets the axis to −sign(last jog direction) times the tool radius, so
    ''' the edge itself is 0. For example, a diameter 6 tool moving +X gives X = −3. With the webcam
    ''' active the webcam offset is used instead, and Z is always set to 0.
    ''' </summary>
    Sub antastabstand(ByVal achse As axis)
        If dialog_controller.btn_webcam.aktiv Then
            If achse = axis.X Then set_pos(achse, -webcamverschiebung().x)
            If achse = axis.Y Then set_pos(achse, -webcamverschiebung().y)
        Else
            set_pos(achse, tools.g(te.durchmesser, -1) / 2 * sign(last_richtungsvektor.dp(achse)) * -1)
        End If
        If achse = axis.Z Then
            set_pos(achse, 0)
        End If
    End Sub

    ''' <summary>
    ''' Makes p the XY origin: pos, measured points and measured lines are all shifted by p.
    ''' </summary>
    Sub shift_xy(ByVal p As punktstruktur)
        pos.X -= mm2steps(p.x)
        pos.Y -= mm2steps(p.y)
        For i = 0 To messpunkte.Count - 1
            messpunkte(i) = punkt_minus(messpunkte(i), p)
        Next
        Dim l As linienstruktur
        For i = 0 To messlinien.Count - 1
            l = messlinien(i)
            l.p1 = punkt_minus(l.p1, p)
            l.p2 = punkt_minus(l.p2, p)
            messlinien(i) = l
        Next
    End Sub

    ''' <summary>
    ''' Runs the program from the highlighted line while holding the programm mode, and blocks until
    ''' it stops.
    ''' </summary>
    Sub prog_start()
        If controller_lock(controllermodes.programm) Then
            dialog_controller.btn_programmstart.aktiv = True
            dialog_controller.btn_programmstart.set_pic()
            start_prog(aktuelle_programmzeile)
            controller_freigeben()
        End If
    End Sub

    ''' <summary>
    ''' Only raises the flag and updates the button; cnc_thread sends the pause when it next checks.
    ''' </summary>
    Sub prog_stop()
        Me.prog_anhalten = True
        dialog_controller.btn_programmstart.aktiv = False
        dialog_controller.btn_programmstart.set_pic()
    End Sub

    ''' <summary>
    ''' The program is running exactly when the programm mode owns the controller.
    ''' </summary>
    Sub startstop()
        If controller_modus(controllermodes.programm) Then
            Me.prog_stop()
        Else
            Me.prog_start()
        End If
    End Sub

    ''' <summary>
    ''' Runs the program from startzeile: restore consumed step counts, find the entry just before
    ''' the start line, unlock, start the spindle at that entry's speed and wait for it, move there
    ''' (raising to max_z first), then queue segments. A halt or a change of spindle speed first
    ''' runs the queued motion. A halt ends the run with the spindle off. F and S return to their
    ''' old values at the end.
    ''' </summary>
    Sub start_prog(ByVal startzeile As Integer)
        Dim old_f, old_s As Single
        old_f = F
        old_s = S
        If nc_data.Count = 0 Then hinweisbox("no_cnc_program", Nothing) : Exit Sub
        For i = 0 To nc_data.Count - 1
            nc_data(i).steps = nc_data(i).steps_save
        Next
        Dim ende As Integer
        For ende = 0 To nc_data.Count - 2
            If nc_data(ende + 1).zeilennummer >= startzeile Then Exit For
        Next

        unlock(False, True)

        set_rpm(nc_data(ende).S)
        spindel_on()
        warten(mainwindow.ud_spindle_delay.value * 1000)

        With nc_data(ende)
            If pos.Z < max_z Then
                z_abs(mm2steps(max_z), Single.MaxValue)
            End If
            ' Travel in XY first, then Z, both at full speed.
            xy_abs(mm2steps(.pos.X), mm2steps(.pos.Y), Single.MaxValue)
            z_abs(mm2steps(.pos.Z), Single.MaxValue)
        End With
        ende += 1
        While ende < nc_data.Count
            If nc_data(ende).halt Then
                'Programmpause
                run(True)
                spindel_off()
                F = old_f
                set_rpm(old_s)
                hinweisbox("cnc_progpause", strlist(CStr(aktuelle_programmzeile + 1), CStr(dialog_controller.dg_nc.Rows(aktuelle_programmzeile + 1).Cells(1).Value), ""))
                aktuelle_programmzeile += 2
                dialog_controller.btn_programmstart.aktiv = False
                dialog_controller.btn_programmstart.set_pic()
                Exit Sub
            End If
            If nc_data(ende).S <> nc_data(ende - 1).S Then
                run(True)
                set_rpm(nc_data(ende).S)
                warten(mainwindow.ud_spindle_delay.value * 1000)
            End If
            ' fahre_segment only fills cnc_buffer; the queued motion runs at the next run call.
            ende = fahre_segment(ende)
        End While
        run(True)
        spindel_off()

        ' After a complete run the next start begins at the top again.
        If aktuelle_programmzeile = letztezeile Then
            aktuelle_programmzeile = 0
        End If
        dialog_controller.btn_programmstart.aktiv = False
        dialog_controller.btn_programmstart.set_pic()

        F = old_f
        set_rpm(old_s)
    End Sub

#End Region

#Region "Portangaben"

    ''' <summary>
    ''' Axis numbers used as indices into every per-axis array here.
    ''' </summary>
    Public Enum axis As Byte
        X = 0
        Y = 1
        Z = 2
    End Enum

#Region "LED-Anzeige"

    ''' <summary>
    ''' Bit positions in byte 1 of the Get_short_state reply; byte 2 is the number of free buffer
    ''' slots.
    ''' </summary>
    Enum statusbits As Byte
        manual_move = 0
        cnc_move = 1
        pause = 2
        accelerate = 3
        decelerate = 4
        fehler = 5
    End Enum

#End Region

#End Region

    ''Kommandos

    Public Structure controllerstate_struct
        Public manual_move As Boolean
        Public cnc_move As Boolean
        Public pause As Boolean
        Public fehler As Boolean
        Public timeout As Boolean
        Public invalid_cmd As Boolean
        Public endschalter As Boolean
        Public reset As Boolean
        Public enable As Boolean
        ''' <summary>
        ''' Free slots in the controller's program buffer, at most 255.
        ''' </summary>
        Public progbuffer_free As Byte
        ''' <summary>
        ''' True when the state caused a shutdown; unlock then refuses.
        ''' </summary>
        Public critical_error As Boolean
    End Structure

    ''' <summary>
    ''' Limit mask for jogging. Bit 7 is set unless the in7 box is checked, and bit 6 is always set.
    ''' Holding F11 returns 255 instead. Mode 0 adds 63 (bits 0..5), mode 2 adds 62 (bits 1..5), and
    ''' mode 1 adds only the switches in the direction of travel, plus both switches of axes that do
    ''' not move.
    ''' </summary>
    Function endschaltermaske_manuell(ByVal fahrrichtung As split_punkt) As Byte
        Dim maske As Byte = 0
        If Not mainwindow.chk_in7.checked Then set_bit(maske, 7)
        set_bit(maske, 6)
        If tastatur.GetAsyncKeyState(Keys.F11) <> 0 Then Return c_size_befehlsspeicher
        Select Case endschalterstatus
            Case 0
                maske += c_befehl_maxsteps
            Case 1
                For Each a As axis In [Enum].GetValues(GetType(axis))
                    If fahrrichtung.dp(a) = 0 Then maske += endschalter_vorwärts(a) + endschalter_rückwärts(a)
                    If fahrrichtung.dp(a) > 0 Then maske += endschalter_vorwärts(a)
                    If fahrrichtung.dp(a) < 0 Then maske += endschalter_rückwärts(a)
                Next
            Case 2
                maske += 62
        End Select
        Return maske
    End Function

    ''' <summary>
    ''' Same as the jog mask without the direction part; in mode 1 no switch bits are added.
    ''' </summary>
    Function endschaltermaske_cnc() As Byte
        Dim maske As Byte = 0
        If Not mainwindow.chk_in7.checked Then set_bit(maske, 7)
        set_bit(maske, 6)
        If tastatur.GetAsyncKeyState(Keys.F11) <> 0 Then Return c_size_befehlsspeicher
        Select Case endschalterstatus
            Case 0
                maske += c_befehl_maxsteps
            Case 2
                maske += 62
        End Select
        Return maske
    End Function

    ''' <summary>
    ''' True when the input's bit in byte 1 of the limit reply is clear.
    ''' </summary>
    Function get_schalterstatus(ByVal schalter As Eingangspins) As Boolean
        wait_data(cmd.Get_Endschalterstatus, 2)
        Return Not bitset(receive_buffer(1), schalter)
    End Function

    ''' <summary>
    ''' One bit per inversion checkbox, bits 0..5 and 7; bit 6 is never set.
    ''' </summary>
    Function endschalterlogik() As Byte
        Dim logik As Byte = 0
        With mainwindow
            If .chk_in_invert_0.checked Then set_bit(logik, 0)
            If .chk_in_invert_1.checked Then set_bit(logik, 1)
            If .chk_in_invert_2.checked Then set_bit(logik, 2)
            If .chk_in_invert_3.checked Then set_bit(logik, 3)
            If .chk_in_invert_4.checked Then set_bit(logik, 4)
            If .chk_in_invert_5.checked Then set_bit(logik, 5)
            If .chk_in_invert_7.checked Then set_bit(logik, 7)
        End With
        Return logik
    End Function

    Function pullups() As Byte
        Dim pullup As Byte = 0
        ' The main window has no pull-up boxes any more (the inputs are set by chk_in/chk_in_invert),
        ' so the pull-ups stay on, as open_maschine_preset sets them by default.
        pullup = &HBF
        'With mainwindow
        '    If .Pullup_D8.checked Then set_bit(pullup, 0)
        '    If .Pullup_D9.checked Then set_bit(pullup, 1)
        '    If .Pullup_D10.checked Then set_bit(pullup, 2)
        '    If .Pullup_D11.checked Then set_bit(pullup, 3)
        '    If .Pullup_D12.checked Then set_bit(pullup, 4)
        '    If .Pullup_D13.checked Then set_bit(pullup, 5)
        '    If .chk_fehlereingang_pullup.checked Then set_bit(pullup, 7)
        'End With
        Return pullup
    End Function

    ''' <summary>
    ''' Config command followed by four bytes: limit mask, pulse length times 2, inversion bits,
    ''' pull-ups. The 100 ms pause gives the controller time to apply them. init sends 255 as the
    ''' mask and run sends the program mask.
    ''' </summary>
    Sub config(ByVal endschaltermaske As Byte)
        send_command(cmd.Config)
        send_byte(endschaltermaske)
        send_byte(dialog_controllereinstellungen.ud_pulselength.value * 2)
        send_byte(endschalterlogik())
        send_byte(pullups())
        schlafen(100)
    End Sub

    ''' <summary>
    ''' Each axis owns one direction bit (1, 2, 4); the invert box decides whether it is set for
    ''' positive or for negative travel.
    ''' </summary>
    Sub config_dirbits()
        With mainwindow
            If Not .chk_invert_x.checked Then
                dirbits_for(0) = 0
                dirbits_back(0) = 1
            Else
                dirbits_for(0) = 1
                dirbits_back(0) = 0
            End If

            If Not .chk_invert_y.checked Then
                dirbits_for(1) = 0
                dirbits_back(1) = 2
            Else
                dirbits_for(1) = 2
                dirbits_back(1) = 0
            End If

            If Not .chk_invert_z.checked Then
                dirbits_for(2) = 0
                dirbits_back(2) = 4
            Else
                dirbits_for(2) = 4
                dirbits_back(2) = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Sums the direction bit of each axis; a delta of 0 counts as positive. For example, without
    ''' inversion, (−5, 3, −1) gives 1 + 0 + 4 = 5.
    ''' </summary>
    Function dirbyte(ByVal p As split_punkt) As Byte
        Dim result As Byte = 0
        For Each a As axis In [Enum].GetValues(GetType(axis))
            If p.dp(a) < 0 Then
                result += Me.dirbits_back(a)
            Else
                result += Me.dirbits_for(a)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Repeats a fixed sequence of moves and a file run until the slot length is used up. Each pass
    ''' takes the programm lock for the moves and releases it before opening the file and running it
    ''' through prog_start.
    ''' </summary>
    Sub serie(ByVal datei As String)
        Dim dicke As Single = 12
        Dim slotposition As Single = 30
        Dim abfahrsicherheit As Single = -13
        Dim max_slot_laenge As Single = 300
        Dim slot_safezone As Single = 5
        Dim abfahrsicherheit_z As Single = 3
        Dim sicherheit_z As Single = 95
        Dim länge_dateiname As Single
        Dim bereits_erledigt As Integer
        Dim gesamtfortschritt As Single


        alle_nullen()

        Dim eingabe As String = InputBox("Bereits erledigt?", "", CStr(0), -1, -1)
        If eingabe = "" Then Exit Sub
        bereits_erledigt = eingabe
        ' The three characters before the last three of the path give the length. For example, a
        ' name ending "045.nc" gives 45.
        länge_dateiname = datei.Substring(datei.Length - 6, 3)
        gesamtfortschritt = länge_dateiname * bereits_erledigt

        ' For example, length 45 with 2 done starts at 90; the limit is 300 − 10 − 45 = 245, so
        ' passes run at 90, 135, 180 and 225.
        While gesamtfortschritt < max_slot_laenge - 2 * slot_safezone - länge_dateiname
            If Not controller_lock(controllermodes.programm) Then Exit Sub
            spindel_off()
            warten(mainwindow.ud_spindle_delay.value * 1000)
            move_rel(0, 0, mm2steps(dicke), 10000)
            move_rel(mm2steps(sicherheit_z), mm2steps(max_slot_laenge + abfahrsicherheit_z - gesamtfortschritt + slotposition), 0, 10000)
            move_rel(0, 0, mm2steps(-dicke + abfahrsicherheit), 10000)
            gesamtfortschritt += länge_dateiname
            move_rel(0, mm2steps(-länge_dateiname - 20 - slot_safezone), 0, 10000)
            move_rel(0, mm2steps(-10), 0, 10)
            move_rel(0, mm2steps(1), 0, 10000)
            move_rel(0, 0, mm2steps(dicke - abfahrsicherheit), 10000)
            spindel_on()
            warten(mainwindow.ud_spindle_delay.value * 1000)
            move_rel(-pos.dp(axis.X), -pos.dp(axis.Y), 0, 10000)
            move_rel(0, 0, -pos.dp(axis.Z), 10000)
            controller_freigeben()
            open(datei)
            prog_start()
        End While
        spindel_off()
    End Sub


#Region "Hardwareabfrage"

    ''' <summary>
    ''' Clamps rpm to the form's range and scales it onto 0..255 with prozent.
    ''' </summary>
    Function rpm2pwm(ByVal rpm As Single) As Byte
        rpm = limit2(rpm, mainwindow.ud_min_rpm.value, mainwindow.ud_max_rpm.value)
        Return prozent(rpm, mainwindow.ud_min_rpm.value, mainwindow.ud_max_rpm.value, 255)
    End Function
    ''' <summary>
    ''' Linear inverse of rpm2pwm. For example, min 5000, max 25000 and pwm 128 give 128/255·20000 +
    ''' 5000 ≈ 15039.
    ''' </summary>
    Function pwm2rpm(ByVal pwm As Byte) As Single
        Return pwm / 255 * (mainwindow.ud_max_rpm.value - mainwindow.ud_min_rpm.value) + mainwindow.ud_min_rpm.value
    End Function


    ''' <summary>
    ''' Moves the spindle speed one PWM step up or down, clamped to 0..255, under the spindel mode.
    ''' </summary>
    Sub change_speed(ByVal dir As Integer)
        Dim pwmstep As Byte
        If controller_lock(controllermodes.spindel) Then
            pwmstep = limit2(rpm2pwm(S) + dir, 0, 255)
            set_rpm(pwm2rpm(pwmstep))
            controller_freigeben()
        End If
    End Sub

    ''' <summary>
    ''' S is set only after a successful unlock and is kept inside the rpm range; the controller
    ''' gets one PWM byte after the Spindle_speed command.
    ''' </summary>
    Sub set_rpm(ByVal rpm As Single)
        If Not unlock(, True) Then Exit Sub
        Me.S = limit2(rpm, mainwindow.ud_min_rpm.value, mainwindow.ud_max_rpm.value)
        Me.send_command(cmd.Spindle_speed)
        Me.send_byte(rpm2pwm(rpm))
    End Sub


    ''' <summary>
    ''' What spindel_toggle switches on; it follows the last command sent.
    ''' </summary>
    Public spindle_running As Boolean = False

    Sub spindel_toggle()
        If controller_lock(controllermodes.spindel) Then
            If spindle_running Then
                spindel_off()
            Else
                spindel_on()
            End If
            controller_freigeben()
        End If
    End Sub

    Sub spindel_on()
        If Not unlock(, True) Then Exit Sub

        Me.send_command(cmd.Spindle_on)
        spindle_running = True
    End Sub

    Sub spindel_off()
        Me.send_command(cmd.Spindle_off)
        spindle_running = False
    End Sub

#Region "Datenübertragung"

    Friend WithEvents usb As New System.IO.Ports.SerialPort

    ''' <summary>
    ''' Opens the port as 8 data bits, no parity, one stop bit. A failure becomes a status line and
    ''' False.
    ''' </summary>
    Function init_usb(ByVal port As String, ByVal baudrate As Integer) As Boolean
        Try
            usb.PortName = port
            usb.BaudRate = baudrate
            usb.Parity = System.IO.Ports.Parity.None
            usb.DataBits = 8
            usb.StopBits = System.IO.Ports.StopBits.One
            usb.Open()
            Return True
        Catch ex As Exception
            add_statusline("cnc_port_error", strlist(port, "", ""))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Any serial error ends the connection.
    ''' </summary>
    Sub usb_error(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles usb.ErrorReceived
        shutdown("cnc_error_usb", strlist(CStr(e.EventType), "", ""))
    End Sub

    ''' <summary>
    ''' Waits until exactly bytes_to_read bytes are waiting and shuts down when more arrive. The
    ''' flag is set last, so wait_data only proceeds once byte1 and byte2 hold the new reply.
    ''' </summary>
    Sub USB_receive(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles usb.DataReceived
        If usb.BytesToRead > Me.bytes_to_read Then shutdown("cnc_error_too_many") : Exit Sub

        If usb.BytesToRead < Me.bytes_to_read Then Exit Sub
        usb.Read(receive_buffer, 0, bytes_to_read)
        byte1 = receive_buffer(0)
        byte2 = receive_buffer(1)
        Me.read_complete = True
    End Sub


    Function check_usb() As Boolean
        If Not usb.IsOpen Then shutdown("cnc_error_usb_closed")
        Return usb.IsOpen
    End Function

    ''' <summary>
    ''' Closes the port, ignoring close errors. It sets read_complete so a waiting wait_data
    ''' returns, and stops all timers. Disabling, closing the dialog and the message happen only
    ''' while enabled, so a second shutdown stays silent.
    ''' </summary>
    Sub shutdown(ByVal message As String, Optional ByVal parameter As List(Of String) = Nothing)
        Try
            usb.Close()
        Catch ex As Exception

        End Try

        read_complete = True

        t_keyboard.Stop()
        t_command.Stop()
        t_status.Stop()
        If Gamepad IsNot Nothing Then Gamepad.t_gamepad.Stop()
        If Not enabled Then Exit Sub
        enabled = False
        dialog_controller.Close()
        If message <> "" Then ts_hinweisbox(message, parameter)

    End Sub

    ''' <summary>
    ''' A failed write ends the connection with the exception text.
    ''' </summary>
    Sub send_data(ByVal data() As Byte, ByVal length As Integer)
        Try
            If Not check_usb() Then Exit Sub
            Me.usb.Write(data, 0, length)
        Catch ex As Exception
            shutdown("cnc_error_send", strlist(ex.Message, "", ""))
        End Try
    End Sub

    Sub send_command(ByVal cmd As cmd)
        send_byte(cmd)
    End Sub

    Sub send_byte(ByVal b As Byte)
        Dim senddata(0) As Byte
        senddata(0) = b
        send_data(senddata, 1)
    End Sub

    Enum cmdtype As Byte
        move = 0
        accelerate = 1
        decelerate = 2
    End Enum

    ''' <summary>
    ''' Sends command and waits for a reply of bytestoread bytes. The expected length is set before
    ''' sending so a fast reply is not missed. It polls every 10 ms for at most 50 rounds, about 500
    ''' ms. On timeout Me.timeout is set and the reply fields keep older data.
    ''' </summary>
    Sub wait_data(ByVal command As cmd, ByVal bytestoread As Integer)
        Me.timeout = False
        ' The local counter hides the field of the same name, so the field is written as
        ' Me.timeout.
        Dim timeout As Integer = 50
        Me.read_complete = False
        Me.bytes_to_read = bytestoread
        send_command(command)
        While Not Me.read_complete
            ' Mono never raises DataReceived, so the waiting side reads the reply itself.
            If usb.IsOpen AndAlso usb.BytesToRead >= Me.bytes_to_read Then USB_receive(usb, Nothing) : Continue While
            System.Threading.Thread.Sleep(10)
            timeout -= 1
            If timeout = 0 Then
                Me.timeout = True
                Exit Sub
            End If
        End While

    End Sub

    ''' <summary>
    ''' Steps left in the record the controller is working on, from a one-byte reply. The controller
    ''' is then unlocked, ignoring timeouts.
    ''' </summary>
    Function get_kommandorest() As Integer
        wait_data(cmd.Get_Kommandorest, 1)
        Dim rest As Integer = Me.byte1
        Me.unlock(False, True)
        Return rest
    End Function

    ''' <summary>
    ''' Reads the two-byte state and, when the error bit is set, the error byte. Reset and timeout
    ''' errors can be ignored through the flags. Enable and invalid-command errors always shut down
    ''' and count as critical. A limit switch error alone is reported but not critical.
    ''' </summary>
    Function get_controller_state(Optional ByVal ignore_timeout As Boolean = False, Optional ByVal ignore_reset As Boolean = False) As controllerstate_struct
        wait_data(cmd.Get_short_state, 2)
        With get_controller_state
            .manual_move = bitset(Me.byte1, statusbits.manual_move)
            .cnc_move = bitset(Me.byte1, statusbits.cnc_move)
            .pause = bitset(Me.byte1, statusbits.pause)
            .fehler = bitset(Me.byte1, statusbits.fehler)
            .progbuffer_free = Me.byte2
            .critical_error = False
            If .fehler Then
                wait_data(cmd.Get_Error, 1)
                .reset = bitset(Me.byte1, errorbits.reset)
                .timeout = bitset(Me.byte1, errorbits.timeout)
                .enable = bitset(Me.byte1, errorbits.enable)
                .invalid_cmd = bitset(Me.byte1, errorbits.invalid_cmd)
                .endschalter = bitset(Me.byte1, errorbits.endschalter)
                If .reset AndAlso Not ignore_reset Then
                    .critical_error = True
                    shutdown("cnc_error_reset")
                ElseIf .timeout AndAlso Not ignore_timeout Then
                    .critical_error = True
                    shutdown("cnc_error_timeout")
                ElseIf .enable Then
                    .critical_error = True
                    shutdown("cnc_enable_disabled")
                ElseIf .invalid_cmd Then
                    .critical_error = True
                    shutdown("cnc_error_wrong_cmd")
                End If
            Else
                .reset = False
                .timeout = False
                .enable = False
                .invalid_cmd = False
                .endschalter = False
            End If
        End With
    End Function


    ''' <summary>
    ''' Waits about zeit ms while polling the state every 50 ms, so errors still lead to a shutdown.
    ''' For example, 2000 gives 41 polls.
    ''' </summary>
    Sub warten(ByVal zeit As Integer)
        For i As Integer = 0 To zeit Step 50
            get_controller_state()
            System.Threading.Thread.Sleep(50)
        Next
    End Sub

#End Region

#End Region

#Region "Firmwareeinstellungen"

#Region "Enumerationen"

#Region "Befehle"

    ''' <summary>
    ''' Result of parse_text: Move when any axis or return word was given.
    ''' </summary>
    Public Enum kommando As Byte
        None = 0
        Move = 1
    End Enum

#End Region


    ''' <summary>
    ''' First byte of every message to the controller; cnc_thread writes Prog_data as the literal 4.
    ''' </summary>
    Public Enum cmd As Byte
        Reset = 0
        Identify = 1
        Unlock = 2
        Get_Kommandorest = 3
        Prog_data = 4
        Prog_start = 5
        Prog_pause = 6
        Motion_Update = 7
        Spindle_speed = 8
        Spindle_on = 9
        Spindle_off = 10
        Get_short_state = 11
        Get_Error = 12
        Get_Endschalterstatus = 13
        Singlestep = 14
        Config = 15
        Manual_Motion_reset = 16
    End Enum

#End Region

#End Region

#Region "Konstanten"

    Public Const c_oversampling As Integer = 4
    Public Const c_taktfrequenz As Integer = 16000000
    Public Const c_prescaler_steptimer As Integer = 8
    ''' <summary>
    ''' 16 MHz divided by 8, that is 2,000,000; ramp_convert uses the same figure.
    ''' </summary>
    Public Const c_takt_steptimer As Integer = c_taktfrequenz / c_prescaler_steptimer
    Public Const c_baudrate As Integer = 500000

    Public Const c_command_length As Integer = 6
    ''' <summary>
    ''' 255 controller buffer slots; also sent as the all-bits limit mask.
    ''' </summary>
    Public Const c_size_befehlsspeicher As Integer = ((2 ^ 8) - 1)
    ''' <summary>
    ''' 63 steps per record, so length times 4 still fits in one byte.
    ''' </summary>
    Public Const c_befehl_maxsteps As Integer = ((2 ^ 6) - 1)

    Public Const c_ramp_memory As Integer = 15360
    Public Const c_ramp_entry_ength As Integer = 2
    ''' <summary>
    ''' 15360 / 2 − 1 = 7679, the highest ramp index.
    ''' </summary>
    Public Const c_ramp_max_steps As Integer = (c_ramp_memory / c_ramp_entry_ength) - 1

#End Region

#Region "Neuere Aufrufer"

    ''' <summary>
    ''' The main window's gamepad checkbox sets the pad here; it is the same pad init creates, so
    ''' shutdown stops its timer too.
    ''' </summary>
    Public Property joystick As c_Gamepad
        Get
            Return Gamepad
        End Get
        Set(value As c_Gamepad)
            Gamepad = value
        End Set
    End Property

    ''' <summary>
    ''' Same value as controller_addierwert.
    ''' </summary>
    Function addierwert(ByVal achsvektor As Integer, ByVal gesamtvektor As Integer) As Integer
        Return controller_addierwert(achsvektor, gesamtvektor)
    End Function

    ''' <summary>
    ''' Reads the settings the controller was flashed with back into the fields and the form
    ''' (Identify), and rebuilds the ramps from them.
    ''' </summary>
    Sub restore()
        If Not enabled Then hinweisbox("hw_cnc_disabled", Nothing) : Exit Sub
        ' Claims the controller so the status timer cannot query it in the middle of the
        ' identification exchange.
        If Not controller_lock(controllermodes.statuscheck) Then Exit Sub
        Dim version As String = Identify()
        If version.Contains("Calleza Control") Then ramp_create()
        controller_freigeben()
    End Sub

    Public webcam As New c_webcam

    ''' <summary>
    ''' The webcam program and the margins of its picture, from the controller tab: margin 0 left,
    ''' 1 right, 2 top, 3 bottom.
    ''' </summary>
    Class c_webcam
        Public ReadOnly Property prog As String
            Get
                Return mainwindow.edt_webcam_path.Text
            End Get
        End Property

        Public Function margin(ByVal index As Integer) As Integer
            Select Case index
                Case 0 : Return mainwindow.ud_border_left.value
                Case 1 : Return mainwindow.ud_border_right.value
                Case 2 : Return mainwindow.ud_border_top.value
                Case Else : Return mainwindow.ud_border_bottom.value
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Pin layouts of the boards: the lines of the overview text and the names of the eight input
    ''' pins (X1 X2 Y1 Y2 Z1 Z2 Sensor Fehler, as Eingangspins); "NC" marks an input the board
    ''' lacks.
    ''' </summary>
    Public Layout_Calleza As String() = {"D0: Dir X", "D1: Dir Y", "D2: Dir Z", "D3: Step X", "D4: Step Y", "D5: Step Z", "D8-D13: X1 X2 Y1 Y2 Z1 Z2"}
    Public Layout_GRBL As String() = {"D2: Step X", "D3: Step Y", "D4: Step Z", "D5: Dir X", "D6: Dir Y", "D7: Dir Z", "D8: Enable", "D9: Limit X", "D10: Limit Y", "D11: Limit Z", "D12: Spindle", "A5: Probe"}
    Public Layout_GRBL_Safe As String() = {"D2: Step X", "D3: Step Y", "D4: Step Z", "D5: Dir X", "D6: Dir Y", "D7: Dir Z", "D8: Enable", "D9: Limit X", "D10: Limit Y", "D12: Limit Z", "D11: Spindle PWM", "A5: Probe"}
    Public Layout_GRBL_PWM As String() = {"D2: Step X", "D3: Step Y", "D4: Step Z", "D5: Dir X", "D6: Dir Y", "D7: Dir Z", "D8: Enable", "D9: Limit X", "D10: Limit Y", "D12: Limit Z", "D11: Spindle PWM", "D13: Spindle Dir", "A5: Probe"}
    Public Layout_GRBL_Laser As String() = {"D2: Step X", "D3: Step Y", "D4: Step Z", "D5: Dir X", "D6: Dir Y", "D7: Dir Z", "D8: Enable", "D9: Limit X", "D10: Limit Y", "D12: Limit Z", "D11: Laser PWM", "A5: Probe"}
    Public Layout_Ramps As String() = {"X: D54 Step, D55 Dir, D38 Enable", "Y: D60 Step, D61 Dir, D56 Enable", "Z: D46 Step, D48 Dir, D62 Enable", "Endstops: D3 D2 D14 D15 D18 D19"}
    Public Inputpins_Calleza As String() = {"D8", "D9", "D10", "D11", "D12", "D13", "NC", "NC"}
    Public Inputpins_GRBL As String() = {"D9", "NC", "D10", "NC", "D11", "NC", "A5", "NC"}
    Public Inputpins_GRBL_Safe As String() = {"D9", "NC", "D10", "NC", "D12", "NC", "A5", "NC"}
    Public Inputpins_Ramps As String() = {"D3", "D2", "D14", "D15", "D18", "D19", "NC", "NC"}

#Region "Antasten"

    ''' <summary>
    ''' Selected probing task and the points collected for it; set_probemode clears the points on
    ''' every change.
    ''' </summary>
    Public probemode As e_probemode = e_probemode.none
    Public probepoints As New List(Of s_punkt)
    Public surface As c_surface

    Sub set_probemode(ByVal mode As e_probemode)
        probemode = mode
        probepoints.Clear()
    End Sub

    ''' <summary>
    ''' Stores the current position in mm, with the webcam offset while the webcam is active; r
    ''' carries the probe radius as in add_messpunkt.
    ''' </summary>
    Sub add_probe_point(ByVal radius As Single)
        Dim p As punktstruktur = punkt_create(Me.pos.p_mm.x, Me.pos.p_mm.y, Me.pos.p_mm.z, radius)
        If dialog_controller.btn_webcam.aktiv Then p = punkt_plus(p, webcamverschiebung())
        probepoints.Add(p)
    End Sub

    ''' <summary>
    ''' Makes p the origin of X and Y and moves the stored probe points with it.
    ''' </summary>
    Sub shift_to_zero(ByVal p As s_punkt)
        Dim verschiebung As punktstruktur = p
        shift_xy(verschiebung)
        For i = 0 To probepoints.Count - 1
            probepoints(i) = punkt_minus(probepoints(i), verschiebung)
        Next
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' One text per point for the help text, "-" for a point not yet probed.
    ''' </summary>
    Function list_probepoints(ByVal anzahl As Integer) As List(Of String)
        Dim result As New List(Of String)
        For i = 0 To anzahl - 1
            If i < probepoints.Count Then
                result.Add(point2text(probepoints(i)))
            Else
                result.Add("-")
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Appends "-" for a missing point, else the point as text.
    ''' </summary>
    Sub listpoint(ByVal p As s_punkt, ByVal fehlt As Boolean, ByVal liste As List(Of String))
        If fehlt Then
            liste.Add("-")
        Else
            liste.Add(point2text(p))
        End If
    End Sub

    ''' <summary>
    ''' X and Y with three decimals; Z is left out.
    ''' </summary>
    Function point2text(ByVal p As punktstruktur) As String
        Return "X " & Format(p.x, "0.000") & "  Y " & Format(p.y, "0.000")
    End Function

    ''' <summary>
    ''' Moves one axis in 0.1 mm steps until the probe input (Eingangspins.Sensor, cleared =
    ''' active) reports contact or max_mm is travelled. Returns True on contact.
    ''' </summary>
    Function probe(ByVal achse As axis, ByVal richtung As Integer, ByVal feed As Single, ByVal max_mm As Single) As Boolean
        Dim schritt As New split_punkt
        ' 0.1 mm rounded to whole steps, with the sign of richtung.
        schritt.dp(achse) = mm2steps(0.1F) * Math.Sign(richtung)
        ' max_mm/0.1 + 1 passes, for example 501 for 50 mm. The sensor is read before each step,
        ' and each step is a complete ramped move.
        For i = 0 To CInt(max_mm / 0.1F)
            If Not enabled Then Return False
            If get_schalterstatus(Eingangspins.Sensor) Then Return True
            move_rel(schritt.X, schritt.Y, schritt.Z, feed)
            Application.DoEvents()
        Next
        Return False
    End Function

    ''' <summary>
    ''' Probes the chosen axes against a touch block: Z downwards, then X and Y towards the block.
    ''' The touched axis gets the block height (Z) or the tool radius before the block face (X,
    ''' Y), and the tool lifts off again. The controller has no A axis, so a is not probed.
    ''' </summary>
    Sub autozero(ByVal radius As Single, ByVal tastblock_tiefe As Single, ByVal x As Boolean, ByVal y As Boolean, ByVal z As Boolean, ByVal a As Boolean)
        If Not enabled Then hinweisbox("hw_cnc_disabled", Nothing) : Exit Sub
        ' All probes run under the programm mode, so the timers and the interpreter stay out.
        If Not controller_lock(controllermodes.programm) Then Exit Sub
        If z AndAlso probe(axis.Z, -1, f_min_cnc, 50) Then
            set_pos(axis.Z, tastblock_tiefe)
            move_rel_mm(0, 0, 2, f_min_cnc)
        End If
        If x AndAlso probe(axis.X, +1, f_min_cnc, 50) Then
            set_pos(axis.X, -radius)
            move_rel_mm(-2, 0, 0, f_min_cnc)
        End If
        If y AndAlso probe(axis.Y, +1, f_min_cnc, 50) Then
            set_pos(axis.Y, -radius)
            move_rel_mm(0, -2, 0, f_min_cnc)
        End If
        controller_freigeben()
    End Sub

    ''' <summary>
    ''' The heights probed over a grid; scanning is True while scan_surface runs.
    ''' </summary>
    Class c_surface
        Public scanning As Boolean = False
        Public raster As Single
        Public punkte As New List(Of punktstruktur)
    End Class

    ''' <summary>
    ''' Probes the area of the loaded program (or the current point alone) row by row at the grid
    ''' distance: down at probe_speed until contact, record the height, lift by retract, and move
    ''' on at scan_speed. dialog_surface.escape stops the scan.
    ''' </summary>
    Sub scan_surface(ByVal raster As Single, ByVal retract As Single, ByVal probe_speed As Single, ByVal scan_speed As Single)
        If Not enabled Then hinweisbox("hw_cnc_disabled", Nothing) : Exit Sub
        If raster <= 0 Then Exit Sub
        If Not controller_lock(controllermodes.programm) Then Exit Sub
        surface = New c_surface
        surface.scanning = True
        surface.raster = raster
        Dim start As punktstruktur = pos.p_mm
        Dim breite As Single = 0
        Dim höhe As Single = 0
        If nc_data.Count > 0 Then
            breite = bereich.max.x - bereich.min.x
            höhe = bereich.max.y - bereich.min.y
        End If
        ' floor(height/raster) + 1 rows of floor(width/raster) + 1 points; for example, 100 by 40
        ' at raster 10 gives 55 points. Without a program, only the start point.
        For iy = 0 To CInt(Math.Floor(höhe / raster))
            For ix = 0 To CInt(Math.Floor(breite / raster))
                If dialog_surface.escape OrElse Not enabled Then Exit For
                ' Grid points are relative to the start position, at scan_speed. The tool only
                ' rises by retract between points.
                xy_abs(mm2steps(start.x + ix * raster), mm2steps(start.y + iy * raster), scan_speed)
                If probe(axis.Z, -1, probe_speed, 50) Then
                    surface.punkte.Add(pos.p_mm)
                End If
                move_rel_mm(0, 0, retract, scan_speed)
            Next
            If dialog_surface.escape OrElse Not enabled Then Exit For
        Next
        controller_freigeben()
    End Sub

#End Region

#End Region

#Region "Analogeingänge"
    Public ADCs As New c_adc_einstellungen
    Public State As New c_adc_zustand

    ''' <summary>
    ''' A raw reading (fraction of 65536 of Vref) in the user's unit, through the input's two-point
    ''' calibration.
    ''' </summary>
    Public Function Raw2User(ByVal raw As Integer, ByVal index As Integer) As Double
        ' For example, raw 32768 with Vref 5 gives 2.5 V; calibration 0 V → 0 and 5 V → 100 then
        ' gives 50.
        Dim volt As Double = raw / 65536 * ADCs.Vref(index)
        Return ADCs.W1(index) + (volt - ADCs.V1(index)) * (ADCs.W2(index) - ADCs.W1(index)) / (ADCs.V2(index) - ADCs.V1(index))
    End Function
#End Region

End Class
