<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_3d_3
    Inherits my_dialog

#Region "Component Designer generated code"

    'Component overrides dispose to clean up the component list.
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

    Friend WithEvents chk_schruppen As Calleza.my_CheckBox
    Friend WithEvents ud_durchmesser As Calleza.updown
    Friend WithEvents ud_zustellung As Calleza.updown
    Friend WithEvents ud_vorschub As Calleza.updown
    Friend WithEvents ud_drehzahl As Calleza.updown
    Friend WithEvents ud_abstand As Calleza.updown
    Friend WithEvents nrm_weiter As Calleza.callezabutton
    Friend WithEvents ud_aufmass As Calleza.updown
    Friend WithEvents ud_werkzeugnummer As Calleza.updown
    Friend WithEvents edt_name As System.Windows.Forms.TextBox
    Friend WithEvents edt_name2 As System.Windows.Forms.TextBox
    Friend WithEvents ud_werkzeugnummer2 As Calleza.updown
    Friend WithEvents ud_aufmass2 As Calleza.updown
    Friend WithEvents ud_durchmesser2 As Calleza.updown
    Friend WithEvents ud_vorschub2 As Calleza.updown
    Friend WithEvents ud_abstand2 As Calleza.updown
    Friend WithEvents ud_drehzahl2 As Calleza.updown
    Friend WithEvents chk_schlichten As Calleza.my_CheckBox
    Friend WithEvents lbl_werkzeugname As Calleza.my_Label
    Friend WithEvents btn_z As Calleza.callezabutton
    Friend WithEvents btn_x As Calleza.callezabutton
    Friend WithEvents bt2_z As Calleza.callezabutton
    Friend WithEvents bt2_x As Calleza.callezabutton
    Friend WithEvents ud_tiefenbegrenzung As Calleza.updown
    Friend WithEvents ud_versenken As Calleza.updown
    Friend WithEvents btn_y As Calleza.callezabutton
    Friend WithEvents bt2_y As Calleza.callezabutton
    Friend WithEvents ud_kantenradius As Calleza.updown
    Friend WithEvents ud_kantenradius2 As Calleza.updown
    Friend WithEvents chk_streng As Calleza.my_CheckBox
    Friend WithEvents ud_präzision As Calleza.updown
    Friend WithEvents btn_abbrechen As Calleza.callezabutton
    Friend WithEvents lst_nullpunkt_x As Calleza.updown
    Friend WithEvents lst_nullpunkt_y As Calleza.updown
    Friend WithEvents lst_nullpunkt_z As Calleza.updown
#End Region

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_3d_3))
        Me.edt_name = New System.Windows.Forms.TextBox()
        Me.edt_name2 = New System.Windows.Forms.TextBox()
        Me.ud_tiefenbegrenzung = New Calleza.updown()
        Me.bt2_z = New Calleza.callezabutton()
        Me.bt2_x = New Calleza.callezabutton()
        Me.btn_z = New Calleza.callezabutton()
        Me.btn_x = New Calleza.callezabutton()
        Me.lbl_werkzeugname = New Calleza.my_Label()
        Me.chk_schlichten = New Calleza.my_CheckBox()
        Me.ud_werkzeugnummer2 = New Calleza.updown()
        Me.ud_aufmass2 = New Calleza.updown()
        Me.ud_durchmesser2 = New Calleza.updown()
        Me.ud_vorschub2 = New Calleza.updown()
        Me.ud_abstand2 = New Calleza.updown()
        Me.ud_drehzahl2 = New Calleza.updown()
        Me.ud_werkzeugnummer = New Calleza.updown()
        Me.ud_aufmass = New Calleza.updown()
        Me.nrm_weiter = New Calleza.callezabutton()
        Me.chk_schruppen = New Calleza.my_CheckBox()
        Me.ud_durchmesser = New Calleza.updown()
        Me.ud_vorschub = New Calleza.updown()
        Me.ud_abstand = New Calleza.updown()
        Me.ud_zustellung = New Calleza.updown()
        Me.ud_drehzahl = New Calleza.updown()
        Me.ud_versenken = New Calleza.updown()
        Me.btn_y = New Calleza.callezabutton()
        Me.bt2_y = New Calleza.callezabutton()
        Me.ud_kantenradius = New Calleza.updown()
        Me.ud_kantenradius2 = New Calleza.updown()
        Me.chk_streng = New Calleza.my_CheckBox()
        Me.ud_präzision = New Calleza.updown()
        Me.btn_abbrechen = New Calleza.callezabutton()
        Me.lst_nullpunkt_x = New Calleza.updown()
        Me.lst_nullpunkt_y = New Calleza.updown()
        Me.lst_nullpunkt_z = New Calleza.updown()
        CType(Me.bt2_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt2_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrm_weiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bt2_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'edt_name
        '
        Me.edt_name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_name.ForeColor = System.Drawing.Color.Black
        Me.edt_name.Location = New System.Drawing.Point(150, 80)
        Me.edt_name.Name = "edt_name"
        Me.edt_name.Size = New System.Drawing.Size(146, 21)
        Me.edt_name.TabIndex = 495
        Me.edt_name.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edt_name2
        '
        Me.edt_name2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_name2.ForeColor = System.Drawing.Color.Black
        Me.edt_name2.Location = New System.Drawing.Point(305, 80)
        Me.edt_name2.Name = "edt_name2"
        Me.edt_name2.Size = New System.Drawing.Size(146, 21)
        Me.edt_name2.TabIndex = 504
        Me.edt_name2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ud_tiefenbegrenzung
        '
        Me.ud_tiefenbegrenzung.a_automatik = True
        Me.ud_tiefenbegrenzung.a_increase = -1.0!
        Me.ud_tiefenbegrenzung.a_Liste = False
        Me.ud_tiefenbegrenzung.a_max = 1000.0!
        Me.ud_tiefenbegrenzung.a_min = 0!
        Me.ud_tiefenbegrenzung.a_reihenfolgefeld = False
        Me.ud_tiefenbegrenzung.a_standard = 0!
        Me.ud_tiefenbegrenzung.a_textboxgröße = 130
        Me.ud_tiefenbegrenzung.a_unit = Calleza.units.einheit.länge
        Me.ud_tiefenbegrenzung.BackColor = System.Drawing.Color.White
        Me.ud_tiefenbegrenzung.Location = New System.Drawing.Point(465, 55)
        Me.ud_tiefenbegrenzung.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tiefenbegrenzung.Name = "ud_tiefenbegrenzung"
        Me.ud_tiefenbegrenzung.Size = New System.Drawing.Size(295, 25)
        Me.ud_tiefenbegrenzung.TabIndex = 1061
        '
        'bt2_z
        '
        Me.bt2_z.a_resourcefile = "img_konturfolgend"
        Me.bt2_z.a_rotation = 0!
        Me.bt2_z.BackgroundImage = CType(resources.GetObject("bt2_z.BackgroundImage"), System.Drawing.Image)
        Me.bt2_z.deaktiviert = False
        Me.bt2_z.Location = New System.Drawing.Point(405, 30)
        Me.bt2_z.Name = "bt2_z"
        Me.bt2_z.Size = New System.Drawing.Size(46, 46)
        Me.bt2_z.TabIndex = 1058
        Me.bt2_z.TabStop = False
        '
        'bt2_x
        '
        Me.bt2_x.a_resourcefile = "img_ht_lines"
        Me.bt2_x.a_rotation = 0!
        Me.bt2_x.BackgroundImage = CType(resources.GetObject("bt2_x.BackgroundImage"), System.Drawing.Image)
        Me.bt2_x.deaktiviert = False
        Me.bt2_x.Location = New System.Drawing.Point(305, 30)
        Me.bt2_x.Name = "bt2_x"
        Me.bt2_x.Size = New System.Drawing.Size(46, 46)
        Me.bt2_x.TabIndex = 1057
        Me.bt2_x.TabStop = False
        '
        'btn_z
        '
        Me.btn_z.a_resourcefile = "img_konturfolgend"
        Me.btn_z.a_rotation = 0!
        Me.btn_z.BackgroundImage = CType(resources.GetObject("btn_z.BackgroundImage"), System.Drawing.Image)
        Me.btn_z.deaktiviert = False
        Me.btn_z.Location = New System.Drawing.Point(250, 30)
        Me.btn_z.Name = "btn_z"
        Me.btn_z.Size = New System.Drawing.Size(46, 46)
        Me.btn_z.TabIndex = 1056
        Me.btn_z.TabStop = False
        '
        'btn_x
        '
        Me.btn_x.a_resourcefile = "img_ht_lines"
        Me.btn_x.a_rotation = 0!
        Me.btn_x.BackgroundImage = CType(resources.GetObject("btn_x.BackgroundImage"), System.Drawing.Image)
        Me.btn_x.deaktiviert = False
        Me.btn_x.Location = New System.Drawing.Point(150, 30)
        Me.btn_x.Name = "btn_x"
        Me.btn_x.Size = New System.Drawing.Size(46, 46)
        Me.btn_x.TabIndex = 1055
        Me.btn_x.TabStop = False
        '
        'lbl_werkzeugname
        '
        Me.lbl_werkzeugname.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_werkzeugname.Location = New System.Drawing.Point(5, 80)
        Me.lbl_werkzeugname.Name = "lbl_werkzeugname"
        Me.lbl_werkzeugname.Size = New System.Drawing.Size(145, 25)
        Me.lbl_werkzeugname.TabIndex = 1034
        Me.lbl_werkzeugname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_schlichten
        '
        Me.chk_schlichten.a_rightalign = False
        Me.chk_schlichten.a_standard = False
        Me.chk_schlichten.AutoSize = True
        Me.chk_schlichten.BackColor = System.Drawing.Color.White
        Me.chk_schlichten.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_schlichten.Location = New System.Drawing.Point(305, 5)
        Me.chk_schlichten.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_schlichten.Name = "chk_schlichten"
        Me.chk_schlichten.Size = New System.Drawing.Size(145, 25)
        Me.chk_schlichten.TabIndex = 505
        '
        'ud_werkzeugnummer2
        '
        Me.ud_werkzeugnummer2.a_automatik = False
        Me.ud_werkzeugnummer2.a_increase = -1.0!
        Me.ud_werkzeugnummer2.a_Liste = False
        Me.ud_werkzeugnummer2.a_max = 3.402823E+38!
        Me.ud_werkzeugnummer2.a_min = 0!
        Me.ud_werkzeugnummer2.a_reihenfolgefeld = False
        Me.ud_werkzeugnummer2.a_standard = 0!
        Me.ud_werkzeugnummer2.a_textboxgröße = 130
        Me.ud_werkzeugnummer2.a_unit = Calleza.units.einheit.int
        Me.ud_werkzeugnummer2.BackColor = System.Drawing.Color.White
        Me.ud_werkzeugnummer2.ForeColor = System.Drawing.Color.DimGray
        Me.ud_werkzeugnummer2.Location = New System.Drawing.Point(305, 105)
        Me.ud_werkzeugnummer2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_werkzeugnummer2.Name = "ud_werkzeugnummer2"
        Me.ud_werkzeugnummer2.Size = New System.Drawing.Size(151, 25)
        Me.ud_werkzeugnummer2.TabIndex = 503
        '
        'ud_aufmass2
        '
        Me.ud_aufmass2.a_automatik = False
        Me.ud_aufmass2.a_increase = -1.0!
        Me.ud_aufmass2.a_Liste = False
        Me.ud_aufmass2.a_max = 3.402823E+38!
        Me.ud_aufmass2.a_min = 0!
        Me.ud_aufmass2.a_reihenfolgefeld = False
        Me.ud_aufmass2.a_standard = 0!
        Me.ud_aufmass2.a_textboxgröße = 130
        Me.ud_aufmass2.a_unit = Calleza.units.einheit.länge
        Me.ud_aufmass2.BackColor = System.Drawing.Color.White
        Me.ud_aufmass2.Location = New System.Drawing.Point(305, 280)
        Me.ud_aufmass2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_aufmass2.Name = "ud_aufmass2"
        Me.ud_aufmass2.Size = New System.Drawing.Size(151, 25)
        Me.ud_aufmass2.TabIndex = 502
        '
        'ud_durchmesser2
        '
        Me.ud_durchmesser2.a_automatik = False
        Me.ud_durchmesser2.a_increase = -1.0!
        Me.ud_durchmesser2.a_Liste = False
        Me.ud_durchmesser2.a_max = 3.402823E+38!
        Me.ud_durchmesser2.a_min = 0.01!
        Me.ud_durchmesser2.a_reihenfolgefeld = False
        Me.ud_durchmesser2.a_standard = 0!
        Me.ud_durchmesser2.a_textboxgröße = 130
        Me.ud_durchmesser2.a_unit = Calleza.units.einheit.länge
        Me.ud_durchmesser2.BackColor = System.Drawing.Color.White
        Me.ud_durchmesser2.Location = New System.Drawing.Point(305, 130)
        Me.ud_durchmesser2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_durchmesser2.Name = "ud_durchmesser2"
        Me.ud_durchmesser2.Size = New System.Drawing.Size(151, 25)
        Me.ud_durchmesser2.TabIndex = 497
        '
        'ud_vorschub2
        '
        Me.ud_vorschub2.a_automatik = False
        Me.ud_vorschub2.a_increase = -1.0!
        Me.ud_vorschub2.a_Liste = False
        Me.ud_vorschub2.a_max = 3.402823E+38!
        Me.ud_vorschub2.a_min = 0!
        Me.ud_vorschub2.a_reihenfolgefeld = False
        Me.ud_vorschub2.a_standard = 0!
        Me.ud_vorschub2.a_textboxgröße = 130
        Me.ud_vorschub2.a_unit = Calleza.units.einheit.vorschub
        Me.ud_vorschub2.BackColor = System.Drawing.Color.White
        Me.ud_vorschub2.ForeColor = System.Drawing.Color.DimGray
        Me.ud_vorschub2.Location = New System.Drawing.Point(305, 180)
        Me.ud_vorschub2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_vorschub2.Name = "ud_vorschub2"
        Me.ud_vorschub2.Size = New System.Drawing.Size(151, 25)
        Me.ud_vorschub2.TabIndex = 498
        '
        'ud_abstand2
        '
        Me.ud_abstand2.a_automatik = False
        Me.ud_abstand2.a_increase = -1.0!
        Me.ud_abstand2.a_Liste = False
        Me.ud_abstand2.a_max = 95.0!
        Me.ud_abstand2.a_min = 2.0!
        Me.ud_abstand2.a_reihenfolgefeld = False
        Me.ud_abstand2.a_standard = 0!
        Me.ud_abstand2.a_textboxgröße = 130
        Me.ud_abstand2.a_unit = Calleza.units.einheit.prozent
        Me.ud_abstand2.BackColor = System.Drawing.Color.White
        Me.ud_abstand2.Location = New System.Drawing.Point(305, 230)
        Me.ud_abstand2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_abstand2.Name = "ud_abstand2"
        Me.ud_abstand2.Size = New System.Drawing.Size(151, 25)
        Me.ud_abstand2.TabIndex = 500
        '
        'ud_drehzahl2
        '
        Me.ud_drehzahl2.a_automatik = False
        Me.ud_drehzahl2.a_increase = -1.0!
        Me.ud_drehzahl2.a_Liste = False
        Me.ud_drehzahl2.a_max = 3.402823E+38!
        Me.ud_drehzahl2.a_min = 0!
        Me.ud_drehzahl2.a_reihenfolgefeld = False
        Me.ud_drehzahl2.a_standard = 0!
        Me.ud_drehzahl2.a_textboxgröße = 130
        Me.ud_drehzahl2.a_unit = Calleza.units.einheit.rpm
        Me.ud_drehzahl2.BackColor = System.Drawing.Color.White
        Me.ud_drehzahl2.ForeColor = System.Drawing.Color.DimGray
        Me.ud_drehzahl2.Location = New System.Drawing.Point(305, 205)
        Me.ud_drehzahl2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_drehzahl2.Name = "ud_drehzahl2"
        Me.ud_drehzahl2.Size = New System.Drawing.Size(151, 25)
        Me.ud_drehzahl2.TabIndex = 499
        '
        'ud_werkzeugnummer
        '
        Me.ud_werkzeugnummer.a_automatik = False
        Me.ud_werkzeugnummer.a_increase = -1.0!
        Me.ud_werkzeugnummer.a_Liste = False
        Me.ud_werkzeugnummer.a_max = 3.402823E+38!
        Me.ud_werkzeugnummer.a_min = 0!
        Me.ud_werkzeugnummer.a_reihenfolgefeld = False
        Me.ud_werkzeugnummer.a_standard = 0!
        Me.ud_werkzeugnummer.a_textboxgröße = 130
        Me.ud_werkzeugnummer.a_unit = Calleza.units.einheit.int
        Me.ud_werkzeugnummer.BackColor = System.Drawing.Color.White
        Me.ud_werkzeugnummer.ForeColor = System.Drawing.Color.Black
        Me.ud_werkzeugnummer.Location = New System.Drawing.Point(5, 105)
        Me.ud_werkzeugnummer.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_werkzeugnummer.Name = "ud_werkzeugnummer"
        Me.ud_werkzeugnummer.Size = New System.Drawing.Size(295, 25)
        Me.ud_werkzeugnummer.TabIndex = 494
        '
        'ud_aufmass
        '
        Me.ud_aufmass.a_automatik = False
        Me.ud_aufmass.a_increase = -1.0!
        Me.ud_aufmass.a_Liste = False
        Me.ud_aufmass.a_max = 3.402823E+38!
        Me.ud_aufmass.a_min = 0!
        Me.ud_aufmass.a_reihenfolgefeld = False
        Me.ud_aufmass.a_standard = 0!
        Me.ud_aufmass.a_textboxgröße = 130
        Me.ud_aufmass.a_unit = Calleza.units.einheit.länge
        Me.ud_aufmass.BackColor = System.Drawing.Color.White
        Me.ud_aufmass.Location = New System.Drawing.Point(5, 280)
        Me.ud_aufmass.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_aufmass.Name = "ud_aufmass"
        Me.ud_aufmass.Size = New System.Drawing.Size(295, 25)
        Me.ud_aufmass.TabIndex = 488
        '
        'nrm_weiter
        '
        Me.nrm_weiter.a_resourcefile = "img_arrow"
        Me.nrm_weiter.a_rotation = 0!
        Me.nrm_weiter.BackgroundImage = CType(resources.GetObject("nrm_weiter.BackgroundImage"), System.Drawing.Image)
        Me.nrm_weiter.deaktiviert = False
        Me.nrm_weiter.Location = New System.Drawing.Point(620, 270)
        Me.nrm_weiter.Name = "nrm_weiter"
        Me.nrm_weiter.Size = New System.Drawing.Size(140, 30)
        Me.nrm_weiter.TabIndex = 493
        Me.nrm_weiter.TabStop = False
        '
        'chk_schruppen
        '
        Me.chk_schruppen.a_rightalign = False
        Me.chk_schruppen.a_standard = False
        Me.chk_schruppen.AutoSize = True
        Me.chk_schruppen.BackColor = System.Drawing.Color.White
        Me.chk_schruppen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_schruppen.Location = New System.Drawing.Point(150, 5)
        Me.chk_schruppen.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_schruppen.Name = "chk_schruppen"
        Me.chk_schruppen.Size = New System.Drawing.Size(145, 25)
        Me.chk_schruppen.TabIndex = 479
        '
        'ud_durchmesser
        '
        Me.ud_durchmesser.a_automatik = False
        Me.ud_durchmesser.a_increase = -1.0!
        Me.ud_durchmesser.a_Liste = False
        Me.ud_durchmesser.a_max = 3.402823E+38!
        Me.ud_durchmesser.a_min = 0.01!
        Me.ud_durchmesser.a_reihenfolgefeld = False
        Me.ud_durchmesser.a_standard = 0!
        Me.ud_durchmesser.a_textboxgröße = 130
        Me.ud_durchmesser.a_unit = Calleza.units.einheit.länge
        Me.ud_durchmesser.BackColor = System.Drawing.Color.White
        Me.ud_durchmesser.Location = New System.Drawing.Point(5, 130)
        Me.ud_durchmesser.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_durchmesser.Name = "ud_durchmesser"
        Me.ud_durchmesser.Size = New System.Drawing.Size(295, 25)
        Me.ud_durchmesser.TabIndex = 482
        '
        'ud_vorschub
        '
        Me.ud_vorschub.a_automatik = False
        Me.ud_vorschub.a_increase = -1.0!
        Me.ud_vorschub.a_Liste = False
        Me.ud_vorschub.a_max = 3.402823E+38!
        Me.ud_vorschub.a_min = 0!
        Me.ud_vorschub.a_reihenfolgefeld = False
        Me.ud_vorschub.a_standard = 0!
        Me.ud_vorschub.a_textboxgröße = 130
        Me.ud_vorschub.a_unit = Calleza.units.einheit.vorschub
        Me.ud_vorschub.BackColor = System.Drawing.Color.White
        Me.ud_vorschub.ForeColor = System.Drawing.Color.Black
        Me.ud_vorschub.Location = New System.Drawing.Point(5, 180)
        Me.ud_vorschub.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_vorschub.Name = "ud_vorschub"
        Me.ud_vorschub.Size = New System.Drawing.Size(295, 25)
        Me.ud_vorschub.TabIndex = 484
        '
        'ud_abstand
        '
        Me.ud_abstand.a_automatik = False
        Me.ud_abstand.a_increase = -1.0!
        Me.ud_abstand.a_Liste = False
        Me.ud_abstand.a_max = 95.0!
        Me.ud_abstand.a_min = 5.0!
        Me.ud_abstand.a_reihenfolgefeld = False
        Me.ud_abstand.a_standard = 0!
        Me.ud_abstand.a_textboxgröße = 130
        Me.ud_abstand.a_unit = Calleza.units.einheit.prozent
        Me.ud_abstand.BackColor = System.Drawing.Color.White
        Me.ud_abstand.Location = New System.Drawing.Point(5, 230)
        Me.ud_abstand.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_abstand.Name = "ud_abstand"
        Me.ud_abstand.Size = New System.Drawing.Size(295, 25)
        Me.ud_abstand.TabIndex = 486
        '
        'ud_zustellung
        '
        Me.ud_zustellung.a_automatik = False
        Me.ud_zustellung.a_increase = -1.0!
        Me.ud_zustellung.a_Liste = False
        Me.ud_zustellung.a_max = 3.402823E+38!
        Me.ud_zustellung.a_min = 0.01!
        Me.ud_zustellung.a_reihenfolgefeld = False
        Me.ud_zustellung.a_standard = 0!
        Me.ud_zustellung.a_textboxgröße = 130
        Me.ud_zustellung.a_unit = Calleza.units.einheit.länge
        Me.ud_zustellung.BackColor = System.Drawing.Color.White
        Me.ud_zustellung.Location = New System.Drawing.Point(5, 255)
        Me.ud_zustellung.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_zustellung.Name = "ud_zustellung"
        Me.ud_zustellung.Size = New System.Drawing.Size(295, 25)
        Me.ud_zustellung.TabIndex = 483
        '
        'ud_drehzahl
        '
        Me.ud_drehzahl.a_automatik = False
        Me.ud_drehzahl.a_increase = -1.0!
        Me.ud_drehzahl.a_Liste = False
        Me.ud_drehzahl.a_max = 3.402823E+38!
        Me.ud_drehzahl.a_min = 0!
        Me.ud_drehzahl.a_reihenfolgefeld = False
        Me.ud_drehzahl.a_standard = 0!
        Me.ud_drehzahl.a_textboxgröße = 130
        Me.ud_drehzahl.a_unit = Calleza.units.einheit.rpm
        Me.ud_drehzahl.BackColor = System.Drawing.Color.White
        Me.ud_drehzahl.ForeColor = System.Drawing.Color.Black
        Me.ud_drehzahl.Location = New System.Drawing.Point(5, 205)
        Me.ud_drehzahl.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_drehzahl.Name = "ud_drehzahl"
        Me.ud_drehzahl.Size = New System.Drawing.Size(295, 25)
        Me.ud_drehzahl.TabIndex = 485
        '
        'ud_versenken
        '
        Me.ud_versenken.a_automatik = True
        Me.ud_versenken.a_increase = -1.0!
        Me.ud_versenken.a_Liste = False
        Me.ud_versenken.a_max = 1000.0!
        Me.ud_versenken.a_min = 0!
        Me.ud_versenken.a_reihenfolgefeld = False
        Me.ud_versenken.a_standard = 0!
        Me.ud_versenken.a_textboxgröße = 130
        Me.ud_versenken.a_unit = Calleza.units.einheit.länge
        Me.ud_versenken.BackColor = System.Drawing.Color.White
        Me.ud_versenken.Location = New System.Drawing.Point(465, 80)
        Me.ud_versenken.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_versenken.Name = "ud_versenken"
        Me.ud_versenken.Size = New System.Drawing.Size(295, 25)
        Me.ud_versenken.TabIndex = 1064
        '
        'btn_y
        '
        Me.btn_y.a_resourcefile = "img_ht_lines"
        Me.btn_y.a_rotation = 90.0!
        Me.btn_y.BackgroundImage = CType(resources.GetObject("btn_y.BackgroundImage"), System.Drawing.Image)
        Me.btn_y.deaktiviert = False
        Me.btn_y.Location = New System.Drawing.Point(200, 30)
        Me.btn_y.Name = "btn_y"
        Me.btn_y.Size = New System.Drawing.Size(46, 46)
        Me.btn_y.TabIndex = 1065
        Me.btn_y.TabStop = False
        '
        'bt2_y
        '
        Me.bt2_y.a_resourcefile = "img_ht_lines"
        Me.bt2_y.a_rotation = 90.0!
        Me.bt2_y.BackgroundImage = CType(resources.GetObject("bt2_y.BackgroundImage"), System.Drawing.Image)
        Me.bt2_y.deaktiviert = False
        Me.bt2_y.Location = New System.Drawing.Point(355, 30)
        Me.bt2_y.Name = "bt2_y"
        Me.bt2_y.Size = New System.Drawing.Size(46, 46)
        Me.bt2_y.TabIndex = 1066
        Me.bt2_y.TabStop = False
        '
        'ud_kantenradius
        '
        Me.ud_kantenradius.a_automatik = False
        Me.ud_kantenradius.a_increase = -1.0!
        Me.ud_kantenradius.a_Liste = False
        Me.ud_kantenradius.a_max = 3.402823E+38!
        Me.ud_kantenradius.a_min = 0!
        Me.ud_kantenradius.a_reihenfolgefeld = False
        Me.ud_kantenradius.a_standard = 0!
        Me.ud_kantenradius.a_textboxgröße = 130
        Me.ud_kantenradius.a_unit = Calleza.units.einheit.länge
        Me.ud_kantenradius.BackColor = System.Drawing.Color.White
        Me.ud_kantenradius.Location = New System.Drawing.Point(5, 155)
        Me.ud_kantenradius.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_kantenradius.Name = "ud_kantenradius"
        Me.ud_kantenradius.Size = New System.Drawing.Size(295, 25)
        Me.ud_kantenradius.TabIndex = 1067
        '
        'ud_kantenradius2
        '
        Me.ud_kantenradius2.a_automatik = False
        Me.ud_kantenradius2.a_increase = -1.0!
        Me.ud_kantenradius2.a_Liste = False
        Me.ud_kantenradius2.a_max = 3.402823E+38!
        Me.ud_kantenradius2.a_min = 0!
        Me.ud_kantenradius2.a_reihenfolgefeld = False
        Me.ud_kantenradius2.a_standard = 0!
        Me.ud_kantenradius2.a_textboxgröße = 130
        Me.ud_kantenradius2.a_unit = Calleza.units.einheit.länge
        Me.ud_kantenradius2.BackColor = System.Drawing.Color.White
        Me.ud_kantenradius2.Location = New System.Drawing.Point(305, 155)
        Me.ud_kantenradius2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_kantenradius2.Name = "ud_kantenradius2"
        Me.ud_kantenradius2.Size = New System.Drawing.Size(151, 25)
        Me.ud_kantenradius2.TabIndex = 1068
        '
        'chk_streng
        '
        Me.chk_streng.a_rightalign = True
        Me.chk_streng.a_standard = False
        Me.chk_streng.AutoSize = True
        Me.chk_streng.BackColor = System.Drawing.Color.White
        Me.chk_streng.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_streng.Location = New System.Drawing.Point(465, 130)
        Me.chk_streng.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_streng.Name = "chk_streng"
        Me.chk_streng.Size = New System.Drawing.Size(295, 25)
        Me.chk_streng.TabIndex = 1069
        '
        'ud_präzision
        '
        Me.ud_präzision.a_automatik = False
        Me.ud_präzision.a_increase = 0.02!
        Me.ud_präzision.a_Liste = False
        Me.ud_präzision.a_max = 0.5!
        Me.ud_präzision.a_min = 0.02!
        Me.ud_präzision.a_reihenfolgefeld = False
        Me.ud_präzision.a_standard = 0.2!
        Me.ud_präzision.a_textboxgröße = 130
        Me.ud_präzision.a_unit = Calleza.units.einheit.länge
        Me.ud_präzision.BackColor = System.Drawing.Color.White
        Me.ud_präzision.Location = New System.Drawing.Point(465, 105)
        Me.ud_präzision.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_präzision.Name = "ud_präzision"
        Me.ud_präzision.Size = New System.Drawing.Size(295, 25)
        Me.ud_präzision.TabIndex = 1070
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.deaktiviert = False
        Me.btn_abbrechen.Location = New System.Drawing.Point(620, 270)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(140, 30)
        Me.btn_abbrechen.TabIndex = 1071
        Me.btn_abbrechen.TabStop = False
        Me.btn_abbrechen.Visible = False
        '
        'lst_nullpunkt_x
        '
        Me.lst_nullpunkt_x.a_automatik = False
        Me.lst_nullpunkt_x.a_increase = -1.0!
        Me.lst_nullpunkt_x.a_Liste = True
        Me.lst_nullpunkt_x.a_max = 3.402823E+38!
        Me.lst_nullpunkt_x.a_min = 0!
        Me.lst_nullpunkt_x.a_reihenfolgefeld = False
        Me.lst_nullpunkt_x.a_standard = 0!
        Me.lst_nullpunkt_x.a_textboxgröße = 130
        Me.lst_nullpunkt_x.a_unit = Calleza.units.einheit.ohne
        Me.lst_nullpunkt_x.BackColor = System.Drawing.Color.White
        Me.lst_nullpunkt_x.Location = New System.Drawing.Point(465, 180)
        Me.lst_nullpunkt_x.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_nullpunkt_x.Name = "lst_nullpunkt_x"
        Me.lst_nullpunkt_x.Size = New System.Drawing.Size(295, 25)
        Me.lst_nullpunkt_x.TabIndex = 1072
        '
        'lst_nullpunkt_y
        '
        Me.lst_nullpunkt_y.a_automatik = False
        Me.lst_nullpunkt_y.a_increase = -1.0!
        Me.lst_nullpunkt_y.a_Liste = True
        Me.lst_nullpunkt_y.a_max = 3.402823E+38!
        Me.lst_nullpunkt_y.a_min = 0!
        Me.lst_nullpunkt_y.a_reihenfolgefeld = False
        Me.lst_nullpunkt_y.a_standard = 0!
        Me.lst_nullpunkt_y.a_textboxgröße = 130
        Me.lst_nullpunkt_y.a_unit = Calleza.units.einheit.ohne
        Me.lst_nullpunkt_y.BackColor = System.Drawing.Color.White
        Me.lst_nullpunkt_y.Location = New System.Drawing.Point(465, 205)
        Me.lst_nullpunkt_y.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_nullpunkt_y.Name = "lst_nullpunkt_y"
        Me.lst_nullpunkt_y.Size = New System.Drawing.Size(295, 25)
        Me.lst_nullpunkt_y.TabIndex = 1073
        '
        'lst_nullpunkt_z
        '
        Me.lst_nullpunkt_z.a_automatik = False
        Me.lst_nullpunkt_z.a_increase = -1.0!
        Me.lst_nullpunkt_z.a_Liste = True
        Me.lst_nullpunkt_z.a_max = 3.402823E+38!
        Me.lst_nullpunkt_z.a_min = 0!
        Me.lst_nullpunkt_z.a_reihenfolgefeld = False
        Me.lst_nullpunkt_z.a_standard = 0!
        Me.lst_nullpunkt_z.a_textboxgröße = 130
        Me.lst_nullpunkt_z.a_unit = Calleza.units.einheit.ohne
        Me.lst_nullpunkt_z.BackColor = System.Drawing.Color.White
        Me.lst_nullpunkt_z.Location = New System.Drawing.Point(465, 230)
        Me.lst_nullpunkt_z.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_nullpunkt_z.Name = "lst_nullpunkt_z"
        Me.lst_nullpunkt_z.Size = New System.Drawing.Size(295, 25)
        Me.lst_nullpunkt_z.TabIndex = 1074
        '
        'dialog_3d_3
        '
        Me.ClientSize = New System.Drawing.Size(763, 306)
        Me.Controls.Add(Me.lst_nullpunkt_z)
        Me.Controls.Add(Me.lst_nullpunkt_y)
        Me.Controls.Add(Me.lst_nullpunkt_x)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.ud_präzision)
        Me.Controls.Add(Me.chk_streng)
        Me.Controls.Add(Me.ud_kantenradius2)
        Me.Controls.Add(Me.ud_kantenradius)
        Me.Controls.Add(Me.bt2_y)
        Me.Controls.Add(Me.btn_y)
        Me.Controls.Add(Me.ud_versenken)
        Me.Controls.Add(Me.ud_tiefenbegrenzung)
        Me.Controls.Add(Me.bt2_z)
        Me.Controls.Add(Me.bt2_x)
        Me.Controls.Add(Me.btn_z)
        Me.Controls.Add(Me.btn_x)
        Me.Controls.Add(Me.lbl_werkzeugname)
        Me.Controls.Add(Me.chk_schlichten)
        Me.Controls.Add(Me.edt_name2)
        Me.Controls.Add(Me.ud_werkzeugnummer2)
        Me.Controls.Add(Me.ud_aufmass2)
        Me.Controls.Add(Me.ud_durchmesser2)
        Me.Controls.Add(Me.ud_vorschub2)
        Me.Controls.Add(Me.ud_abstand2)
        Me.Controls.Add(Me.ud_drehzahl2)
        Me.Controls.Add(Me.edt_name)
        Me.Controls.Add(Me.ud_werkzeugnummer)
        Me.Controls.Add(Me.ud_aufmass)
        Me.Controls.Add(Me.nrm_weiter)
        Me.Controls.Add(Me.chk_schruppen)
        Me.Controls.Add(Me.ud_durchmesser)
        Me.Controls.Add(Me.ud_vorschub)
        Me.Controls.Add(Me.ud_abstand)
        Me.Controls.Add(Me.ud_zustellung)
        Me.Controls.Add(Me.ud_drehzahl)
        Me.Name = "dialog_3d_3"
        Me.Text = "3D / STL Bearbeitung..."
        CType(Me.bt2_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt2_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrm_weiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bt2_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
