Partial Module modul_paint

    ''' <summary>
    ''' The view of the drawing area: zoom, scroll, rotation, grid and work area.
    ''' </summary>
    Public scr As New c_screen

#Region "ruler"
    Public r_offen As Boolean = False
    Public r_Winkel As Double = 0
    Public ruler As Point = New Point(100, 100)
    Public ruler_basecolor As Color = Color.LightBlue
#End Region

#Region "pfade"
    ''' <summary>
    ''' Starts as Nothing until some code assigns a collection.
    ''' </summary>
    Public aktuelle_pfade As paramlist_collection
#End Region

End Module
