' Stand-in for the CNC controller board (not part of the program). It serves the one-byte command
' protocol of src/class_controller.vb on a pseudo-terminal, answering from its own state: position,
' program queue, status and error bits, spindle, the settings and ramps it was flashed with, and the
' STK500v1 bootloader subset the upload uses (told apart by the first byte: bootloader opcodes are
' 0x30 and above). The pty is opened through DllImport of libc posix_openpt/grantpt/unlockpt/ptsname;
' its path is printed and linked under the name given as first argument (default /dev/ttyUSB9, a
' name Mono's SerialPort.GetPortNames lists) and /tmp/ttyCNC0. The program side needs
' libserialshim.so preloaded (serialshim.c) for Mono to open a pty.
Module controller_stub

    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function posix_openpt(flags As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function grantpt(fd As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function unlockpt(fd As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function ptsname(fd As Integer) As IntPtr
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True, EntryPoint:="open")>
    Function c_open(path As String, flags As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True, EntryPoint:="read")>
    Function c_read(fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True, EntryPoint:="write")>
    Function c_write(fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function tcgetattr(fd As Integer, buf As Byte()) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function tcsetattr(fd As Integer, action As Integer, buf As Byte()) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Sub cfmakeraw(buf As Byte())
    End Sub
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function symlink(target As String, linkpath As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Function unlink(path As String) As Integer
    End Function

    Const O_RDWR As Integer = 2
    Const O_NOCTTY As Integer = &H100

    Dim master As Integer
    Dim lock As New Object

    ' Settings as flashed (Identify bytes 32-63) and the flash image the bootloader writes.
    Dim flash(32767) As Byte
    Dim flashed As Boolean = False
    Dim default_settings() As Integer = {1600, 5, 5, 50, 50, 50, 1, 1}

    ' Device state.
    Dim position(2) As Long
    Dim akku(2) As Integer
    Dim status_pause As Boolean
    Dim fehlerbits As Byte = 0
    Dim läuft As Boolean = False
    Dim queue As New List(Of Byte())
    Dim aktuell() As Byte = Nothing
    Dim aktuell_rest As Integer = 0
    Dim manual_speed As Integer = 0
    Dim manual_add(2) As Integer
    Dim manual_dir As Byte = 0
    Dim manual_last As DateTime = DateTime.Now
    Dim manual_restticks As Double = 0
    Dim spindel As Boolean = False
    Dim spindel_pwm As Byte = 0
    Dim adresse As Integer = 0

    Const cnc_ticks_per_s As Double = 20000

    Sub Main(args() As String)
        Dim link As String = If(args.Length > 0, args(0), "/dev/ttyUSB9")
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("no pseudo-terminal")
            Environment.Exit(1)
        End If
        Dim slave As String = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(ptsname(master))
        ' The stand-in keeps the slave open itself, raw, so the program may close and reopen it.
        Dim slavefd As Integer = c_open(slave, O_RDWR Or O_NOCTTY)
        Dim t(255) As Byte
        tcgetattr(slavefd, t) : cfmakeraw(t) : tcsetattr(slavefd, 0, t)
        tcgetattr(master, t) : cfmakeraw(t) : tcsetattr(master, 0, t)
        For Each l In {link, "/tmp/ttyCNC0"}
            unlink(l)
            If symlink(slave, l) <> 0 Then Console.Error.WriteLine("cannot link " & l)
        Next
        Console.WriteLine(slave & " " & link)
        Console.Out.Flush()
        Dim worker As New System.Threading.Thread(AddressOf abarbeiten)
        worker.IsBackground = True
        worker.Start()
        Try
            Do
                befehl(lesen())
            Loop
        Finally
            unlink(link)
        End Try
    End Sub

    Function lesen() As Byte
        Dim b(0) As Byte
        Do
            Dim n As Long = c_read(master, b, New IntPtr(1)).ToInt64
            If n = 1 Then Return b(0)
            ' EIO while no one holds the slave open: wait for the program.
            System.Threading.Thread.Sleep(5)
        Loop
    End Function

    Function lesen(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        For i = 0 To n - 1
            r(i) = lesen()
        Next
        Return r
    End Function

    Sub senden(ParamArray daten() As Byte)
        c_write(master, daten, New IntPtr(daten.Length))
    End Sub

    Function settings(i As Integer) As Integer
        If Not flashed Then Return default_settings(i)
        Return BitConverter.ToInt32(flash, 1504 + i * 4)
    End Function

    Sub befehl(c As Byte)
        Select Case c
            Case 0 ' Reset
                SyncLock lock
                    queue.Clear() : aktuell = Nothing : läuft = False : status_pause = False
                    manual_speed = 0 : spindel = False
                    fehlerbits = fehlerbits Or 1
                End SyncLock
            Case 1 ' Identify
                Dim r(63) As Byte
                Dim name As String = "Calleza Control 1.0".PadRight(32)
                For i = 0 To 31 : r(i) = CByte(AscW(name(i))) : Next
                For i = 0 To 7
                    Array.Copy(BitConverter.GetBytes(settings(i)), 0, r, 32 + i * 4, 4)
                Next
                senden(r)
            Case 2 ' Unlock
                lesen(20)
                SyncLock lock
                    fehlerbits = fehlerbits And Not CByte(1 Or 2)
                End SyncLock
            Case 3 ' Get_Kommandorest
                SyncLock lock
                    senden(CByte(Math.Min(255, Math.Max(0, aktuell_rest \ 4))))
                End SyncLock
            Case 4 ' Prog_data
                Dim e() As Byte = lesen(5)
                SyncLock lock
                    If queue.Count < 255 Then queue.Add(e)
                End SyncLock
            Case 5 ' Prog_start
                SyncLock lock
                    läuft = True : status_pause = False
                End SyncLock
            Case 6 ' Prog_pause
                SyncLock lock
                    läuft = False : status_pause = True
                End SyncLock
            Case 7 ' Motion_Update
                Dim m() As Byte = lesen(7)
                senden(manual_update(m))
            Case 8 ' Spindle_speed
                spindel_pwm = lesen()
            Case 9 : spindel = True
            Case 10 : spindel = False
            Case 11 ' Get_short_state
                SyncLock lock
                    Dim s As Byte = 0
                    If manual_speed > 0 Then s = s Or CByte(1)
                    If läuft AndAlso (aktuell IsNot Nothing OrElse queue.Count > 0) Then s = s Or CByte(2)
                    If status_pause Then s = s Or CByte(4)
                    If fehlerbits <> 0 Then s = s Or CByte(32)
                    senden(s, CByte(255 - queue.Count))
                End SyncLock
            Case 12 ' Get_Error
                senden(fehlerbits)
            Case 13 ' Get_Endschalterstatus: all switches ok, no input active
                senden(&H3F, &HFF)
            Case 14 ' Singlestep
                Dim b As Byte = lesen()
                SyncLock lock
                    For a = 0 To 2
                        If (b And (8 << a)) <> 0 Then position(a) += If((b And (1 << a)) <> 0, -1, 1)
                    Next
                End SyncLock
            Case 15 ' Config
                lesen(4)
            Case 16 ' Manual_Motion_reset
                SyncLock lock
                    manual_speed = 0 : manual_restticks = 0
                    akku(0) = 0 : akku(1) = 0 : akku(2) = 0
                End SyncLock
            Case &H30, &H41, &H50, &H51, &H55, &H64, &H75
                bootloader(c)
            Case Else
                SyncLock lock
                    fehlerbits = fehlerbits Or CByte(8)
                End SyncLock
        End Select
    End Sub

    ''' <summary>
    ''' The manual ramp entry of a speed index as flashed (a 2 MHz timer reload), as step rate.
    ''' </summary>
    Function manual_hz(index As Integer) As Double
        If index <= 0 Then Return 0
        If flashed Then
            Dim v As Integer = flash(16896 + index * 2) * 256 + flash(16896 + index * 2 + 1)
            If v > 0 AndAlso v < 65536 Then Return 2000000.0 / (65536 - v)
        End If
        Return 100 + index * 2
    End Function

    Function manual_update(m() As Byte) As Byte()
        SyncLock lock
            Dim jetzt As DateTime = DateTime.Now
            manual_restticks += (jetzt - manual_last).TotalSeconds * manual_hz(manual_speed) * 4
            manual_last = jetzt
            Dim ticks As Integer = CInt(Math.Min(65535, Math.Floor(manual_restticks)))
            manual_restticks -= ticks
            ' Steps are made with the previous update's add values and direction.
            schritte(ticks, manual_add, manual_dir)
            manual_add(2) = m(0) : manual_add(1) = m(1) : manual_add(0) = m(2)
            manual_speed = (m(3) * 256 + m(4)) \ 8
            manual_dir = m(5)
            If manual_speed = 0 Then manual_restticks = 0
            Return {CByte(ticks And 255), CByte(ticks >> 8)}
        End SyncLock
    End Function

    Sub schritte(ticks As Integer, add() As Integer, dirbits As Byte)
        For a = 0 To 2
            akku(a) += ticks * add(a)
            Dim n As Integer = akku(a) \ 256
            akku(a) -= n * 256
            position(a) += If((dirbits And (1 << a)) <> 0, -n, n)
        Next
    End Sub

    ''' <summary>
    ''' Runs the queued program entries at a fixed tick rate while started and not paused.
    ''' </summary>
    Sub abarbeiten()
        Do
            Dim schlaf As Integer = 2
            SyncLock lock
                If läuft Then
                    If aktuell Is Nothing AndAlso queue.Count > 0 Then
                        aktuell = queue(0) : queue.RemoveAt(0)
                        aktuell_rest = aktuell(1)
                        akku(0) = 0 : akku(1) = 0 : akku(2) = 0
                    End If
                    If aktuell IsNot Nothing Then
                        Dim n As Integer = Math.Min(aktuell_rest, CInt(cnc_ticks_per_s * 0.002))
                        schritte(n, {CInt(aktuell(2)), CInt(aktuell(3)), CInt(aktuell(4))}, CByte(aktuell(0) And 7))
                        aktuell_rest -= n
                        If aktuell_rest <= 0 Then aktuell = Nothing
                    End If
                End If
            End SyncLock
            System.Threading.Thread.Sleep(schlaf)
        Loop
    End Sub

    ''' <summary>
    ''' The STK500v1 subset of the upload: each request ends with 0x20; 0x14 ... 0x10 answers it.
    ''' </summary>
    Sub bootloader(c As Byte)
        Select Case c
            Case &H30, &H50
                lesen()
                senden(&H14, &H10)
            Case &H51
                lesen()
                senden(&H14, &H10)
                ' Leaving programming mode starts the new firmware with its settings.
                flashed = True
                SyncLock lock
                    fehlerbits = fehlerbits Or CByte(1)
                End SyncLock
            Case &H41
                Dim p As Byte = lesen()
                lesen()
                senden(&H14, CByte(4), &H10)
            Case &H75
                lesen()
                senden(&H14, &H1E, &H95, &HF, &H10)
            Case &H55
                Dim a() As Byte = lesen(3)
                adresse = (a(0) + a(1) * 256) * 2
                senden(&H14, &H10)
            Case &H64
                Dim h() As Byte = lesen(3)
                Dim länge As Integer = h(0) * 256 + h(1)
                Dim daten() As Byte = lesen(länge)
                lesen()
                If adresse + länge <= flash.Length Then Array.Copy(daten, 0, flash, adresse, länge)
                senden(&H14, &H10)
        End Select
    End Sub

End Module
