<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_3d_parameters
    Inherits Calleza.my_dialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_3d_parameters))
        Me.edt_name = New Calleza.my_textbox()
        Me.edt_name2 = New Calleza.my_textbox()
        Me.ud_depth_limit = New Calleza.my_ud()
        Me.btn_finishing_z = New Calleza.my_button()
        Me.btn_finishing_x = New Calleza.my_button()
        Me.btn_roughing_z = New Calleza.my_button()
        Me.btn_roughing_x = New Calleza.my_button()
        Me.lbl_tool_name = New Calleza.my_Label()
        Me.chk_finishing = New Calleza.my_checkbox()
        Me.ud_tool_number2 = New Calleza.my_ud()
        Me.ud_allowance2 = New Calleza.my_ud()
        Me.ud_tool_diameter2 = New Calleza.my_ud()
        Me.ud_feed2 = New Calleza.my_ud()
        Me.ud_stepover2 = New Calleza.my_ud()
        Me.ud_rpm2 = New Calleza.my_ud()
        Me.ud_tool_number = New Calleza.my_ud()
        Me.ud_allowance = New Calleza.my_ud()
        Me.chk_roughing = New Calleza.my_checkbox()
        Me.ud_tool_diameter = New Calleza.my_ud()
        Me.ud_feed = New Calleza.my_ud()
        Me.ud_stepover = New Calleza.my_ud()
        Me.ud_depth_per_pass = New Calleza.my_ud()
        Me.ud_rpm = New Calleza.my_ud()
        Me.ud_shift_down = New Calleza.my_ud()
        Me.btn_roughing_y = New Calleza.my_button()
        Me.btn_finishing_y = New Calleza.my_button()
        Me.ud_edge_radius = New Calleza.my_ud()
        Me.ud_edge_radius2 = New Calleza.my_ud()
        Me.chk_strict = New Calleza.my_checkbox()
        Me.ud_precision = New Calleza.my_ud()
        Me.chk_rectangular = New Calleza.my_checkbox()
        Me.chk_shape = New Calleza.my_checkbox()
        Me.ud_margin = New Calleza.my_ud()
        Me.chk_mask = New Calleza.my_checkbox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnu_zero = New Calleza.my_MenuItem()
        Me.mnu_zero_from_edges = New Calleza.my_MenuItem()
        Me.mnu_zero_from_model = New Calleza.my_MenuItem()
        Me.mnu_mask = New Calleza.my_MenuItem()
        Me.mnu_mask_new = New Calleza.my_MenuItem()
        Me.mnu_mask_edit = New Calleza.my_MenuItem()
        Me.btn_stl_cancel = New Calleza.my_button()
        Me.btn_stl_back = New Calleza.my_button()
        Me.btn_stl_prog = New Calleza.my_button()
        CType(Me.btn_finishing_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_finishing_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_roughing_z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_roughing_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_roughing_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_finishing_y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.btn_stl_cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_prog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'edt_name
        '
        Me.edt_name._controltag = ""
        Me.edt_name._sprachtag = "lbl_tool_name"
        Me.edt_name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_name.ForeColor = System.Drawing.Color.Black
        Me.edt_name.Location = New System.Drawing.Point(150, 310)
        Me.edt_name.Name = "edt_name"
        Me.edt_name.Size = New System.Drawing.Size(130, 21)
        Me.edt_name.TabIndex = 507
        Me.edt_name.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edt_name2
        '
        Me.edt_name2._controltag = ""
        Me.edt_name2._sprachtag = "lbl_tool_name"
        Me.edt_name2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_name2.ForeColor = System.Drawing.Color.Black
        Me.edt_name2.Location = New System.Drawing.Point(305, 310)
        Me.edt_name2.Name = "edt_name2"
        Me.edt_name2.Size = New System.Drawing.Size(130, 21)
        Me.edt_name2.TabIndex = 516
        Me.edt_name2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ud_depth_limit
        '
        Me.ud_depth_limit._automatik = true
        Me.ud_depth_limit._controltag = ""
        Me.ud_depth_limit._increase = -1!
        Me.ud_depth_limit._max = 1000!
        Me.ud_depth_limit._min = 0!
        Me.ud_depth_limit._reihenfolgefeld = false
        Me.ud_depth_limit._sprachtag = "ud_depth_limit"
        Me.ud_depth_limit._standard = 0!
        Me.ud_depth_limit._textboxgröße = 80
        Me.ud_depth_limit._unit = Calleza.units.einheit.length
        Me.ud_depth_limit._use_steps = true
        Me.ud_depth_limit.BackColor = System.Drawing.Color.White
        Me.ud_depth_limit.Location = New System.Drawing.Point(465, 185)
        Me.ud_depth_limit.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_depth_limit.Name = "ud_depth_limit"
        Me.ud_depth_limit.Size = New System.Drawing.Size(295, 25)
        Me.ud_depth_limit.TabIndex = 524
        '
        'btn_finishing_z
        '
        Me.btn_finishing_z._alternativtext = ""
        Me.btn_finishing_z._controltag = "z"
        Me.btn_finishing_z._resourcefile = "img_konturfolgend"
        Me.btn_finishing_z._rotation = 0!
        Me.btn_finishing_z._sprachtag = "btn_strategy_z"
        Me.btn_finishing_z.aktiv = false
        Me.btn_finishing_z.BackgroundImage = CType(resources.GetObject("btn_finishing_z.BackgroundImage"),System.Drawing.Image)
        Me.btn_finishing_z.Location = New System.Drawing.Point(405, 55)
        Me.btn_finishing_z.Name = "btn_finishing_z"
        Me.btn_finishing_z.Size = New System.Drawing.Size(46, 46)
        Me.btn_finishing_z.TabIndex = 1058
        Me.btn_finishing_z.TabStop = false
        '
        'btn_finishing_x
        '
        Me.btn_finishing_x._alternativtext = ""
        Me.btn_finishing_x._controltag = "x"
        Me.btn_finishing_x._resourcefile = "img_ht_lines"
        Me.btn_finishing_x._rotation = 0!
        Me.btn_finishing_x._sprachtag = "btn_strategy_x"
        Me.btn_finishing_x.aktiv = false
        Me.btn_finishing_x.BackgroundImage = CType(resources.GetObject("btn_finishing_x.BackgroundImage"),System.Drawing.Image)
        Me.btn_finishing_x.Location = New System.Drawing.Point(305, 55)
        Me.btn_finishing_x.Name = "btn_finishing_x"
        Me.btn_finishing_x.Size = New System.Drawing.Size(46, 46)
        Me.btn_finishing_x.TabIndex = 1057
        Me.btn_finishing_x.TabStop = false
        '
        'btn_roughing_z
        '
        Me.btn_roughing_z._alternativtext = ""
        Me.btn_roughing_z._controltag = "z"
        Me.btn_roughing_z._resourcefile = "img_konturfolgend"
        Me.btn_roughing_z._rotation = 0!
        Me.btn_roughing_z._sprachtag = "btn_strategy_z"
        Me.btn_roughing_z.aktiv = false
        Me.btn_roughing_z.BackgroundImage = CType(resources.GetObject("btn_roughing_z.BackgroundImage"),System.Drawing.Image)
        Me.btn_roughing_z.Location = New System.Drawing.Point(250, 55)
        Me.btn_roughing_z.Name = "btn_roughing_z"
        Me.btn_roughing_z.Size = New System.Drawing.Size(46, 46)
        Me.btn_roughing_z.TabIndex = 1056
        Me.btn_roughing_z.TabStop = false
        '
        'btn_roughing_x
        '
        Me.btn_roughing_x._alternativtext = ""
        Me.btn_roughing_x._controltag = "x"
        Me.btn_roughing_x._resourcefile = "img_ht_lines"
        Me.btn_roughing_x._rotation = 0!
        Me.btn_roughing_x._sprachtag = "btn_strategy_x"
        Me.btn_roughing_x.aktiv = false
        Me.btn_roughing_x.BackgroundImage = CType(resources.GetObject("btn_roughing_x.BackgroundImage"),System.Drawing.Image)
        Me.btn_roughing_x.Location = New System.Drawing.Point(150, 55)
        Me.btn_roughing_x.Name = "btn_roughing_x"
        Me.btn_roughing_x.Size = New System.Drawing.Size(46, 46)
        Me.btn_roughing_x.TabIndex = 1055
        Me.btn_roughing_x.TabStop = false
        '
        'lbl_tool_name
        '
        Me.lbl_tool_name._sprachtag = "lbl_tool_name"
        Me.lbl_tool_name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl_tool_name.Location = New System.Drawing.Point(5, 310)
        Me.lbl_tool_name.Name = "lbl_tool_name"
        Me.lbl_tool_name.Size = New System.Drawing.Size(145, 25)
        Me.lbl_tool_name.TabIndex = 1034
        Me.lbl_tool_name.Text = "Werkzeugname:"
        Me.lbl_tool_name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_finishing
        '
        Me.chk_finishing._alignment = Calleza.e_checkboxalign.left
        Me.chk_finishing._controltag = ""
        Me.chk_finishing._parameter = ""
        Me.chk_finishing._sprachtag = "chk_finishing"
        Me.chk_finishing._standard = true
        Me.chk_finishing.AutoSize = true
        Me.chk_finishing.BackColor = System.Drawing.Color.White
        Me.chk_finishing.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_finishing.Location = New System.Drawing.Point(305, 30)
        Me.chk_finishing.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_finishing.Name = "chk_finishing"
        Me.chk_finishing.Size = New System.Drawing.Size(145, 25)
        Me.chk_finishing.TabIndex = 505
        Me.chk_finishing.TabStop = false
        '
        'ud_tool_number2
        '
        Me.ud_tool_number2._automatik = false
        Me.ud_tool_number2._controltag = ""
        Me.ud_tool_number2._increase = -1!
        Me.ud_tool_number2._max = 3.402823E+38!
        Me.ud_tool_number2._min = 0!
        Me.ud_tool_number2._reihenfolgefeld = false
        Me.ud_tool_number2._sprachtag = "ud_tool_number"
        Me.ud_tool_number2._standard = 2!
        Me.ud_tool_number2._textboxgröße = 130
        Me.ud_tool_number2._unit = Calleza.units.einheit.int
        Me.ud_tool_number2._use_steps = true
        Me.ud_tool_number2.BackColor = System.Drawing.Color.White
        Me.ud_tool_number2.ForeColor = System.Drawing.Color.DimGray
        Me.ud_tool_number2.Location = New System.Drawing.Point(305, 335)
        Me.ud_tool_number2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tool_number2.Name = "ud_tool_number2"
        Me.ud_tool_number2.Size = New System.Drawing.Size(151, 25)
        Me.ud_tool_number2.TabIndex = 517
        '
        'ud_allowance2
        '
        Me.ud_allowance2._automatik = false
        Me.ud_allowance2._controltag = ""
        Me.ud_allowance2._increase = -1!
        Me.ud_allowance2._max = 10!
        Me.ud_allowance2._min = 0!
        Me.ud_allowance2._reihenfolgefeld = false
        Me.ud_allowance2._sprachtag = "ud_stl_allowance"
        Me.ud_allowance2._standard = 0!
        Me.ud_allowance2._textboxgröße = 130
        Me.ud_allowance2._unit = Calleza.units.einheit.length
        Me.ud_allowance2._use_steps = true
        Me.ud_allowance2.BackColor = System.Drawing.Color.White
        Me.ud_allowance2.Location = New System.Drawing.Point(305, 215)
        Me.ud_allowance2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_allowance2.Name = "ud_allowance2"
        Me.ud_allowance2.Size = New System.Drawing.Size(151, 25)
        Me.ud_allowance2.TabIndex = 513
        '
        'ud_tool_diameter2
        '
        Me.ud_tool_diameter2._automatik = false
        Me.ud_tool_diameter2._controltag = ""
        Me.ud_tool_diameter2._increase = -1!
        Me.ud_tool_diameter2._max = 100!
        Me.ud_tool_diameter2._min = 0.1R
        Me.ud_tool_diameter2._reihenfolgefeld = false
        Me.ud_tool_diameter2._sprachtag = "ud_tool_diameter"
        Me.ud_tool_diameter2._standard = 3!
        Me.ud_tool_diameter2._textboxgröße = 130
        Me.ud_tool_diameter2._unit = Calleza.units.einheit.length
        Me.ud_tool_diameter2._use_steps = true
        Me.ud_tool_diameter2.BackColor = System.Drawing.Color.White
        Me.ud_tool_diameter2.Location = New System.Drawing.Point(305, 105)
        Me.ud_tool_diameter2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tool_diameter2.Name = "ud_tool_diameter2"
        Me.ud_tool_diameter2.Size = New System.Drawing.Size(151, 25)
        Me.ud_tool_diameter2.TabIndex = 510
        '
        'ud_feed2
        '
        Me.ud_feed2._automatik = false
        Me.ud_feed2._controltag = ""
        Me.ud_feed2._increase = -1!
        Me.ud_feed2._max = 10000!
        Me.ud_feed2._min = 1!
        Me.ud_feed2._reihenfolgefeld = false
        Me.ud_feed2._sprachtag = "ud_feed"
        Me.ud_feed2._standard = 20!
        Me.ud_feed2._textboxgröße = 130
        Me.ud_feed2._unit = Calleza.units.einheit.feed
        Me.ud_feed2._use_steps = true
        Me.ud_feed2.BackColor = System.Drawing.Color.White
        Me.ud_feed2.ForeColor = System.Drawing.Color.DimGray
        Me.ud_feed2.Location = New System.Drawing.Point(305, 250)
        Me.ud_feed2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_feed2.Name = "ud_feed2"
        Me.ud_feed2.Size = New System.Drawing.Size(151, 25)
        Me.ud_feed2.TabIndex = 514
        '
        'ud_stepover2
        '
        Me.ud_stepover2._automatik = false
        Me.ud_stepover2._controltag = ""
        Me.ud_stepover2._increase = -1!
        Me.ud_stepover2._max = 95!
        Me.ud_stepover2._min = 2!
        Me.ud_stepover2._reihenfolgefeld = false
        Me.ud_stepover2._sprachtag = "ud_stepover"
        Me.ud_stepover2._standard = 15!
        Me.ud_stepover2._textboxgröße = 130
        Me.ud_stepover2._unit = Calleza.units.einheit.prozent
        Me.ud_stepover2._use_steps = true
        Me.ud_stepover2.BackColor = System.Drawing.Color.White
        Me.ud_stepover2.Location = New System.Drawing.Point(305, 165)
        Me.ud_stepover2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_stepover2.Name = "ud_stepover2"
        Me.ud_stepover2.Size = New System.Drawing.Size(151, 25)
        Me.ud_stepover2.TabIndex = 512
        '
        'ud_rpm2
        '
        Me.ud_rpm2._automatik = false
        Me.ud_rpm2._controltag = ""
        Me.ud_rpm2._increase = -1!
        Me.ud_rpm2._max = 1000000!
        Me.ud_rpm2._min = 0!
        Me.ud_rpm2._reihenfolgefeld = false
        Me.ud_rpm2._sprachtag = "ud_rpm"
        Me.ud_rpm2._standard = 24000!
        Me.ud_rpm2._textboxgröße = 130
        Me.ud_rpm2._unit = Calleza.units.einheit.rpm
        Me.ud_rpm2._use_steps = true
        Me.ud_rpm2.BackColor = System.Drawing.Color.White
        Me.ud_rpm2.ForeColor = System.Drawing.Color.DimGray
        Me.ud_rpm2.Location = New System.Drawing.Point(305, 275)
        Me.ud_rpm2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_rpm2.Name = "ud_rpm2"
        Me.ud_rpm2.Size = New System.Drawing.Size(151, 25)
        Me.ud_rpm2.TabIndex = 515
        '
        'ud_tool_number
        '
        Me.ud_tool_number._automatik = false
        Me.ud_tool_number._controltag = ""
        Me.ud_tool_number._increase = -1!
        Me.ud_tool_number._max = 3.402823E+38!
        Me.ud_tool_number._min = 0!
        Me.ud_tool_number._reihenfolgefeld = false
        Me.ud_tool_number._sprachtag = "ud_tool_number"
        Me.ud_tool_number._standard = 1!
        Me.ud_tool_number._textboxgröße = 130
        Me.ud_tool_number._unit = Calleza.units.einheit.int
        Me.ud_tool_number._use_steps = true
        Me.ud_tool_number.BackColor = System.Drawing.Color.White
        Me.ud_tool_number.ForeColor = System.Drawing.Color.Black
        Me.ud_tool_number.Location = New System.Drawing.Point(5, 335)
        Me.ud_tool_number.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tool_number.Name = "ud_tool_number"
        Me.ud_tool_number.Size = New System.Drawing.Size(295, 25)
        Me.ud_tool_number.TabIndex = 508
        '
        'ud_allowance
        '
        Me.ud_allowance._automatik = false
        Me.ud_allowance._controltag = ""
        Me.ud_allowance._increase = -1!
        Me.ud_allowance._max = 10!
        Me.ud_allowance._min = 0!
        Me.ud_allowance._reihenfolgefeld = false
        Me.ud_allowance._sprachtag = "ud_stl_allowance"
        Me.ud_allowance._standard = 0.5!
        Me.ud_allowance._textboxgröße = 130
        Me.ud_allowance._unit = Calleza.units.einheit.length
        Me.ud_allowance._use_steps = true
        Me.ud_allowance.BackColor = System.Drawing.Color.White
        Me.ud_allowance.Location = New System.Drawing.Point(5, 215)
        Me.ud_allowance.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_allowance.Name = "ud_allowance"
        Me.ud_allowance.Size = New System.Drawing.Size(295, 25)
        Me.ud_allowance.TabIndex = 504
        '
        'chk_roughing
        '
        Me.chk_roughing._alignment = Calleza.e_checkboxalign.left
        Me.chk_roughing._controltag = ""
        Me.chk_roughing._parameter = ""
        Me.chk_roughing._sprachtag = "chk_roughing"
        Me.chk_roughing._standard = true
        Me.chk_roughing.AutoSize = true
        Me.chk_roughing.BackColor = System.Drawing.Color.White
        Me.chk_roughing.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_roughing.Location = New System.Drawing.Point(150, 30)
        Me.chk_roughing.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_roughing.Name = "chk_roughing"
        Me.chk_roughing.Size = New System.Drawing.Size(145, 25)
        Me.chk_roughing.TabIndex = 479
        Me.chk_roughing.TabStop = false
        '
        'ud_tool_diameter
        '
        Me.ud_tool_diameter._automatik = false
        Me.ud_tool_diameter._controltag = ""
        Me.ud_tool_diameter._increase = -1!
        Me.ud_tool_diameter._max = 100!
        Me.ud_tool_diameter._min = 0.1R
        Me.ud_tool_diameter._reihenfolgefeld = false
        Me.ud_tool_diameter._sprachtag = "ud_tool_diameter"
        Me.ud_tool_diameter._standard = 3!
        Me.ud_tool_diameter._textboxgröße = 130
        Me.ud_tool_diameter._unit = Calleza.units.einheit.length
        Me.ud_tool_diameter._use_steps = true
        Me.ud_tool_diameter.BackColor = System.Drawing.Color.White
        Me.ud_tool_diameter.Location = New System.Drawing.Point(5, 105)
        Me.ud_tool_diameter.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tool_diameter.Name = "ud_tool_diameter"
        Me.ud_tool_diameter.Size = New System.Drawing.Size(295, 25)
        Me.ud_tool_diameter.TabIndex = 500
        '
        'ud_feed
        '
        Me.ud_feed._automatik = false
        Me.ud_feed._controltag = ""
        Me.ud_feed._increase = -1!
        Me.ud_feed._max = 10000!
        Me.ud_feed._min = 1!
        Me.ud_feed._reihenfolgefeld = false
        Me.ud_feed._sprachtag = "ud_feed"
        Me.ud_feed._standard = 20!
        Me.ud_feed._textboxgröße = 130
        Me.ud_feed._unit = Calleza.units.einheit.feed
        Me.ud_feed._use_steps = true
        Me.ud_feed.BackColor = System.Drawing.Color.White
        Me.ud_feed.ForeColor = System.Drawing.Color.Black
        Me.ud_feed.Location = New System.Drawing.Point(5, 250)
        Me.ud_feed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_feed.Name = "ud_feed"
        Me.ud_feed.Size = New System.Drawing.Size(295, 25)
        Me.ud_feed.TabIndex = 505
        '
        'ud_stepover
        '
        Me.ud_stepover._automatik = false
        Me.ud_stepover._controltag = ""
        Me.ud_stepover._increase = -1!
        Me.ud_stepover._max = 95!
        Me.ud_stepover._min = 5!
        Me.ud_stepover._reihenfolgefeld = false
        Me.ud_stepover._sprachtag = "ud_stepover"
        Me.ud_stepover._standard = 80!
        Me.ud_stepover._textboxgröße = 130
        Me.ud_stepover._unit = Calleza.units.einheit.prozent
        Me.ud_stepover._use_steps = true
        Me.ud_stepover.BackColor = System.Drawing.Color.White
        Me.ud_stepover.Location = New System.Drawing.Point(5, 165)
        Me.ud_stepover.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_stepover.Name = "ud_stepover"
        Me.ud_stepover.Size = New System.Drawing.Size(295, 25)
        Me.ud_stepover.TabIndex = 502
        '
        'ud_depth_per_pass
        '
        Me.ud_depth_per_pass._automatik = false
        Me.ud_depth_per_pass._controltag = ""
        Me.ud_depth_per_pass._increase = -1!
        Me.ud_depth_per_pass._max = 100!
        Me.ud_depth_per_pass._min = 0.05R
        Me.ud_depth_per_pass._reihenfolgefeld = false
        Me.ud_depth_per_pass._sprachtag = "ud_depth_per_pass"
        Me.ud_depth_per_pass._standard = 1!
        Me.ud_depth_per_pass._textboxgröße = 130
        Me.ud_depth_per_pass._unit = Calleza.units.einheit.length
        Me.ud_depth_per_pass._use_steps = true
        Me.ud_depth_per_pass.BackColor = System.Drawing.Color.White
        Me.ud_depth_per_pass.Location = New System.Drawing.Point(5, 190)
        Me.ud_depth_per_pass.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_depth_per_pass.Name = "ud_depth_per_pass"
        Me.ud_depth_per_pass.Size = New System.Drawing.Size(295, 25)
        Me.ud_depth_per_pass.TabIndex = 503
        '
        'ud_rpm
        '
        Me.ud_rpm._automatik = false
        Me.ud_rpm._controltag = ""
        Me.ud_rpm._increase = -1!
        Me.ud_rpm._max = 1000000!
        Me.ud_rpm._min = 0!
        Me.ud_rpm._reihenfolgefeld = false
        Me.ud_rpm._sprachtag = "ud_rpm"
        Me.ud_rpm._standard = 24000!
        Me.ud_rpm._textboxgröße = 130
        Me.ud_rpm._unit = Calleza.units.einheit.rpm
        Me.ud_rpm._use_steps = true
        Me.ud_rpm.BackColor = System.Drawing.Color.White
        Me.ud_rpm.ForeColor = System.Drawing.Color.Black
        Me.ud_rpm.Location = New System.Drawing.Point(5, 275)
        Me.ud_rpm.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_rpm.Name = "ud_rpm"
        Me.ud_rpm.Size = New System.Drawing.Size(295, 25)
        Me.ud_rpm.TabIndex = 506
        '
        'ud_shift_down
        '
        Me.ud_shift_down._automatik = true
        Me.ud_shift_down._controltag = ""
        Me.ud_shift_down._increase = -1!
        Me.ud_shift_down._max = 1000!
        Me.ud_shift_down._min = 0!
        Me.ud_shift_down._reihenfolgefeld = false
        Me.ud_shift_down._sprachtag = "ud_shift_down"
        Me.ud_shift_down._standard = 0!
        Me.ud_shift_down._textboxgröße = 80
        Me.ud_shift_down._unit = Calleza.units.einheit.length
        Me.ud_shift_down._use_steps = true
        Me.ud_shift_down.BackColor = System.Drawing.Color.White
        Me.ud_shift_down.Location = New System.Drawing.Point(465, 210)
        Me.ud_shift_down.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_shift_down.Name = "ud_shift_down"
        Me.ud_shift_down.Size = New System.Drawing.Size(295, 25)
        Me.ud_shift_down.TabIndex = 525
        '
        'btn_roughing_y
        '
        Me.btn_roughing_y._alternativtext = ""
        Me.btn_roughing_y._controltag = "y"
        Me.btn_roughing_y._resourcefile = "img_ht_lines"
        Me.btn_roughing_y._rotation = 90!
        Me.btn_roughing_y._sprachtag = "btn_strategy_y"
        Me.btn_roughing_y.aktiv = false
        Me.btn_roughing_y.BackgroundImage = CType(resources.GetObject("btn_roughing_y.BackgroundImage"),System.Drawing.Image)
        Me.btn_roughing_y.Location = New System.Drawing.Point(200, 55)
        Me.btn_roughing_y.Name = "btn_roughing_y"
        Me.btn_roughing_y.Size = New System.Drawing.Size(46, 46)
        Me.btn_roughing_y.TabIndex = 1065
        Me.btn_roughing_y.TabStop = false
        '
        'btn_finishing_y
        '
        Me.btn_finishing_y._alternativtext = ""
        Me.btn_finishing_y._controltag = "y"
        Me.btn_finishing_y._resourcefile = "img_ht_lines"
        Me.btn_finishing_y._rotation = 90!
        Me.btn_finishing_y._sprachtag = "btn_strategy_y"
        Me.btn_finishing_y.aktiv = false
        Me.btn_finishing_y.BackgroundImage = CType(resources.GetObject("btn_finishing_y.BackgroundImage"),System.Drawing.Image)
        Me.btn_finishing_y.Location = New System.Drawing.Point(355, 55)
        Me.btn_finishing_y.Name = "btn_finishing_y"
        Me.btn_finishing_y.Size = New System.Drawing.Size(46, 46)
        Me.btn_finishing_y.TabIndex = 1066
        Me.btn_finishing_y.TabStop = false
        '
        'ud_edge_radius
        '
        Me.ud_edge_radius._automatik = false
        Me.ud_edge_radius._controltag = ""
        Me.ud_edge_radius._increase = -1!
        Me.ud_edge_radius._max = 50!
        Me.ud_edge_radius._min = 0!
        Me.ud_edge_radius._reihenfolgefeld = false
        Me.ud_edge_radius._sprachtag = "ud_edge_radius"
        Me.ud_edge_radius._standard = 0!
        Me.ud_edge_radius._textboxgröße = 130
        Me.ud_edge_radius._unit = Calleza.units.einheit.length
        Me.ud_edge_radius._use_steps = true
        Me.ud_edge_radius.BackColor = System.Drawing.Color.White
        Me.ud_edge_radius.Location = New System.Drawing.Point(5, 130)
        Me.ud_edge_radius.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_edge_radius.Name = "ud_edge_radius"
        Me.ud_edge_radius.Size = New System.Drawing.Size(295, 25)
        Me.ud_edge_radius.TabIndex = 501
        '
        'ud_edge_radius2
        '
        Me.ud_edge_radius2._automatik = false
        Me.ud_edge_radius2._controltag = ""
        Me.ud_edge_radius2._increase = -1!
        Me.ud_edge_radius2._max = 50!
        Me.ud_edge_radius2._min = 0!
        Me.ud_edge_radius2._reihenfolgefeld = false
        Me.ud_edge_radius2._sprachtag = "ud_edge_radius"
        Me.ud_edge_radius2._standard = 0!
        Me.ud_edge_radius2._textboxgröße = 130
        Me.ud_edge_radius2._unit = Calleza.units.einheit.length
        Me.ud_edge_radius2._use_steps = true
        Me.ud_edge_radius2.BackColor = System.Drawing.Color.White
        Me.ud_edge_radius2.Location = New System.Drawing.Point(305, 130)
        Me.ud_edge_radius2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_edge_radius2.Name = "ud_edge_radius2"
        Me.ud_edge_radius2.Size = New System.Drawing.Size(151, 25)
        Me.ud_edge_radius2.TabIndex = 511
        '
        'chk_strict
        '
        Me.chk_strict._alignment = Calleza.e_checkboxalign.right
        Me.chk_strict._controltag = ""
        Me.chk_strict._parameter = ""
        Me.chk_strict._sprachtag = "chk_strict"
        Me.chk_strict._standard = true
        Me.chk_strict.AutoSize = true
        Me.chk_strict.BackColor = System.Drawing.Color.White
        Me.chk_strict.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_strict.Location = New System.Drawing.Point(465, 260)
        Me.chk_strict.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_strict.Name = "chk_strict"
        Me.chk_strict.Size = New System.Drawing.Size(295, 25)
        Me.chk_strict.TabIndex = 527
        '
        'ud_precision
        '
        Me.ud_precision._automatik = false
        Me.ud_precision._controltag = ""
        Me.ud_precision._increase = 0.02R
        Me.ud_precision._max = 0.5!
        Me.ud_precision._min = 0.02R
        Me.ud_precision._reihenfolgefeld = false
        Me.ud_precision._sprachtag = "ud_precision"
        Me.ud_precision._standard = 0.2R
        Me.ud_precision._textboxgröße = 80
        Me.ud_precision._unit = Calleza.units.einheit.length
        Me.ud_precision._use_steps = true
        Me.ud_precision.BackColor = System.Drawing.Color.White
        Me.ud_precision.Location = New System.Drawing.Point(465, 235)
        Me.ud_precision.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_precision.Name = "ud_precision"
        Me.ud_precision.Size = New System.Drawing.Size(295, 25)
        Me.ud_precision.TabIndex = 526
        '
        'chk_rectangular
        '
        Me.chk_rectangular._alignment = Calleza.e_checkboxalign.right
        Me.chk_rectangular._controltag = "rectangular"
        Me.chk_rectangular._parameter = ""
        Me.chk_rectangular._sprachtag = "chk_rectangular"
        Me.chk_rectangular._standard = false
        Me.chk_rectangular.AutoSize = true
        Me.chk_rectangular.BackColor = System.Drawing.Color.White
        Me.chk_rectangular.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_rectangular.Location = New System.Drawing.Point(465, 60)
        Me.chk_rectangular.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_rectangular.Name = "chk_rectangular"
        Me.chk_rectangular.Size = New System.Drawing.Size(295, 25)
        Me.chk_rectangular.TabIndex = 520
        '
        'chk_shape
        '
        Me.chk_shape._alignment = Calleza.e_checkboxalign.right
        Me.chk_shape._controltag = "shape"
        Me.chk_shape._parameter = ""
        Me.chk_shape._sprachtag = "chk_shape"
        Me.chk_shape._standard = false
        Me.chk_shape.AutoSize = true
        Me.chk_shape.BackColor = System.Drawing.Color.White
        Me.chk_shape.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_shape.Location = New System.Drawing.Point(465, 85)
        Me.chk_shape.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_shape.Name = "chk_shape"
        Me.chk_shape.Size = New System.Drawing.Size(295, 25)
        Me.chk_shape.TabIndex = 521
        '
        'ud_margin
        '
        Me.ud_margin._automatik = false
        Me.ud_margin._controltag = "border"
        Me.ud_margin._increase = -1!
        Me.ud_margin._max = 100!
        Me.ud_margin._min = -100!
        Me.ud_margin._reihenfolgefeld = false
        Me.ud_margin._sprachtag = "ud_margin"
        Me.ud_margin._standard = 6!
        Me.ud_margin._textboxgröße = 80
        Me.ud_margin._unit = Calleza.units.einheit.length
        Me.ud_margin._use_steps = true
        Me.ud_margin.BackColor = System.Drawing.Color.White
        Me.ud_margin.Location = New System.Drawing.Point(465, 135)
        Me.ud_margin.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_margin.Name = "ud_margin"
        Me.ud_margin.Size = New System.Drawing.Size(295, 25)
        Me.ud_margin.TabIndex = 523
        '
        'chk_mask
        '
        Me.chk_mask._alignment = Calleza.e_checkboxalign.right
        Me.chk_mask._controltag = "mask"
        Me.chk_mask._parameter = ""
        Me.chk_mask._sprachtag = "chk_mask"
        Me.chk_mask._standard = false
        Me.chk_mask.AutoSize = true
        Me.chk_mask.BackColor = System.Drawing.Color.White
        Me.chk_mask.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_mask.Location = New System.Drawing.Point(465, 110)
        Me.chk_mask.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_mask.Name = "chk_mask"
        Me.chk_mask.Size = New System.Drawing.Size(295, 25)
        Me.chk_mask.TabIndex = 522
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_zero, Me.mnu_mask})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(761, 24)
        Me.MenuStrip1.TabIndex = 1085
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnu_zero
        '
        Me.mnu_zero._controltag = "zero"
        Me.mnu_zero._sprachtag = "mnu_zero"
        Me.mnu_zero.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_zero_from_edges, Me.mnu_zero_from_model})
        Me.mnu_zero.Name = "mnu_zero"
        Me.mnu_zero.Size = New System.Drawing.Size(108, 20)
        Me.mnu_zero.Text = "Nullpunkt setzen"
        '
        'mnu_zero_from_edges
        '
        Me.mnu_zero_from_edges._controltag = "zero from edges"
        Me.mnu_zero_from_edges._sprachtag = "mnu_zero_from_edges"
        Me.mnu_zero_from_edges.Name = "mnu_zero_from_edges"
        Me.mnu_zero_from_edges.Size = New System.Drawing.Size(254, 22)
        Me.mnu_zero_from_edges.Text = "Nur senkrechte Kanten anzeigen"
        '
        'mnu_zero_from_model
        '
        Me.mnu_zero_from_model._controltag = "zero from model"
        Me.mnu_zero_from_model._sprachtag = "mnu_zero_from_model"
        Me.mnu_zero_from_model.Name = "mnu_zero_from_model"
        Me.mnu_zero_from_model.Size = New System.Drawing.Size(254, 22)
        Me.mnu_zero_from_model.Text = "Vollständiges Drahtgitter anzeigen"
        '
        'mnu_mask
        '
        Me.mnu_mask._controltag = ""
        Me.mnu_mask._sprachtag = "mnu_mask"
        Me.mnu_mask.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_mask_new, Me.mnu_mask_edit})
        Me.mnu_mask.Name = "mnu_mask"
        Me.mnu_mask.Size = New System.Drawing.Size(152, 20)
        Me.mnu_mask.Text = "Arbeitsbereich maskieren"
        '
        'mnu_mask_new
        '
        Me.mnu_mask_new._controltag = "mask new"
        Me.mnu_mask_new._sprachtag = "mnu_mask_new"
        Me.mnu_mask_new.Name = "mnu_mask_new"
        Me.mnu_mask_new.Size = New System.Drawing.Size(222, 22)
        Me.mnu_mask_new.Text = "Neue Maske von Zeichnung"
        '
        'mnu_mask_edit
        '
        Me.mnu_mask_edit._controltag = "mask edit"
        Me.mnu_mask_edit._sprachtag = "mnu_mask_edit"
        Me.mnu_mask_edit.Name = "mnu_mask_edit"
        Me.mnu_mask_edit.Size = New System.Drawing.Size(222, 22)
        Me.mnu_mask_edit.Text = "Maske bearbeiten"
        '
        'btn_stl_cancel
        '
        Me.btn_stl_cancel._alternativtext = ""
        Me.btn_stl_cancel._controltag = "cancel"
        Me.btn_stl_cancel._resourcefile = "img_no"
        Me.btn_stl_cancel._rotation = 0!
        Me.btn_stl_cancel._sprachtag = "btn_stl_cancel"
        Me.btn_stl_cancel.aktiv = false
        Me.btn_stl_cancel.BackgroundImage = CType(resources.GetObject("btn_stl_cancel.BackgroundImage"),System.Drawing.Image)
        Me.btn_stl_cancel.Location = New System.Drawing.Point(615, 330)
        Me.btn_stl_cancel.Name = "btn_stl_cancel"
        Me.btn_stl_cancel.Size = New System.Drawing.Size(145, 30)
        Me.btn_stl_cancel.TabIndex = 1071
        Me.btn_stl_cancel.TabStop = false
        Me.btn_stl_cancel.Visible = false
        '
        'btn_stl_back
        '
        Me.btn_stl_back._alternativtext = ""
        Me.btn_stl_back._controltag = "back"
        Me.btn_stl_back._resourcefile = "img_arrow"
        Me.btn_stl_back._rotation = 180!
        Me.btn_stl_back._sprachtag = "btn_stl_back"
        Me.btn_stl_back.aktiv = false
        Me.btn_stl_back.BackgroundImage = CType(resources.GetObject("btn_stl_back.BackgroundImage"),System.Drawing.Image)
        Me.btn_stl_back.Location = New System.Drawing.Point(465, 330)
        Me.btn_stl_back.Name = "btn_stl_back"
        Me.btn_stl_back.Size = New System.Drawing.Size(145, 30)
        Me.btn_stl_back.TabIndex = 1086
        Me.btn_stl_back.TabStop = false
        '
        'btn_stl_prog
        '
        Me.btn_stl_prog._alternativtext = ""
        Me.btn_stl_prog._controltag = "prog"
        Me.btn_stl_prog._resourcefile = "img_arrow"
        Me.btn_stl_prog._rotation = 0!
        Me.btn_stl_prog._sprachtag = "btn_stl_prog"
        Me.btn_stl_prog.aktiv = false
        Me.btn_stl_prog.BackgroundImage = CType(resources.GetObject("btn_stl_prog.BackgroundImage"),System.Drawing.Image)
        Me.btn_stl_prog.Location = New System.Drawing.Point(615, 330)
        Me.btn_stl_prog.Name = "btn_stl_prog"
        Me.btn_stl_prog.Size = New System.Drawing.Size(145, 30)
        Me.btn_stl_prog.TabIndex = 1087
        Me.btn_stl_prog.TabStop = false
        '
        'dialog_3d_parameters
        '
        Me._sprachtag = "dialog_3d_parameters"
        Me.ClientSize = New System.Drawing.Size(761, 361)
        Me.Controls.Add(Me.btn_stl_prog)
        Me.Controls.Add(Me.btn_stl_back)
        Me.Controls.Add(Me.chk_mask)
        Me.Controls.Add(Me.chk_rectangular)
        Me.Controls.Add(Me.chk_shape)
        Me.Controls.Add(Me.ud_margin)
        Me.Controls.Add(Me.btn_stl_cancel)
        Me.Controls.Add(Me.ud_precision)
        Me.Controls.Add(Me.chk_strict)
        Me.Controls.Add(Me.ud_edge_radius2)
        Me.Controls.Add(Me.ud_edge_radius)
        Me.Controls.Add(Me.btn_finishing_y)
        Me.Controls.Add(Me.btn_roughing_y)
        Me.Controls.Add(Me.ud_shift_down)
        Me.Controls.Add(Me.ud_depth_limit)
        Me.Controls.Add(Me.btn_finishing_z)
        Me.Controls.Add(Me.btn_finishing_x)
        Me.Controls.Add(Me.btn_roughing_z)
        Me.Controls.Add(Me.btn_roughing_x)
        Me.Controls.Add(Me.lbl_tool_name)
        Me.Controls.Add(Me.chk_finishing)
        Me.Controls.Add(Me.edt_name2)
        Me.Controls.Add(Me.ud_tool_number2)
        Me.Controls.Add(Me.ud_allowance2)
        Me.Controls.Add(Me.ud_tool_diameter2)
        Me.Controls.Add(Me.ud_feed2)
        Me.Controls.Add(Me.ud_stepover2)
        Me.Controls.Add(Me.ud_rpm2)
        Me.Controls.Add(Me.edt_name)
        Me.Controls.Add(Me.ud_tool_number)
        Me.Controls.Add(Me.ud_allowance)
        Me.Controls.Add(Me.chk_roughing)
        Me.Controls.Add(Me.ud_tool_diameter)
        Me.Controls.Add(Me.ud_feed)
        Me.Controls.Add(Me.ud_stepover)
        Me.Controls.Add(Me.ud_depth_per_pass)
        Me.Controls.Add(Me.ud_rpm)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "dialog_3d_parameters"
        Me.Text = "Bearbeitungsparameter"
        CType(Me.btn_finishing_z, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_finishing_x, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_roughing_z, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_roughing_x, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_roughing_y, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_finishing_y, System.ComponentModel.ISupportInitialize).EndInit
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        CType(Me.btn_stl_cancel, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_stl_back, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_stl_prog, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents chk_roughing As my_checkbox
    Friend WithEvents ud_tool_diameter As my_ud
    Friend WithEvents ud_depth_per_pass As my_ud
    Friend WithEvents ud_feed As my_ud
    Friend WithEvents ud_rpm As my_ud
    Friend WithEvents ud_stepover As my_ud
    Friend WithEvents ud_allowance As my_ud
    Friend WithEvents ud_tool_number As my_ud
    Friend WithEvents edt_name As my_textbox
    Friend WithEvents edt_name2 As my_textbox
    Friend WithEvents ud_tool_number2 As my_ud
    Friend WithEvents ud_allowance2 As my_ud
    Friend WithEvents ud_tool_diameter2 As my_ud
    Friend WithEvents ud_feed2 As my_ud
    Friend WithEvents ud_stepover2 As my_ud
    Friend WithEvents ud_rpm2 As my_ud
    Friend WithEvents chk_finishing As my_checkbox
    Friend WithEvents lbl_tool_name As my_Label
    Friend WithEvents btn_roughing_z As my_button
    Friend WithEvents btn_roughing_x As my_button
    Friend WithEvents btn_finishing_z As my_button
    Friend WithEvents btn_finishing_x As my_button
    Friend WithEvents ud_depth_limit As my_ud
    Friend WithEvents ud_shift_down As my_ud
    Friend WithEvents btn_roughing_y As my_button
    Friend WithEvents btn_finishing_y As my_button
    Friend WithEvents ud_edge_radius As my_ud
    Friend WithEvents ud_edge_radius2 As my_ud
    Friend WithEvents chk_strict As my_checkbox
    Friend WithEvents ud_precision As my_ud
    Friend WithEvents chk_rectangular As my_checkbox
    Friend WithEvents chk_shape As my_checkbox
    Friend WithEvents ud_margin As my_ud
    Friend WithEvents chk_mask As my_checkbox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_mask As Calleza.my_MenuItem
    Friend WithEvents mnu_zero As Calleza.my_MenuItem
    Friend WithEvents mnu_zero_from_edges As Calleza.my_MenuItem
    Friend WithEvents mnu_zero_from_model As Calleza.my_MenuItem
    Friend WithEvents btn_stl_cancel As Calleza.my_button
    Friend WithEvents mnu_mask_new As Calleza.my_MenuItem
    Friend WithEvents mnu_mask_edit As Calleza.my_MenuItem
    Friend WithEvents btn_stl_back As Calleza.my_button
    Friend WithEvents btn_stl_prog As Calleza.my_button
End Class
