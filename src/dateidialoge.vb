''' <summary>
''' The program's file dialogs. After openfiledialog/savefiledialog returned True the chosen file
''' is dlg_file_open.FileName / dlg_file_save.FileName.
''' </summary>
Public Module dateidialoge

    Public dlg_file_open As New OpenFileDialog
    Public dlg_file_save As New SaveFileDialog

    ''' <summary>
    ''' Which files a dialog offers.
    ''' </summary>
    Public Enum filter
        ''' <summary>Projects and everything that can be opened or inserted.</summary>
        calleza
        ''' <summary>Drawings and pictures (update of the drawing).</summary>
        drawings
        ''' <summary>Project files.</summary>
        e8
        ''' <summary>Tool lists.</summary>
        tl
        ''' <summary>Older tool lists.</summary>
        werkzeug
        ''' <summary>Machine (controller) presets.</summary>
        cp
        ''' <summary>Postprocessors.</summary>
        pp
        ''' <summary>Pictures.</summary>
        pic
        ''' <summary>A program to start (webcam).</summary>
        ProgrammExe
        ''' <summary>CNC programs written by the program.</summary>
        nc_programm
        ''' <summary>CNC programs to run on the controller.</summary>
        ncdaten
    End Enum

    Function filtertext(ByVal f As filter) As String
        Select Case f
            Case filter.calleza
                Return "Calleza (*.e8;*.dxf;*.plt;*.svg;*.stl;*.nc;*.jpg;*.png;*.gif)|*.e8;*.dxf;*.plt;*.svg;*.stl;*.nc;*.jpg;*.png;*.gif|*.*|*.*"
            Case filter.drawings
                Return "DXF, HPGL, SVG, STL (*.dxf;*.plt;*.svg;*.stl;*.jpg;*.png;*.gif)|*.dxf;*.plt;*.svg;*.stl;*.jpg;*.png;*.gif|*.*|*.*"
            Case filter.e8
                Return "Calleza (*.e8)|*.e8"
            Case filter.tl
                Return "*.tl|*.tl"
            Case filter.werkzeug
                Return "*.wzl|*.wzl"
            Case filter.cp
                Return "*.cp|*.cp"
            Case filter.pp
                Return "*.pp|*.pp"
            Case filter.pic
                Return "*.jpg;*.png;*.gif|*.jpg;*.png;*.gif"
            Case filter.ProgrammExe
                Return "*.exe|*.exe|*.*|*.*"
            Case Else
                Return "*.nc;*.cnc;*.tap;*.txt|*.nc;*.cnc;*.tap;*.txt|*.*|*.*"
        End Select
    End Function

    ''' <summary>
    ''' Lets the user pick a file to open; True when one was picked.
    ''' </summary>
    Public Function openfiledialog(ByVal f As filter, ByVal verzeichnis As String) As Boolean
        dlg_file_open.Filter = filtertext(f)
        dlg_file_open.FileName = ""
        If verzeichnis <> "" Then dlg_file_open.InitialDirectory = verzeichnis
        Return dlg_file_open.ShowDialog() = DialogResult.OK
    End Function

    ''' <summary>
    ''' Lets the user pick a file to save to, offering the name vorschlag; endung is added when the
    ''' name has none. True when one was picked.
    ''' </summary>
    Public Function savefiledialog(ByVal f As filter, ByVal verzeichnis As String, Optional ByVal vorschlag As String = "", Optional ByVal endung As String = "") As Boolean
        dlg_file_save.Filter = filtertext(f)
        dlg_file_save.FileName = vorschlag
        If endung <> "" Then dlg_file_save.DefaultExt = endung.TrimStart("."c)
        If verzeichnis <> "" Then dlg_file_save.InitialDirectory = verzeichnis
        Return dlg_file_save.ShowDialog() = DialogResult.OK
    End Function

End Module
