''' <summary>
''' The program's global instances: the model, the machine, the view and the counters the main
''' window and its helpers read bare or as modul_mainwindow.X. They are created once with the
''' module, when the program first touches one of them at start.
''' </summary>
Public Module modul_mainwindow

    ''' <summary>
    ''' The G-code program and its simulation. The newer code names the same object cnc.
    ''' </summary>
    Public gcode As New g_code

    ''' <summary>
    ''' Inch is the system's length unit (en-US): the first tool and the DXF unit follow it.
    ''' </summary>
    Public Inch As Boolean = computer_inch()
    Public tools As New class_tools

    ''' <summary>
    ''' The toolpaths of the drawing. The newer code names the same object objekte; opening a file
    ''' replaces it through objekte.
    ''' </summary>
    Public fräsobjekte As New c_fraesobjekte
    Public dxf As New c_dxf
    Public stl As New c_stl
    Public halftoner As c_halftoner = Nothing
    Public controller As New class_controller

    ''' <summary>
    ''' The contour that is being drawn or picked up (temporary contour).
    ''' </summary>
    Public tk As New c_kontur
    Public maus As New c_maus
    Public einstellungen As New class_einstellungen
    Public einheiten As New class_units
    Public transform As New class_transform
    Public nullpunkt As stuct_punkt.punktstruktur
    Public pp As New c_postprozessor

    ''' <summary>
    ''' Licence state; read at start by the licence helper.
    ''' </summary>
    Public geometrie As New c_geometry
    Public punktsammler As New class_punktsammler
    Public abschneider As New class_Abschneider
    ''' <summary>
    ''' Automatic contour detection (traces the drawing's lines from a click).
    ''' </summary>
    Public automatik As New class_Automatik
    Public standards As New c_standards

    ''' <summary>
    ''' Counters kept with the licence and the registry (programs written, program starts).
    ''' </summary>
    Public progs_created As Double = 0
    Public runcount As Integer = 0

    ''' <summary>
    ''' True on the first start on this computer; set by the start before the main window loads.
    ''' </summary>
    Public firstrun As Boolean = False
    Public static_id As Double = 0
    ''' <summary>
    ''' True until the main window has finished loading.
    ''' </summary>
    Public startup As Boolean = True

    ''' <summary>
    ''' Kind of contour the current tool makes (part, hole, engraving …).
    ''' </summary>
    Public konturtyp As kt = kt.none
    ''' <summary>
    ''' Step within a multi-click working mode (e.g. align, stamp); 0 = first click.
    ''' </summary>
    Public arbeitsschritt As Integer = 0
    ''' <summary>
    ''' Zero point of a 3D mask (STL mask mode).
    ''' </summary>
    Public maskennullpunkt As stuct_punkt.punktstruktur
    ''' <summary>
    ''' The text object being written with the text tool.
    ''' </summary>
    Public aktuellertext As c_text = Nothing
    Public last_open_file As String = ""

    ''' <summary>
    ''' True when toolpaths are selected (commands on the selection need one).
    ''' </summary>
    Public Function check_markiert() As Boolean
        Return fräsobjekte.count_selected() > 0
    End Function

    ''' <summary>
    ''' True when exactly one toolpath is selected.
    ''' </summary>
    Public Function check_only_one_selected() As Boolean
        Return fräsobjekte.count_selected() = 1
    End Function

    ''' <summary>
    ''' True when a drawing is loaded that toolpaths can be made on.
    ''' </summary>
    Public Function check_zeichnung() As Boolean
        Return dxf.z_lines > 0 OrElse dxf.ellipsen.Count > 0
    End Function

    ''' <summary>
    ''' Hides the dialogs of the previous program mode; the main window and the tool list stay. An
    ''' open message is closed (infobox_close): under Mono a hidden one no longer closes when it is
    ''' next shown as a question.
    ''' </summary>
    Public Sub close_dialogs()
        infobox_close()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f IsNot My.Forms.mainwindow AndAlso Not TypeOf f Is dialog_tool_list Then f.Hide()
        Next
    End Sub

    ''' <summary>
    ''' True when the drawing has toolpaths.
    ''' </summary>
    Public Function check_objekte() As Boolean
        Return fräsobjekte.items.Count > 0
    End Function

    Public Property objekte As c_fraesobjekte
        Get
            Return fräsobjekte
        End Get
        Set(value As c_fraesobjekte)
            fräsobjekte = value
        End Set
    End Property

    Public ReadOnly Property cnc As g_code
        Get
            Return gcode
        End Get
    End Property

End Module
