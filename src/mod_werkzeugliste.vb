''' <summary>
''' Describes the columns of the tool list, one entry in spalten per e_spalte value (15 members,
''' matching indices 0 to 14). init_werkzeuglistenspalten must run before the list is drawn, because
''' it binds each column to a tool property, sets its initial hidden state and renders its header
''' icon. Each icon comes from bilderliste and is rendered once into a bitmap, so later drawing only
''' copies it.
''' </summary>
Public Module mod_werkzeugliste
    Public Structure s_spalte
        Public eigenschaft As e_tp
        Public bild As String
        Public drehung As Double
        Public imagebreite As Integer
        Public image As Bitmap
        Public breite As Integer
        Public links, mitte, rechts As Integer
        Public hidden As Boolean
    End Structure
#Region "Spaltendefinitionen"
    Public Enum e_spalte
        number
        name
        diameter
        depth_per_pass
        plunge_angle
        feedrate
        plunge_feedrate
        rpm
        stepover
        loop_stepover
        loop_width
        loop_oscillation
        tip_angle
        search
        delete
    End Enum
    Public spalten(14) As s_spalte 'Message_Noinfo
    Public hidden(14) As Boolean 'Message_Noinfo

    ''' <summary>
    ''' Writes straight into the array element through With, so the column entry itself is updated.
    ''' </summary>
    Private Sub init_spalte(ByVal spalte As e_spalte, ByVal eigenschaft As e_tp, ByVal bild As String, ByVal drehung As Double, ByVal imagebreite As Integer, ByVal hidden As Boolean) 'Message_Noinfo
        With spalten(spalte)
            .eigenschaft = eigenschaft
            .bild = bild
            .drehung = drehung
            .imagebreite = imagebreite
            .hidden = hidden
            ' Icons are rendered at imagebreite wide and 20 high, turned by drehung degrees;
            ' columns with width 0 keep no image.
            If imagebreite > 0 Then .image = New c_vektorrenderer(bilderliste.get_vectorimage(bild)).render_bmp(imagebreite, 20, False, drehung, 1000, 1000)
        End With
    End Sub


    Public Sub init_werkzeuglistenspalten() 'Message_Noinfo

        init_spalte(e_spalte.number, e_tp.number, "", 0, 0, False)
        init_spalte(e_spalte.name, e_tp.name, "", 0, 0, False)
        init_spalte(e_spalte.diameter, e_tp.diameter, "", 0, 0, False)
        init_spalte(e_spalte.depth_per_pass, e_tp.depth_per_pass, "img_zustellung", 0, 22, False)
        ' One arrow bitmap serves three columns, turned −45° for plunge angle, 0° for feed and
        ' −90° for plunge feed.
        init_spalte(e_spalte.plunge_angle, e_tp.plunge_angle, "img_arrow", -45, 20, True)
        init_spalte(e_spalte.feedrate, e_tp.feedrate, "img_arrow", 0, 20, False)
        init_spalte(e_spalte.plunge_feedrate, e_tp.plunge_feedrate, "img_arrow", -90, 20, False)
        init_spalte(e_spalte.rpm, e_tp.rpm, "img_rotate", 0, 20, False)
        init_spalte(e_spalte.stepover, e_tp.stepover, "img_stepover", 0, 28, False)
        init_spalte(e_spalte.loop_stepover, e_tp.loop_stepover, "img_loop_stepover", 0, 30, True)
        init_spalte(e_spalte.loop_width, e_tp.loop_width, "img_loop_width", 0, 22, True)
        init_spalte(e_spalte.loop_oscillation, e_tp.loop_oscillation, "img_loop_oscillation", 0, 28, True)
        init_spalte(e_spalte.tip_angle, e_tp.tip_angle, "img_tip_angle", 0, 24, False)
        ' Search and delete both bind e_tp.guid; they differ only in the icon.
        init_spalte(e_spalte.search, e_tp.guid, "img_suchen", 0, 20, False)
        init_spalte(e_spalte.delete, e_tp.guid, "img_no", 0, 20, False)

    End Sub
#End Region
End Module
