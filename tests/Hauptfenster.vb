''' <summary>
''' Test helper: the program started as its start does (the application's Startup steps, then the
''' main window shown, whose Load runs init), and the modal dialogs a call opens, closed and named.
''' </summary>
Friend Module Hauptfenster

    Private ReadOnly flags As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Instance
    Private ReadOnly myproject As Type = GetType(mainwindow).Assembly.GetType("Calleza.My.MyProject")
    Private startup_gelaufen As Boolean

    ''' <summary>
    ''' The instance the program's own code means by the bare form name (My.Forms.X).
    ''' </summary>
    Public Function standardinstanz(ByVal name As String) As Object
        Dim forms As Object = myproject.GetProperty("Forms", flags).GetValue(Nothing, Nothing)
        Return forms.GetType.GetProperty(name, flags).GetValue(forms, Nothing)
    End Function

    ''' <summary>
    ''' The application's Startup event once a process, then the main window, shown as the
    ''' application framework shows it (again after a test has closed it); neustart runs the
    ''' Startup steps again, as the next start of the program does.
    ''' </summary>
    Public Function starten(Optional ByVal neustart As Boolean = False) As mainwindow
        If Not startup_gelaufen OrElse neustart Then
            startup_gelaufen = True
            Dim app As Object = myproject.GetProperty("Application", flags).GetValue(Nothing, Nothing)
            app.GetType.GetMethod("MyApplication_Startup", flags).Invoke(app, {Nothing, Nothing})
        End If
        Dim fenster As mainwindow = CType(standardinstanz("mainwindow"), mainwindow)
        If Not fenster.Visible Then
            dialoge_schliessen(Sub() fenster.Show())
        End If
        Return fenster
    End Function

    ''' <summary>
    ''' A protected event method of a control (OnClick, OnMouseUp …), called as Windows Forms calls it.
    ''' </summary>
    Public Sub aufrufen(ByVal c As Control, ByVal methode As String, ByVal e As EventArgs)
        c.GetType.GetMethod(methode, System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' A user's click on one of the program's buttons (they act on the mouse's release).
    ''' </summary>
    Public Sub klicken(ByVal c As Control, Optional ByVal taste As MouseButtons = MouseButtons.Left)
        aufrufen(c, "OnMouseUp", New MouseEventArgs(taste, 1, 1, 1, 0))
    End Sub

    ''' <summary>
    ''' Runs aktion; every modal form it opens is handed to antwort (when given) and then closed.
    ''' Returns the type names of those forms, in order.
    ''' </summary>
    Public Function dialoge_schliessen(ByVal aktion As Action, Optional ByVal antwort As Action(Of Form) = Nothing) As List(Of String)
        Dim gesehen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Modal AndAlso f.Visible Then
                                       gesehen.Add(f.GetType.Name)
                                       If antwort IsNot Nothing Then antwort(f)
                                       If f.Visible Then f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            aktion()
            Application.DoEvents()
        Finally
            t.Dispose()
        End Try
        Return gesehen
    End Function

    ''' <summary>Antwortet dem Dateidialog von Mono: Dateiname eintragen, "Save" (oder knopf) drücken.</summary>
    Public Function datei_im_dialog(ByVal ziel As String, Optional ByVal knopf As String = "Save") As Action(Of Form)
        Return Sub(d)
                   If d.GetType.Name <> "DialogForm" Then Exit Sub
                   Dim alle As New List(Of Control)
                   Dim sammeln As Action(Of Control) = Nothing
                   sammeln = Sub(c)
                                 alle.Add(c)
                                 For Each k As Control In c.Controls
                                     sammeln(k)
                                 Next
                             End Sub
                   sammeln(d)
                   alle.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ziel
                   alle.OfType(Of Button).First(Function(c) c.Text = knopf).PerformClick()
               End Sub
    End Function

    ''' <summary>Eine neue Zeichnung: das Quadrat 0..20 aus vier Linien.</summary>
    Public Sub quadrat_zeichnen()
        dxf = New c_dxf
        dxf.reset()
        dxf.add_line(0, 0, 20, 0)
        dxf.add_line(20, 0, 20, 20)
        dxf.add_line(20, 20, 0, 20)
        dxf.add_line(0, 20, 0, 0)
    End Sub

End Module
