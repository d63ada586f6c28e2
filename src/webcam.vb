''' <summary>
''' Starts the configured webcam program and lays two one-pixel crimson topmost forms over its
''' window as a crosshair. Each timer tick reads the window rectangle, trims the margins and centres
''' the lines. When the process has exited or its rectangle can't be read, close removes the forms
''' and clears the webcam button.
''' </summary>
Module webcam
    Friend WithEvents overlaytimer As New Timer
    Dim wc_process As Process
    Dim wc_rect As Rectangle
    Dim overlay_v, overlay_h As System.Windows.Forms.Form

    Public Function createoverlayform() As Form
        createoverlayform = New Form With {.TopMost = True, .FormBorderStyle = FormBorderStyle.None, .ShowIcon = False, .ShowInTaskbar = False, .BackColor = Color.Crimson}
        createoverlayform.Show()
        createoverlayform.Size = New Size(1, 1)
    End Function

    Sub show_overlay()
        overlay_v = createoverlayform()
        overlay_h = createoverlayform()
    End Sub

    Sub close()
        overlay_h.Close()
        overlay_v.Close()
        dialog_controller.btn_webcam.aktiv = False
    End Sub

    Private Sub overlaytimer_tick(sender As Object, e As EventArgs) Handles overlaytimer.Tick
        ' The timer stops during the tick and restarts only at its end, so an early exit leaves
        ' tracking off.
        overlaytimer.Enabled = False
        If wc_process.HasExited Then close() : Exit Sub
        Try
            wc_process.Refresh()
            ' The filled rectangle holds the right and bottom edges in Width and Height, which is
            ' why sizes below are taken as Width - X.
            NativeMethods.GetWindowRect(wc_process.MainWindowHandle, wc_rect)
        Catch ex As Exception
            close() 'Box ist evtl. verkleinert oder geschlossen worden
            Exit Sub
        End Try
        wc_rect.X += controller.webcam.margin(0)
        wc_rect.Y += controller.webcam.margin(2)
        wc_rect.Width -= controller.webcam.margin(1)
        wc_rect.Height -= controller.webcam.margin(3)
        ' With top 100 and bottom 500, the horizontal line sits at y 300.
        loc_size(overlay_h, wc_rect.X, wc_rect.Y + CInt((wc_rect.Height - wc_rect.Y) / 2), wc_rect.Width - wc_rect.X, 1)
        loc_size(overlay_v, wc_rect.X + CInt((wc_rect.Width - wc_rect.X) / 2), wc_rect.Y, 1, wc_rect.Height - wc_rect.Y)
        overlaytimer.Enabled = True
    End Sub

    Sub show_Webcam()
        If Not file_exists(controller.webcam.prog) Then hinweisbox("msg_no_webcam") : Exit Sub
        If wc_process Is Nothing OrElse wc_process.HasExited Then
            start_cam()
        Else
            NativeMethods.SetForegroundWindow(wc_process.MainWindowHandle)
        End If
        dialog_controller.btn_webcam.aktiv = True
    End Sub

    Sub start_cam()
        wc_process = Process.Start(New ProcessStartInfo(controller.webcam.prog) With {.WindowStyle = ProcessWindowStyle.Normal})
        ' Waiting until the program is idle lets the timer read its main window handle.
        wc_process.WaitForInputIdle()
        show_overlay()
        reset_timer(overlaytimer, 250)
    End Sub
End Module
