''' <summary>
''' The 3D parameters (dialog_3d_parameters) as the main window opens them in mode STL_FREI.
''' </summary>
Public Class dialog_3d_frei
    Inherits dialog_3d_parameters
End Class
