''' <summary>
''' The view of the drawing area (global scr in modul_paint). A drawing point x lands on screen at
''' center.x - scroll.x + x * zoom (Umrechnungen).
''' </summary>
Public Class c_screen
    ''' <summary>
    ''' Pixels per mm.
    ''' </summary>
    Public zoom As Double = 1
    Public scroll As s_punkt
    ''' <summary>
    ''' Middle of the drawing area in pixels; set by the main window on resize.
    ''' </summary>
    Public center As s_punkt
    ''' <summary>
    ''' Rotation of the 3D simulation view about x, y, z in degrees.
    ''' </summary>
    Public rotation As stuct_punkt.punktstruktur
    ''' <summary>
    ''' Grid in x and y (mm) used when points snap to the grid.
    ''' </summary>
    Public raster As stuct_punkt.punktstruktur = punkt_create(10, 10, 0, 0)
    ''' <summary>
    ''' Size of the raw material (work area) in x and y.
    ''' </summary>
    Public rohmaterial As stuct_punkt.punktstruktur
    ''' <summary>
    ''' Scroll that the middle mouse button has dragged but not yet applied.
    ''' </summary>
    Public tempshift As s_punkt
    ''' <summary>
    ''' True while the distance measurement is shown.
    ''' </summary>
    Public measure As Boolean = False
    ''' <summary>
    ''' While True nothing is painted (long calculations).
    ''' </summary>
    Public suppress_paint As Boolean = False

    Public ReadOnly Property width As Integer
        Get
            Return CInt(center.x * 2)
        End Get
    End Property

    Public ReadOnly Property height As Integer
        Get
            Return CInt(center.y * 2)
        End Get
    End Property
End Class
