''' <summary>
''' Copy and paste of the selected toolpaths. The copy is a small file in the data folder (as the
''' project file stores toolpaths), so it survives until the next copy.
''' </summary>
Public Module open_save

    Function zwischenablage() As String
        Return dir_daten & "\zwischenablage.dat"
    End Function

    ''' <summary>
    ''' Writes the selected toolpaths (with the contour counters and texts) to the copy file.
    ''' </summary>
    Public Sub copy()
        Dim w As New writefile(zwischenablage(), False)
        w.io(c_version_projekt)
        fräsobjekte.write(w, True)
        w.close()
    End Sub

    ''' <summary>
    ''' Adds the copied toolpaths to the drawing; they become the selection. With an_maus the
    ''' pasted selection is moved so that its middle lies at the mouse.
    ''' </summary>
    Public Sub paste(ByVal an_maus As Boolean)
        If Not System.IO.File.Exists(zwischenablage()) Then Exit Sub
        Dim alt As Integer = fräsobjekte.items.Count
        Dim r As New readfile(zwischenablage(), False)
        Dim version As Integer = r.readint32()
        fräsobjekte.read(r, version)
        r.close()

        For i = 0 To fräsobjekte.items.Count - 1
            fräsobjekte.items(i).selected = i >= alt
        Next
        If an_maus AndAlso fräsobjekte.items.Count > alt Then
            Dim mitte As s_punkt = fräsobjekte.get_selektionsmitte()
            fräsobjekte.shift_selected(maus.p2.x - mitte.x, maus.p2.y - mitte.y)
        End If
        neuzeichnen()
    End Sub

End Module
