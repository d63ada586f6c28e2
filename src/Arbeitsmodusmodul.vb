''' <summary>
''' The working mode of the drawing area: which tool button is active and so what a click does.
''' </summary>
Public Module Arbeitsmodusmodul

    ''' <summary>
    ''' Working modes. The names are the tags of the tool buttons (parsed with [Enum].Parse), and
    ''' of the older property dialog's buttons without their "btn_" prefix.
    ''' </summary>
    Public Enum am
        none
        selektieren
        island
        outside
        inside
        engraving
        carve
        text
        text_border
        drill
        circular_pocket
        thread
        code
        zero
        order
        start
        lead_in
        tab
        overcut
        transform_move
        transform_rotate
        transform_flip_h
        transform_flip_v
        transform_scale
        transform_align
        transform_tile
        transform_stamp
        stl
        stl_select_area
        stl_deselect_area
        cnc_einmessen
        ''' <summary>
        ''' The older dialogs' names of the same modes: same values, so a click in either runs the
        ''' same case.
        ''' </summary>
        teil = outside
        loch = inside
        insel = island
        gravur = engraving
        verschieben = transform_move
        drehen = transform_rotate
        kacheln = transform_tile
        anbinden = tab
        anfahrpunkt = lead_in
        startpunkt = start
        eckenfreifräsen = overcut
    End Enum

    Public arbeitsmodus As am = am.none

    ''' <summary>
    ''' While True the working mode stays as it is (the order dialog sets it for its mode and
    ''' clears it when it leaves).
    ''' </summary>
    Public am_blockieren As Boolean = False

    ''' <summary>
    ''' How a new contour is made: automatically, by following a contour, by adding points or by
    ''' cutting one off.
    ''' </summary>
    Public Erzeugungsmodus As enumerationen.em = enumerationen.em.none

    ''' <summary>
    ''' Switches to a working mode and shows the main window's tool buttons for it.
    ''' </summary>
    Public Sub arbeitsmodusstarten(ByVal modus As am, Optional ByVal zurücksetzen As Boolean = True)
        If Not arbeitsmodus_setzen(modus, zurücksetzen) Then Exit Sub
        mainwindow.update_steuerelemente()
        neuzeichnen()
    End Sub

    ''' <summary>
    ''' The older dialogs name the mode as text (the button name without "btn_").
    ''' </summary>
    Public Sub arbeitsmodusstarten(ByVal modus As String, Optional ByVal zurücksetzen As Boolean = True)
        arbeitsmodusstarten(CType([Enum].Parse(GetType(am), modus), am), zurücksetzen)
    End Sub

    ''' <summary>
    ''' The switch itself, without the window: returns False while the mode is blocked. With
    ''' zurücksetzen the unfinished work of the old mode (temporary contour, collected points, its
    ''' step, creation mode) is dropped; without it the mode changes and that work stays.
    ''' </summary>
    Public Function arbeitsmodus_setzen(ByVal modus As am, Optional ByVal zurücksetzen As Boolean = True) As Boolean
        If am_blockieren Then Return False
        If zurücksetzen Then
            tk.clear()
            punktsammler.reset()
            arbeitsschritt = 0
        End If
        untermodi_setzen(modus)
        If zurücksetzen Then Erzeugungsmodus = erzeugungsmodus_von(modus_objekte)
        arbeitsmodus = modus
        konturtyp = konturtyp_von(modus, konturtyp)
        If modus = am.order Then am_blockieren = True
        Return True
    End Function

    ''' <summary>
    ''' The choices a working mode offers (their buttons show while they are not none) start at their
    ''' first one, the others are off: automatic or manual creation for the contour modes, the side
    ''' for engravings, point capture for the point modes, text and manual creation, toolpath or
    ''' drawing for selecting and transforming, the centre for aligning.
    ''' </summary>
    Private Sub untermodi_setzen(ByVal modus As am)
        Dim auswahl As Boolean = {am.selektieren, am.transform_move, am.transform_rotate, am.transform_flip_h, am.transform_flip_v,
                                  am.transform_scale, am.transform_align, am.transform_tile, am.transform_stamp}.Contains(modus)
        modus_text = wahl(modus = am.text, modus_text, e_textmodus.rectangular)
        modus_objekte = wahl(modus = am.outside OrElse modus = am.inside OrElse modus = am.engraving OrElse modus = am.carve OrElse
                             modus = am.stl_select_area OrElse modus = am.stl_deselect_area OrElse
                             modus_text = e_textmodus.shape, modus_objekte, e_objektmodus.auto)
        modus_gravur = wahl(modus = am.engraving, modus_gravur, e_gravurmodus.direct)
        m_transform.modus_selektion = wahl(auswahl, m_transform.modus_selektion, m_transform.e_selektionsmodus.toolpath)
        modus_align = wahl(modus = am.transform_align, modus_align, e_alignmodus.mm)
        Select Case modus
            Case am.drill, am.circular_pocket, am.thread, am.code, am.zero, am.text
                If punktsammler.modus = enumerationen.pm.none Then punktsammler.modus = enumerationen.pm.auto
            Case Else
                If modus_objekte = e_objektmodus.manual Then punktsammler.modus = enumerationen.pm.auto
        End Select
    End Sub

    ''' <summary>
    ''' A choice the mode offers keeps its value, or takes erste while it is none; a choice the mode
    ''' does not offer is none (the first member, 0, of each of these enums).
    ''' </summary>
    Private Function wahl(Of T As Structure)(ByVal angeboten As Boolean, ByVal wert As T, ByVal erste As T) As T
        If Not angeboten Then Return Nothing
        If wert.Equals(CType(Nothing, T)) Then Return erste
        Return wert
    End Function

    ''' <summary>
    ''' The older creation mode the clicks use (objekte.click) for the creation buttons' mode:
    ''' auto traces the clicked contour, manual adds the collected points.
    ''' </summary>
    Public Function erzeugungsmodus_von(ByVal modus As e_objektmodus) As enumerationen.em
        Select Case modus
            Case e_objektmodus.auto
                Return enumerationen.em.auto
            Case e_objektmodus.manual
                Return enumerationen.em.add_punkte
        End Select
        Return enumerationen.em.none
    End Function

    ''' <summary>
    ''' The contour type a tool button's mode creates; other modes keep the current one (text sets
    ''' its own). A 3D mask's selected area is an inside contour (milled within), a deselected
    ''' area an outside one (kept); stl_bitmap.add_maske reads them so.
    ''' </summary>
    Public Function konturtyp_von(ByVal modus As am, ByVal bisher As enumerationen.kt) As enumerationen.kt
        Select Case modus
            Case am.outside, am.teil
                Return enumerationen.kt.teil
            Case am.inside, am.loch
                Return enumerationen.kt.loch
            Case am.engraving, am.gravur
                Return enumerationen.kt.gravur
            Case am.carve
                Return enumerationen.kt.vcarve
            Case am.drill
                Return enumerationen.kt.bohrung
            Case am.circular_pocket
                Return enumerationen.kt.kreistasche
            Case am.thread
                Return enumerationen.kt.thread
            Case am.code
                Return enumerationen.kt.halt
            Case am.stl_select_area
                Return enumerationen.kt.loch
            Case am.stl_deselect_area
                Return enumerationen.kt.teil
        End Select
        Return bisher
    End Function

    ''' <summary>
    ''' After the selection is deleted nothing is left to transform: the transform modes fall
    ''' back to selecting and drop the copies they showed (tile, stamp), every other mode stays.
    ''' </summary>
    Public Sub arbeitsmodus_nach_löschen()
        If nach_löschen(arbeitsmodus) <> arbeitsmodus Then
            objekte.delete_temporary()
            arbeitsmodusstarten(am.selektieren, False)
        Else
            mainwindow.update_steuerelemente()
            neuzeichnen()
        End If
    End Sub

    ''' <summary>
    ''' The mode that follows a deletion of the selection.
    ''' </summary>
    Public Function nach_löschen(ByVal modus As am) As am
        Select Case modus
            Case am.transform_move, am.transform_rotate, am.transform_flip_h, am.transform_flip_v,
                 am.transform_scale, am.transform_align, am.transform_tile, am.transform_stamp,
                 am.verschieben, am.drehen, am.kacheln
                Return am.selektieren
        End Select
        Return modus
    End Function

    ''' <summary>
    ''' Ends a blocking step (a transform dialog, the preview): the mode may change again and the
    ''' main window takes input again.
    ''' </summary>
    Public Sub unblock()
        am_blockieren = False
        mainwindow.freigeben()
    End Sub

    ''' <summary>
    ''' Program mode switch for the dialogs; the main window does the work.
    ''' </summary>
    Public Sub modus_start(ByVal mode As progmode)
        mainwindow.modus_start(mode)
    End Sub

End Module
