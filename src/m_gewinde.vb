' Keeps the global thread list and moves it to and from a binary file, optionally together with
' the tools its threads reference. Saving writes version 8000, the thread count and each thread,
' then the count and records of referenced tools; loading reads them back in the same order. An
' import with tools merges unknown tools, refreshes the thread and tool dialogs and saves the
' threads to f_th. When nothing was loaded, built-in defaults from the Gewinde resource are filled
' in.
Imports Microsoft.VisualBasic.FileIO.FileSystem

Module m_gewinde
    Public gewindeliste As New List(Of c_gewinde)

    Sub save_gewindeliste(dateiname As String, include_tools As Boolean)
        Dim w As New writefile(dateiname, False)
        If Not w.invalid Then
            w.io(8000)
            w.io(gewindeliste.Count)
            For i = 0 To gewindeliste.Count - 1
                gewindeliste.Item(i).opensave(Nothing, w)
            Next

            If include_tools Then
                Dim l As New List(Of c_toolitem)
                For Each t As c_toolitem In tools.items
                    ' Only tools whose guid appears in some thread's hole, pin, chamfer or thread
                    ' field are written.
                    If gewinde_tool_required(t.guid) Then l.Add(t)
                Next
                w.io(l.Count)
                For Each t As c_toolitem In l
                    t.save(w)
                Next
            End If

        End If
        w.close()
    End Sub

    Sub open_gewindeliste(dateiname As String, include_tools As Boolean)
        gewindeliste.Clear()
        If file_exists(dateiname) Then
            Dim r As New readfile(dateiname, False)
            If Not r.invalid Then
                If versioncheck(r, 8000) Then
                    ' The loop bound is read once, so the count is consumed before the thread
                    ' records that follow it.
                    For i = 0 To r.readint32 - 1
                        gewindeliste.Add(New c_gewinde(r))
                    Next
                    If include_tools Then
                        For i = 0 To r.readint32 - 1
                            Dim t As New c_toolitem(r)
                            ' A tool already present by guid keeps its current record and the
                            ' imported one is discarded.
                            If Not tools.exists(t.guid) Then tools.items.Add(t)
                        Next
                        dialog_tool_list.Refresh()
                        dialog_threads.update_listen()
                        ' Fields are only set when the file held at least one thread.
                        If gewindeliste.Count > 0 Then dialog_threads.set_fields(gewindeliste.Item(0))
                        dialog_threads.Visible = True

                        ' Written without tools, so imported threads also end up in the file at
                        ' f_th.
                        save_gewindeliste(f_th, False)
                    End If
                End If
            End If
            r.close()
        End If

        Rem verschlüsseln und entschlüsseln
        For i = 0 To UBound(ck)
            ck(i) += i - 3
        Next

        If gewindeliste.Count <= 0 Then        'Standard-Gewinde laden
            Dim l As List(Of String) = split_lines(My.Resources.Gewinde)
            ' Index 0 is skipped as the header line. With a nominal diameter of 6, hole depth
            ' rounds to 12, chamfer width is 0.6, its step 0.06 and thread depth 11.
            For i = 1 To l.Count - 1
                Dim a() As String = l.Item(i).Split(";")
                Dim nt As New c_gewinde
                nt.name = a(0)
                nt.nenndurchmesser = s2d(a(1))
                nt.external = False
                nt.lefthand = False
                nt.hole = True
                nt.hole_tool = ""
                nt.hole_diameter = s2d(a(4))
                nt.hole_depth = Math.Round(nt.nenndurchmesser * 2)
                nt.kernloch_bohrer = s2d(a(7))
                nt.pin = True
                nt.pin_tool = ""
                nt.pin_diameter = s2d(a(3)) + 2 * s2d(a(5))
                nt.pin_depth = nt.hole_depth
                nt.chamfer = True
                nt.chamfer_tool = ""
                nt.chamfer_width = nt.nenndurchmesser / 10
                nt.chamfer_dpp = nt.chamfer_width / 10
                nt.thread = True
                nt.thread_tool = ""
                nt.thread_height_internal = s2d(a(6))
                nt.thread_height_external = s2d(a(5))
                nt.thread_pitch = s2d(a(2))
                nt.thread_depth = nt.hole_depth - 1

                gewindeliste.Add(nt)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Falls through to False when no thread names the guid; an empty guid matches every thread
    ''' whose tool field is empty.
    ''' </summary>
    Function gewinde_tool_required(guid As String) As Boolean
        For Each g As c_gewinde In gewindeliste
            If g.hole_tool = guid OrElse g.pin_tool = guid OrElse g.chamfer_tool = guid OrElse g.thread_tool = guid Then Return True
        Next
    End Function
End Module
