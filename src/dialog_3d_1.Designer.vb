<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_3d_preview
    Inherits my_dialog

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_3d_preview))
        Me.ud_stl_scale_x = New Calleza.updown()
        Me.nrm_weiter = New Calleza.callezabutton()
        Me.btn_stl_zurück = New Calleza.callezabutton()
        Me.btn_stl_links = New Calleza.callezabutton()
        Me.btn_stl_vor = New Calleza.callezabutton()
        Me.btn_stl_rechts = New Calleza.callezabutton()
        Me.btn_stl_drehen = New Calleza.callezabutton()
        Me.ud_stl_scale_y = New Calleza.updown()
        Me.ud_stl_scale_z = New Calleza.updown()
        Me.lst_arbeitsbereich = New Calleza.updown()
        Me.ct_vorschau_tip = New Calleza.colortext()
        Me.btn_stl_mirror_y = New Calleza.callezabutton()
        Me.btn_stl_mirror_x = New Calleza.callezabutton()
        CType(Me.nrm_weiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_zurück, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_links, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_vor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_rechts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_drehen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_mirror_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_mirror_x, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ud_stl_scale_x
        '
        Me.ud_stl_scale_x.a_automatik = False
        Me.ud_stl_scale_x.a_increase = -1!
        Me.ud_stl_scale_x.a_Liste = False
        Me.ud_stl_scale_x.a_max = 10000!
        Me.ud_stl_scale_x.a_min = 0.01!
        Me.ud_stl_scale_x.a_reihenfolgefeld = False
        Me.ud_stl_scale_x.a_standard = 70.0!
        Me.ud_stl_scale_x.a_textboxgröße = 80
        Me.ud_stl_scale_x.a_unit = Calleza.units.einheit.länge
        Me.ud_stl_scale_x.BackColor = System.Drawing.Color.White
        Me.ud_stl_scale_x.Location = New System.Drawing.Point(155, 5)
        Me.ud_stl_scale_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_stl_scale_x.Name = "ud_stl_scale_x"
        Me.ud_stl_scale_x.Size = New System.Drawing.Size(140, 25)
        Me.ud_stl_scale_x.TabIndex = 493
        '
        'nrm_weiter
        '
        Me.nrm_weiter.a_resourcefile = "img_arrow"
        Me.nrm_weiter.a_rotation = 0!
        Me.nrm_weiter.BackgroundImage = CType(resources.GetObject("nrm_weiter.BackgroundImage"), System.Drawing.Image)
        Me.nrm_weiter.deaktiviert = False
        Me.nrm_weiter.Location = New System.Drawing.Point(650, 148)
        Me.nrm_weiter.Name = "nrm_weiter"
        Me.nrm_weiter.Size = New System.Drawing.Size(140, 30)
        Me.nrm_weiter.TabIndex = 492
        Me.nrm_weiter.TabStop = False
        '
        'btn_stl_zurück
        '
        Me.btn_stl_zurück.a_resourcefile = "img_arrow"
        Me.btn_stl_zurück.a_rotation = -90.0!
        Me.btn_stl_zurück.BackgroundImage = CType(resources.GetObject("btn_stl_zurück.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_zurück.deaktiviert = False
        Me.btn_stl_zurück.Location = New System.Drawing.Point(55, 105)
        Me.btn_stl_zurück.Name = "btn_stl_zurück"
        Me.btn_stl_zurück.Size = New System.Drawing.Size(46, 46)
        Me.btn_stl_zurück.TabIndex = 490
        Me.btn_stl_zurück.TabStop = False
        '
        'btn_stl_links
        '
        Me.btn_stl_links.a_resourcefile = "img_arrow"
        Me.btn_stl_links.a_rotation = 180.0!
        Me.btn_stl_links.BackgroundImage = CType(resources.GetObject("btn_stl_links.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_links.deaktiviert = False
        Me.btn_stl_links.Location = New System.Drawing.Point(5, 55)
        Me.btn_stl_links.Name = "btn_stl_links"
        Me.btn_stl_links.Size = New System.Drawing.Size(46, 46)
        Me.btn_stl_links.TabIndex = 487
        Me.btn_stl_links.TabStop = False
        '
        'btn_stl_vor
        '
        Me.btn_stl_vor.a_resourcefile = "img_arrow"
        Me.btn_stl_vor.a_rotation = 90.0!
        Me.btn_stl_vor.BackgroundImage = CType(resources.GetObject("btn_stl_vor.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_vor.deaktiviert = False
        Me.btn_stl_vor.Location = New System.Drawing.Point(55, 5)
        Me.btn_stl_vor.Name = "btn_stl_vor"
        Me.btn_stl_vor.Size = New System.Drawing.Size(46, 46)
        Me.btn_stl_vor.TabIndex = 489
        Me.btn_stl_vor.TabStop = False
        '
        'btn_stl_rechts
        '
        Me.btn_stl_rechts.a_resourcefile = "img_arrow"
        Me.btn_stl_rechts.a_rotation = 0!
        Me.btn_stl_rechts.BackgroundImage = CType(resources.GetObject("btn_stl_rechts.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_rechts.deaktiviert = False
        Me.btn_stl_rechts.Location = New System.Drawing.Point(105, 55)
        Me.btn_stl_rechts.Name = "btn_stl_rechts"
        Me.btn_stl_rechts.Size = New System.Drawing.Size(46, 46)
        Me.btn_stl_rechts.TabIndex = 488
        Me.btn_stl_rechts.TabStop = False
        '
        'btn_stl_drehen
        '
        Me.btn_stl_drehen.a_resourcefile = "img_drehen"
        Me.btn_stl_drehen.a_rotation = 0!
        Me.btn_stl_drehen.BackgroundImage = CType(resources.GetObject("btn_stl_drehen.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_drehen.deaktiviert = False
        Me.btn_stl_drehen.Location = New System.Drawing.Point(55, 55)
        Me.btn_stl_drehen.Name = "btn_stl_drehen"
        Me.btn_stl_drehen.Size = New System.Drawing.Size(46, 46)
        Me.btn_stl_drehen.TabIndex = 486
        Me.btn_stl_drehen.TabStop = False
        '
        'ud_stl_scale_y
        '
        Me.ud_stl_scale_y.a_automatik = False
        Me.ud_stl_scale_y.a_increase = -1!
        Me.ud_stl_scale_y.a_Liste = False
        Me.ud_stl_scale_y.a_max = 10000!
        Me.ud_stl_scale_y.a_min = 0.01!
        Me.ud_stl_scale_y.a_reihenfolgefeld = False
        Me.ud_stl_scale_y.a_standard = 70.0!
        Me.ud_stl_scale_y.a_textboxgröße = 80
        Me.ud_stl_scale_y.a_unit = Calleza.units.einheit.länge
        Me.ud_stl_scale_y.BackColor = System.Drawing.Color.White
        Me.ud_stl_scale_y.Location = New System.Drawing.Point(155, 30)
        Me.ud_stl_scale_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_stl_scale_y.Name = "ud_stl_scale_y"
        Me.ud_stl_scale_y.Size = New System.Drawing.Size(140, 25)
        Me.ud_stl_scale_y.TabIndex = 494
        '
        'ud_stl_scale_z
        '
        Me.ud_stl_scale_z.a_automatik = False
        Me.ud_stl_scale_z.a_increase = -1!
        Me.ud_stl_scale_z.a_Liste = False
        Me.ud_stl_scale_z.a_max = 10000!
        Me.ud_stl_scale_z.a_min = 0.01!
        Me.ud_stl_scale_z.a_reihenfolgefeld = False
        Me.ud_stl_scale_z.a_standard = 70.0!
        Me.ud_stl_scale_z.a_textboxgröße = 80
        Me.ud_stl_scale_z.a_unit = Calleza.units.einheit.länge
        Me.ud_stl_scale_z.BackColor = System.Drawing.Color.White
        Me.ud_stl_scale_z.Location = New System.Drawing.Point(155, 55)
        Me.ud_stl_scale_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_stl_scale_z.Name = "ud_stl_scale_z"
        Me.ud_stl_scale_z.Size = New System.Drawing.Size(140, 25)
        Me.ud_stl_scale_z.TabIndex = 495
        '
        'lst_arbeitsbereich
        '
        Me.lst_arbeitsbereich.a_automatik = False
        Me.lst_arbeitsbereich.a_increase = -1!
        Me.lst_arbeitsbereich.a_Liste = True
        Me.lst_arbeitsbereich.a_max = 3.402823E+38!
        Me.lst_arbeitsbereich.a_min = 0.0!
        Me.lst_arbeitsbereich.a_reihenfolgefeld = False
        Me.lst_arbeitsbereich.a_standard = 0.0!
        Me.lst_arbeitsbereich.a_textboxgröße = 170
        Me.lst_arbeitsbereich.a_unit = Calleza.units.einheit.ohne
        Me.lst_arbeitsbereich.BackColor = System.Drawing.Color.White
        Me.lst_arbeitsbereich.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_arbeitsbereich.Location = New System.Drawing.Point(5, 155)
        Me.lst_arbeitsbereich.Margin = New System.Windows.Forms.Padding(4)
        Me.lst_arbeitsbereich.Name = "lst_arbeitsbereich"
        Me.lst_arbeitsbereich.Size = New System.Drawing.Size(290, 25)
        Me.lst_arbeitsbereich.TabIndex = 496
        '
        'ct_vorschau_tip
        '
        Me.ct_vorschau_tip.document = ""
        Me.ct_vorschau_tip.has_scrollbar = False
        Me.ct_vorschau_tip.Location = New System.Drawing.Point(300, 5)
        Me.ct_vorschau_tip.Name = "ct_vorschau_tip"
        Me.ct_vorschau_tip.Size = New System.Drawing.Size(490, 140)
        Me.ct_vorschau_tip.TabIndex = 497
        '
        'btn_stl_mirror_y
        '
        Me.btn_stl_mirror_y.a_resourcefile = "img_mirror"
        Me.btn_stl_mirror_y.a_rotation = 90.0!
        Me.btn_stl_mirror_y.BackgroundImage = CType(resources.GetObject("btn_stl_mirror_y.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_mirror_y.deaktiviert = False
        Me.btn_stl_mirror_y.Location = New System.Drawing.Point(105, 5)
        Me.btn_stl_mirror_y.Name = "btn_stl_mirror_y"
        Me.btn_stl_mirror_y.Size = New System.Drawing.Size(46, 46)
        Me.btn_stl_mirror_y.TabIndex = 498
        Me.btn_stl_mirror_y.TabStop = False
        '
        'btn_stl_mirror_x
        '
        Me.btn_stl_mirror_x.a_resourcefile = "img_mirror"
        Me.btn_stl_mirror_x.a_rotation = 0!
        Me.btn_stl_mirror_x.BackgroundImage = CType(resources.GetObject("btn_stl_mirror_x.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_mirror_x.deaktiviert = False
        Me.btn_stl_mirror_x.Location = New System.Drawing.Point(5, 5)
        Me.btn_stl_mirror_x.Name = "btn_stl_mirror_x"
        Me.btn_stl_mirror_x.Size = New System.Drawing.Size(46, 46)
        Me.btn_stl_mirror_x.TabIndex = 499
        Me.btn_stl_mirror_x.TabStop = False
        '
        'dialog_3d_1
        '
        Me.ClientSize = New System.Drawing.Size(792, 183)
        Me.Controls.Add(Me.btn_stl_mirror_x)
        Me.Controls.Add(Me.btn_stl_mirror_y)
        Me.Controls.Add(Me.ct_vorschau_tip)
        Me.Controls.Add(Me.lst_arbeitsbereich)
        Me.Controls.Add(Me.ud_stl_scale_z)
        Me.Controls.Add(Me.ud_stl_scale_y)
        Me.Controls.Add(Me.ud_stl_scale_x)
        Me.Controls.Add(Me.nrm_weiter)
        Me.Controls.Add(Me.btn_stl_zurück)
        Me.Controls.Add(Me.btn_stl_links)
        Me.Controls.Add(Me.btn_stl_vor)
        Me.Controls.Add(Me.btn_stl_rechts)
        Me.Controls.Add(Me.btn_stl_drehen)
        Me.Name = "dialog_3d_1"
        Me.Text = "3D / STL Bearbeitung..."
        CType(Me.nrm_weiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_zurück, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_links, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_vor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_rechts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_drehen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_mirror_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_mirror_x, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_stl_drehen As callezabutton
    Friend WithEvents btn_stl_links As callezabutton
    Friend WithEvents btn_stl_zurück As callezabutton
    Friend WithEvents btn_stl_vor As callezabutton
    Friend WithEvents btn_stl_rechts As callezabutton
    Friend WithEvents nrm_weiter As callezabutton
    Friend WithEvents ud_stl_scale_x As updown
    Friend WithEvents ud_stl_scale_y As updown
    Friend WithEvents ud_stl_scale_z As updown
    Friend WithEvents lst_arbeitsbereich As updown
    Friend WithEvents ct_vorschau_tip As colortext
    Friend WithEvents btn_stl_mirror_y As callezabutton
    Friend WithEvents btn_stl_mirror_x As callezabutton
End Class
