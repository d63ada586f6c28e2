''' <summary>
''' Saves and loads post-processor settings as a sequence of f.io fields after the number 6000,
''' which loading passes to versioncheck, so reading must follow the order of writing exactly.
''' Loading then updates units, the G-code setup and the controls. set_postprozessor loads a
''' built-in resource named "pp_" plus the name with spaces turned into underscores, matching the
''' names list_resources returns.
''' </summary>
Module m_postprozessor

    Public Sub set_postprozessor(name As String)
        Debug.Print("open pp " & name)
        modul_einstellungen.steuerung = name

        Dim d() As Byte = My.Resources.ResourceManager.GetObject("pp_" & name.Replace(" ", "_"))
        postprozessor_öffnen(New readfile(d), False)
    End Sub

    Public Sub postprozessor_speichern(dateiname As String)
        Dim outtext As String = ""
        Dim f As New writefile(dateiname)
        f.io(6000)

        With mainwindow

            f.io(pp.txt_start)
            ' Each slot keeps its position in the file; on loading, this second slot and the three
            ' empty strings below go into a throwaway variable.
            f.io(pp.txt_start)
            f.io(pp.txt_end)
            f.io(pp.txt_object)
            f.io(pp.txt_tool_change)
            f.io(outtext)
            f.io(outtext)
            f.io(outtext)
            f.io(.chk_z_invert.checked)
            f.io(pp.use_arcs)
            f.io(pp.arc_coordinates_relative)
            f.io(pp.txt_laser_on)
            f.io(pp.txt_laser_off)
            f.io(pp.dateiendung)
        End With

        ' Units are stored as single bytes.
        f.io(CByte(einheiten.länge_cnc))
        f.io(CByte(einheiten.vorschub_cnc))

        gcode.setup.save(f)

        f.close()
    End Sub

    Public Function postprozessor_öffnen(f As readfile, calleza As Boolean) As Boolean
        Dim a As String = ""
        If Not versioncheck(f, 6000, False) Then
            f.close()
            Exit Function
        End If

        With mainwindow
            f.io(pp.txt_start)
            f.io(a)
            f.io(pp.txt_end)
            f.io(pp.txt_object)
            f.io(pp.txt_tool_change)
            f.io(a)
            f.io(a)
            f.io(a)
            f.io(.chk_z_invert.checked)
            f.io(pp.use_arcs)
            f.io(pp.arc_coordinates_relative)
            f.io(pp.txt_laser_on)
            f.io(pp.txt_laser_off)
            f.io(pp.dateiendung)
        End With

        f.io(einheiten.länge_cnc)
        f.io(einheiten.vorschub_cnc)
        ' With calleza set, the loaded CNC units are replaced by the program's own length and feed
        ' units.
        If calleza Then
            einheiten.länge_cnc = einheiten.länge_calleza
            einheiten.vorschub_cnc = einheiten.vorschub_calleza

        End If

        ' The unit change event runs before the G-code setup is read and before the controls are
        ' refreshed.
        Events.Unit_Change_Events.Unit_Change()
        gcode.setup.open(f)

        pp.set_steuerelemente()
        mainwindow.set_einstellungen()
        f.close()
        Return True
    End Function

    Public Function postprozessor_öffnen(dateiname As String) As Boolean
        ' A missing file returns False without reading.
        If System.IO.File.Exists(dateiname) = False Then Exit Function

        Return postprozessor_öffnen(New readfile(dateiname), False)
    End Function

    Function list_resources(prefix As String) As List(Of String)
        Dim l As New List(Of String)
        Dim resourceSet As Resources.ResourceSet = My.Resources.ResourceManager.GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, True)
        For Each resource As DictionaryEntry In resourceSet
            ' Three characters are compared with prefix plus underscore, so only a two-letter
            ' prefix matches: "pp_My_Control" yields "My Control".
            If resource.Key.ToString.Substring(0, 3) = prefix & "_" Then l.Add(resource.Key.ToString.Substring(3).Replace("_", " "))
        Next
        l.Sort()

        Return l
    End Function

End Module
